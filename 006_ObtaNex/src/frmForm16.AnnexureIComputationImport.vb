' Imports serve the frmForm16 partial class as a whole; the method here rebuilds the Annexure I
' BIN rows for one Form 16 certificate from the salary TDS data. For each quarter, Q1 to Q4, it
' builds one grouped query for the Original or Revised return chosen in that quarter's combo box.
' It keeps only challans whose deposit mode starts with 'B' and whose deposit date is present, and
' appends one row per challan to a DataTable loaded from the BIN table. It then snapshots the
' stored rows, deletes them, and writes the table back. If that write reports failure, it restores
' the snapshot. SQL Server and MySQL share the same flow and differ only in the null function and
' the reader type.
Imports System.Math
Imports System.Xml.XPath
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Data.SqlClient
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium
Imports HtmlAgilityPack
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation
Imports Syncfusion
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Interactive
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.ExcelToPDFConverter
Imports Syncfusion.DocToPDFConverter
Imports System.Net.Mail
Imports FirstFloor.ModernUI.Windows.Controls
Imports System.Xml.Serialization
Imports ObtaNex.clsSwipeXMLGeneration
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Web.UI
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient
Imports CKG.Components
Imports ObtaNex.General_Utility
Imports ObtaNex.Form16_Utility
Imports ObtaNex.ClsForm16

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the BIN rows for the assessee in lblAssesseeNo, the four-character year prefix of
    ''' txtAY, form type '16-Corporate' and the certificate strCertNo. strPAN decides how the
    ''' employee is matched: a real PAN is matched on the PAN column, while a placeholder or blank
    ''' PAN falls back to the employee name. Nothing is returned. The result is the replaced content
    ''' of TDS_TRACES_AnnexureI_BIN_Details_16, and any error is shown to the user and then raised
    ''' again to the caller.
    ''' </summary>
    Private Sub ImportAnnexureIComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        ' Any runtime error jumps to Err_Renamed, which shows a message and re-raises, so callers
        ' still see the failure after the user is told.
        On Error GoTo Err_Renamed
        ' Recomputed before each quarter, so one certificate can mix return types, for example Q1
        ' read from Original rows and Q2 from Revised rows.
        Dim blnRevised As Boolean
        Dim strSQL As String
        Dim strCriteria As String = ""
        ' Loaded from the BIN table with the same filter as strDelete, so it starts with the
        ' stored rows and their columns; every quarter's new rows are appended to this one table
        ' before the single write at the end.
        Dim dtTableAnnexureIBIN As New DataTable
        Dim drowAnnexureIBIN As DataRow
        Dim str1 As String = ""
        Dim strDelete As String = ""

        ' Only built here; it runs at the very end, after the snapshot is taken. The certificate
        ' number has single quotes doubled so the literal stays closed, e.g. AB'1 becomes AB''1.
        ' lblAssesseeNo.Text is inserted without quotes, so it has to be numeric text.
        strDelete = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 " _
            & "Where AssesseeNo=" & lblAssesseeNo.Text & " " _
            & "And AY='" & Strings.Left(txtAY.Text, 4) & "' " _
            & "And FormType='16-Corporate' " _
            & "And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Called before the first GetTable so the queries below have a usable connection.
        DataGateway.CheckDatabaseConnection()

        ' This text is used as the select for the initial load, for the backup snapshot, and as
        ' the command handed to UpdateDataSet and RestoreRows. Keeping its Where clause identical
        ' to strDelete means the rows deleted are exactly the rows reloaded and rewritten.
        str1 = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 " _
            & "Where AssesseeNo=" & lblAssesseeNo.Text & " " _
            & "And AY='" & Strings.Left(txtAY.Text, 4) & "' " _
            & "And FormType='16-Corporate' " _
            & "And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"

        dtTableAnnexureIBIN = Connect.GetTable(str1)

        Dim strTDSTempTable As String = ""
        Dim strTDSTempTransaction As String = ""
        ' The challan table has a fixed name, but the transaction table is chosen by financial
        ' year: if cboFY on frmAssesseeIndex reads FY1, the query targets
        ' TDS_SalaryTDSTransaction_FY1.
        strTDSTempTable = "TDS_ComputationChallan"
        strTDSTempTransaction = "TDS_SalaryTDSTransaction_" + frmAssesseeIndex.cboFY.Text

        ' If the year's transaction table does not exist, all four quarter blocks are skipped. The
        ' delete and write at the end still run, so the BIN rows are rewritten from only what
        ' GetTable loaded.
        If CheckTableExist(strTDSTempTransaction) = True Then
            ' Only the exact text "Revised" selects Revised; any other combo text, including
            ' blank, falls back to Original in both the transaction filter and the challan
            ' subquery.
            If cboQ1.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            ' UCase and Trim make the test tolerant of case and spaces, so " panapplied " counts
            ' as a placeholder. Such PANs cannot identify one employee, so these branches match on
            ' the trimmed EmployeeName instead.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or
                                   UCase(Trim(strPAN)) = "PANNOTAVBL" Or
                                   UCase(Trim(strPAN)) = "PANINVALID" Or
                                   UCase(Trim(strPAN)) = "" Then


                ' blnIsMySql picks the dialect; the two texts below differ only in ISNULL versus
                ' IfNULL, the null-replacing function each server accepts.
                If blnIsMySql = False Then
                    ' Sums TotalTDS per tagged challan for this assessee, quarter and return type,
                    ' and leaves out rows whose UpdationMode is 'Delete'. B is the challan table
                    ' cut down to the same assessee and return type and to deposit modes whose
                    ' first letter, upper-cased, is B. It is left-joined on assessee, return type
                    ' and challan ID. Example: three Q1 rows tagged to challan 7 with TotalTDS
                    ' 1000, 1500 and 500 give one row with TotalTaxDeposited 3000. A tagged ID
                    ' with no matching B row comes back with null BSR code, date and challan
                    ' number.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q1' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Same query as the SQL Server text above, written with IfNULL for MySQL.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q1' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                End If
            Else

                If blnIsMySql = False Then
                    ' PAN-matched variant: identical to the name-matched query except that the
                    ' last filter compares LTRIM(RTRIM(PAN)) with strPAN, with its quotes doubled.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                   & "B.DateOfDeposit , B.ChallanNo, " _
                   & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                   & "From " _
                   & "" & strTDSTempTransaction & " A " _
                   & "Left Join " _
                   & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                   & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                   & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                   & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                   & ") B " _
                   & "on A.AssesseeNo = B.AssesseeNo " _
                   & " And A.ReturnType = B.ReturnType " _
                   & "And A.TagedChallanID = B.ChallanID " _
                   & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                   & "And A.Quarter ='Q1' " _
                   & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                   & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                   & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                   & "Group By A.TagedChallanID , " _
                   & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the PAN-matched Q1 query.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                  & "B.DateOfDeposit , B.ChallanNo, " _
                  & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                  & "From " _
                  & "" & strTDSTempTransaction & " A " _
                  & "Left Join " _
                  & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                  & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                  & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                  & ") B " _
                  & "on A.AssesseeNo = B.AssesseeNo " _
                  & " And A.ReturnType = B.ReturnType " _
                  & "And A.TagedChallanID = B.ChallanID " _
                  & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And A.Quarter ='Q1' " _
                  & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                  & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                  & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                  & "Group By A.TagedChallanID , " _
                  & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Each branch reads with the reader type its server returns; the row-building code
            ' inside both loops is the same.
            If blnIsMySql = False Then


                Dim thisReader_dd As System.Data.SqlClient.SqlDataReader
                ' The reader is consumed row by row and closed right after the loop, before the
                ' next quarter opens another one.
                thisReader_dd = Connect.GetReader(strSQL)
                While thisReader_dd.Read
                    ' Null dates become "" through IIf, and rows with an empty date are skipped.
                    ' Because of the left join, challans that are not mode B or have no challan
                    ' record arrive with a null date, so their TDS never reaches the annexure.
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        ' Val reads the leading number of the label text, e.g. "125" gives 125 and
                        ' "" gives 0.
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        ' Only the first four characters of txtAY are stored, e.g. "1234-56" is
                        ' stored as "1234", matching the AY filter in str1 and strDelete.
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)

                        ' A null sum becomes 0; Val turns the summed value into a number before it
                        ' is stored.
                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))


                        ' BSRCode goes into ReceiptNo0f24G and ChallanNo into DDOSeqNo; nulls are
                        ' stored as empty strings rather than DBNull.
                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        ' BookingStatus is always written blank by this import.
                        drowAnnexureIBIN("BookingStatus") = ""
                        ' CertificateNo and FormType repeat the key values of str1 and strDelete,
                        ' so the rows added here fall inside the same filter that is deleted and
                        ' rewritten.
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"

                        ' strPAN is stored exactly as passed, so a placeholder such as PANAPPLIED
                        ' is saved as the deductee PAN.
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        ' Rows are only added to the in-memory table here; nothing reaches the
                        ' database until UpdateDataSet at the end.
                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                ' Closing before the next GetReader call keeps only one open reader from this
                ' method at a time when the method runs without error.
                thisReader_dd.Close()
                thisReader_dd = Nothing
            Else
                Dim thisReader_dd As MySqlDataReader
                ' MySQL path: the same filter and column mapping as the SQL Server loop, on a
                ' MySqlDataReader.
                thisReader_dd = Connect.GetReaderMysql(strSQL)
                While thisReader_dd.Read
                    ' Applies the same empty-date skip as the SQL Server loop, so both servers
                    ' drop challans without a deposit date.
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)
                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))
                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        ' As in the other loop, the PAN passed in is stored unchanged.
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                ' Closed before the Q2 query opens a new reader.
                thisReader_dd.Close()
                thisReader_dd = Nothing
            End If

            ' Q2 takes its return type from cboQ2 independently of Q1, and blnRevised is
            ' overwritten here.
            If cboQ2.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            ' Same placeholder rule as Q1; the PAN test is repeated for each quarter even though
            ' strPAN does not change.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or
                                   UCase(Trim(strPAN)) = "PANNOTAVBL" Or
                                   UCase(Trim(strPAN)) = "PANINVALID" Or
                                   UCase(Trim(strPAN)) = "" Then


                If blnIsMySql = False Then
                    ' Q2 name-matched query: the Q1 text with the quarter literal set to 'Q2'.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q2' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the Q2 name-matched query.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q2' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                If blnIsMySql = False Then
                    ' Q2 PAN-matched query for SQL Server.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                  & "B.DateOfDeposit , B.ChallanNo, " _
                  & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                  & "From " _
                  & "" & strTDSTempTransaction & " A " _
                  & "Left Join " _
                  & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                  & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                  & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                  & ") B " _
                  & "on A.AssesseeNo = B.AssesseeNo " _
                  & " And A.ReturnType = B.ReturnType " _
                  & "And A.TagedChallanID = B.ChallanID " _
                  & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And A.Quarter ='Q2' " _
                  & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                  & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                  & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                  & "Group By A.TagedChallanID , " _
                  & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Q2 PAN-matched query for MySQL.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                   & "B.DateOfDeposit , B.ChallanNo, " _
                   & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                   & "From " _
                   & "" & strTDSTempTransaction & " A " _
                   & "Left Join " _
                   & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                   & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                   & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                   & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                   & ") B " _
                   & "on A.AssesseeNo = B.AssesseeNo " _
                   & " And A.ReturnType = B.ReturnType " _
                   & "And A.TagedChallanID = B.ChallanID " _
                   & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                   & "And A.Quarter ='Q2' " _
                   & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                   & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                   & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                   & "Group By A.TagedChallanID , " _
                   & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Q2 rows go into the same dtTableAnnexureIBIN, after the Q1 rows.
            If blnIsMySql = False Then


                Dim thisReader_dd As System.Data.SqlClient.SqlDataReader
                thisReader_dd = Connect.GetReader(strSQL)
                While thisReader_dd.Read
                    ' A challan tagged in both Q1 and Q2 yields two separate rows, one per
                    ' quarter, because each quarter is grouped on its own.
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)

                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))


                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                ' Closed before Q3 begins.
                thisReader_dd.Close()
                thisReader_dd = Nothing
            Else
                Dim thisReader_dd As MySqlDataReader
                thisReader_dd = Connect.GetReaderMysql(strSQL)
                While thisReader_dd.Read
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)
                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))
                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                thisReader_dd.Close()
                thisReader_dd = Nothing
            End If

            ' Q3 return type comes from cboQ3.
            If cboQ3.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            ' Same placeholder test as in the earlier quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or
                                   UCase(Trim(strPAN)) = "PANNOTAVBL" Or
                                   UCase(Trim(strPAN)) = "PANINVALID" Or
                                   UCase(Trim(strPAN)) = "" Then


                If blnIsMySql = False Then
                    ' Q3 name-matched query for SQL Server; only the quarter literal differs from
                    ' Q1.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q3' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the Q3 name-matched query.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q3' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                If blnIsMySql = False Then
                    ' Q3 PAN-matched query for SQL Server.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q3' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Q3 PAN-matched query for MySQL.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                 & "B.DateOfDeposit , B.ChallanNo, " _
                 & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                 & "From " _
                 & "" & strTDSTempTransaction & " A " _
                 & "Left Join " _
                 & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                 & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                 & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                 & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                 & ") B " _
                 & "on A.AssesseeNo = B.AssesseeNo " _
                 & " And A.ReturnType = B.ReturnType " _
                 & "And A.TagedChallanID = B.ChallanID " _
                 & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                 & "And A.Quarter ='Q3' " _
                 & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                 & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                 & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                 & "Group By A.TagedChallanID , " _
                 & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Q3 rows are appended after the Q1 and Q2 rows.
            If blnIsMySql = False Then


                Dim thisReader_dd As System.Data.SqlClient.SqlDataReader
                thisReader_dd = Connect.GetReader(strSQL)
                While thisReader_dd.Read
                    ' Same skip as the earlier quarters for rows with no deposit date.
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)

                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))


                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                ' Closed before Q4 begins.
                thisReader_dd.Close()
                thisReader_dd = Nothing
            Else
                Dim thisReader_dd As MySqlDataReader
                thisReader_dd = Connect.GetReaderMysql(strSQL)
                While thisReader_dd.Read
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)
                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))
                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                thisReader_dd.Close()
                thisReader_dd = Nothing
            End If

            ' Q4 return type comes from cboQ4.
            If cboQ4.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            ' Same placeholder test as in the earlier quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or
                                   UCase(Trim(strPAN)) = "PANNOTAVBL" Or
                                   UCase(Trim(strPAN)) = "PANINVALID" Or
                                   UCase(Trim(strPAN)) = "" Then


                If blnIsMySql = False Then
                    ' Q4 name-matched query for SQL Server.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q4' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the Q4 name-matched query.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q4' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                If blnIsMySql = False Then
                    ' Q4 PAN-matched query for SQL Server.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                    & "B.DateOfDeposit , B.ChallanNo, " _
                    & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                    & "From " _
                    & "" & strTDSTempTransaction & " A " _
                    & "Left Join " _
                    & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                    & "And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' " _
                    & ") B " _
                    & "on A.AssesseeNo = B.AssesseeNo " _
                    & " And A.ReturnType = B.ReturnType " _
                    & "And A.TagedChallanID = B.ChallanID " _
                    & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                    & "And A.Quarter ='Q4' " _
                    & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                    & "And ISNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                    & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                    & "Group By A.TagedChallanID , " _
                    & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Q4 PAN-matched query for MySQL.
                    strSQL = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, " _
                  & "B.DateOfDeposit , B.ChallanNo, " _
                  & "sum(A.TotalTDS) as TotalTaxDeposited  " _
                  & "From " _
                  & "" & strTDSTempTransaction & " A " _
                  & "Left Join " _
                  & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTDSTempTable & "  " _
                  & "Where AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                  & "And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' " _
                  & ") B " _
                  & "on A.AssesseeNo = B.AssesseeNo " _
                  & " And A.ReturnType = B.ReturnType " _
                  & "And A.TagedChallanID = B.ChallanID " _
                  & "Where A.AssesseeNo =" & lblAssesseeNo.Text & " " _
                  & "And A.Quarter ='Q4' " _
                  & "And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " _
                  & "And IfNULL(A.UpdationMode,'') Not IN ('Delete')  " _
                  & "And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                  & "Group By A.TagedChallanID , " _
                  & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Last quarter's rows; after this loop the table holds the loaded rows plus every
            ' qualifying challan from Q1 to Q4.
            If blnIsMySql = False Then

                Dim thisReader_dd As System.Data.SqlClient.SqlDataReader
                thisReader_dd = Connect.GetReader(strSQL)
                While thisReader_dd.Read
                    ' Same skip as the earlier quarters for rows with no deposit date.
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)

                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))


                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                ' Closed before the write-back below.
                thisReader_dd.Close()
                thisReader_dd = Nothing
            Else
                Dim thisReader_dd As MySqlDataReader
                thisReader_dd = Connect.GetReaderMysql(strSQL)
                While thisReader_dd.Read
                    If IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit")) <> "" Then
                        drowAnnexureIBIN = dtTableAnnexureIBIN.NewRow
                        drowAnnexureIBIN("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowAnnexureIBIN("AY") = Strings.Left(txtAY.Text, 4)
                        drowAnnexureIBIN("TaxDeposited") = Val(IIf(IsDBNull(thisReader_dd("TotalTaxDeposited")) = True, 0, thisReader_dd("TotalTaxDeposited")))
                        drowAnnexureIBIN("ReceiptNo0f24G") = IIf(IsDBNull(thisReader_dd("BSRCode")) = True, "", thisReader_dd("BSRCode"))
                        drowAnnexureIBIN("DDOSeqNo") = IIf(IsDBNull(thisReader_dd("ChallanNo")) = True, "", thisReader_dd("ChallanNo"))
                        drowAnnexureIBIN("TaxDepositedDate") = IIf(IsDBNull(thisReader_dd("DateOfDeposit")) = True, "", thisReader_dd("DateOfDeposit"))
                        drowAnnexureIBIN("BookingStatus") = ""
                        drowAnnexureIBIN("CertificateNo") = strCertNo
                        drowAnnexureIBIN("FormType") = "16-Corporate"
                        drowAnnexureIBIN("DeducteePAN") = strPAN

                        dtTableAnnexureIBIN.Rows.Add(drowAnnexureIBIN)
                    End If

                End While
                thisReader_dd.Close()
                thisReader_dd = Nothing

            End If

        End If



        ' The snapshot is taken before the delete on purpose; taken afterwards it would be empty,
        ' and RestoreRows would have nothing to put back.
        Dim dtOld As DataTable = Connect.GetTable(str1)
        ' Removes every stored row for this assessee, AY, form type and certificate, so the write
        ' below replaces the data instead of adding to it.
        Connect.RunSql(strDelete)
        ' If UpdateDataSet reports failure, RestoreRows is given the pre-delete snapshot under the
        ' same select, so a failed write does not leave the certificate with no BIN rows.
        If Connect.UpdateDataSet(str1, dtTableAnnexureIBIN) = False Then Connect.RestoreRows(str1, dtOld)

' Normal completion exits here, so control never falls into the error handler below.
Exit_Err:
        Exit Sub
Err_Renamed:
        ' The message names the form and method so the user can see where the import stopped.
        MsgBox("Error at frmForm16 : ImportAnnexureIComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Re-raises with the original number, source and description, so the caller's own error
        ' handling sees the same error after the message box.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

End Class
