' Loads the salary TDS transactions of one assessee into the transaction grid. The rows are
' filtered by return type, quarter, challan, PAN flag and branch, and optionally by a payment-date
' period. LoadAllTransaction first picks a select list for the return type. It then builds one
' SELECT statement by walking nested branches over the filter combo boxes, using SQL Server or
' MySQL syntax depending on blnIsMySql. Next it runs the query with GetTable, binds the result to
' sprTransDetails_Sheet1, sizes the columns and shows or hides the revision-only columns. It ends
' by calling CalculateTDSAndChallanTotal. A specific challan filter reads its ID from
' sprChallan_Sheet1, so that grid must be loaded, and cboChallanID item n must match grid row n-1.
#Region "Referances List"
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports System.Data.Common
Imports System.Xml.Serialization
Imports Vb = Microsoft.VisualBasic
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Math
Imports System.Security.Cryptography
Imports System.Collections.Generic
Imports FarPoint.Excel
Imports System.Drawing.Printing
Imports Path = System.IO.Path
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports Syncfusion.DocIO.Rendering
Imports System.Net.Mail
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports HtmlAgilityPack
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.IE
Imports Microsoft.Web.WebView2.Core.DevToolsProtocolExtension
Imports OpenQA.Selenium.Chrome
Imports System.Web.UI
Imports WebDriver
Imports OpenQA.Selenium.Edge
Imports System.ServiceModel
Imports System.Text.Json
#End Region
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the transaction grid with the rows that match the current filter controls, then
    ''' recalculates totals. When blnPeriod is True and both period boxes hold valid dates, the rows
    ''' are also limited to payment dates between the two dates, inclusive. With blnPeriod False, or
    ''' if either date fails IsDate, no date filter is added and no message is shown.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)

        ' Holds the SELECT column list. Both lists have 34 entries in the same order, so a grid
        ' column index means the same thing for either return type. The literal '' entries fill
        ' slots that have no source column for that return type.
        Dim Str As String

        ' Only the exact text "Original" picks the first list. Any other return type, such as
        ' "Revised", gets the second list.
        If cboReturnType.Text = "Original" Then
            Str = "ID,'',EmployeeName,EmpRefNo,PAN,PANFlag,PaymentDate,DeductionDate,TDSSection,AmountPaid,TotalTaxDeducted,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,TagedChallanID,'','',SurchargeApplicable,Branch,'','','','','','','',Sex,DOB,TDSYesNo,''"

        Else
            ' The second list fills slots 1, 19 and 20 with UpdationMode, DeducteeRecNo and
            ' Pancounter, which are '' in the Original list. Slots 23 to 29 stay '' in both lists.
            Str = "ID,UpdationMode,EmployeeName,EmpRefNo,PAN,PANFlag,PaymentDate,DeductionDate,TDSSection,AmountPaid,TotalTaxDeducted,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,TagedChallanID,DeducteeRecNo,Pancounter,SurchargeApplicable,Branch,'','','','','','','',Sex,DOB,TDSYesNo,''"

        End If

        Dim i As Integer
        ' The table name carries the tax year as a suffix, so each tax year reads its own table.
        ' It is quoted with square brackets for SQL Server and with backticks for MySQL.
        Dim strTableName As String = ""

        Dim tblTranDetails As New DataTable
        Dim strSql As String = ""

        ' If strTaxYear is "X", SQL Server reads [TDSForm138_SalaryTDSTransaction_X] and MySQL
        ' reads `TDSForm138_SalaryTDSTransaction_X`.
        If blnIsMySql = False Then
            strTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If


        ' Both checks run before any SQL is built or executed, so the query below runs only after
        ' they have done their work.
        CheckDatabaseConnection()

        CheckTDSSalaryTDSComputationTable("")

        ' Clears the old rows first, so rows from a previous filter never mix with the new result.
        sprTransDetails_Sheet1.RowCount = 0

        ' The first split is on the challan filter. Index 0 or -1 (nothing selected) applies no
        ' challan condition. Index 1 keeps rows with no tagged challan, and higher indexes keep
        ' rows tagged to one challan. Inside each branch the quarter, PAN flag and branch filters
        ' are stacked the same way, so one filter change usually has to be repeated in every leaf.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            ' Quarter "All" or an empty quarter adds no quarter condition. Any other text is
            ' compared for equality with the Quarter column.
            If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                ' PAN flag rules: "All" or empty adds nothing, "Y" or "N" must equal PANFlag
                ' exactly, and "Blank" matches a null or empty PANFlag. Any other text matches no
                ' Case and leaves strSql empty. In that case only the period condition and " Order
                ' By ID" are appended to it.
                Select Case cboPANFlag.Text
                    Case "All", ""
                        ' An empty branch or "All" adds no branch condition. Otherwise the branch
                        ' text goes through EscapeSqlText before it is placed between quotes.
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            ' AssesseeNo is written without quotes, so lblAssesseeNo must hold
                            ' numeric text for the statement to parse. ReturnType is written
                            ' between quotes.
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'   "
                        Else
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'  And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                        End If

                    Case "Y", "N"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                        Else
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "
                        End If

                    ' "Blank" folds null into an empty string, with ISNULL on SQL Server and
                    ' IFNULL on MySQL. This lets one comparison with '' match both missing and
                    ' empty flags.
                    Case "Blank"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            If blnIsMySql = False Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') =''  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') =''  "

                            End If

                        Else
                            If blnIsMySql = False Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag,'') ='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            End If

                        End If

                End Select

            Else
                ' Same PAN flag and branch logic as above, plus an equality test on Quarter.
                Select Case cboPANFlag.Text
                    Case "All", ""
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'   "
                        Else
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                        End If

                    Case "Y", "N"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'   "
                        Else
                            strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                        End If

                    Case "Blank"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            If blnIsMySql = False Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "

                            End If

                        Else
                            If blnIsMySql = False Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            End If

                        End If

                End Select

            End If

        Else
            ' A challan filter is selected. It is split again on the quarter choice, with the same
            ' "All" or empty rule as above.
            If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                ' Index 1 keeps untagged transactions. Coalescing a null TagedChallanID to 0 means
                ' both null and 0 count as untagged.
                If cboChallanID.SelectedIndex = 1 Then
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    ' isnull and ifnull differ only by dialect. The SQL Server and
                                    ' MySQL statements otherwise match word for word.
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "'  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                End If

                            End If

                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                End If

                            End If

                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')=''  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                End If

                            End If

                    End Select

                Else
                    ' A specific challan: the item text is turned into a challan grid row. For
                    ' example, item "3" gives Val 3, then row 2, and the text in column 1 of that
                    ' row becomes the TagedChallanID to match. That value is written without
                    ' quotes, so the cell must hold a number.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' Both "All" and "Y"/"N" PAN cases here use the same SQL for both
                                ' databases, because no null function is needed.
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "'  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            End If

                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                            End If

                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                End If

                            End If

                    End Select

                End If

            Else
                ' Same untagged-challan filter as above, with an equality test on Quarter added.
                If cboChallanID.SelectedIndex = 1 Then
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "' "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "' "

                                End If

                            End If

                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'  "

                                End If

                            End If

                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')=''  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'   "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'   "

                                End If

                            End If

                    End Select

                Else
                    ' Same specific-challan lookup as above (item n reads challan grid row n-1,
                    ' column 1), with an equality test on Quarter added.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' Like the other non-Blank leaves in this branch, one statement
                                ' serves both SQL Server and MySQL.
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                            Else
                                If blnIsMySql = False Then

                                Else

                                End If

                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "' "

                            End If

                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                            Else
                                strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'   "

                            End If
                        ' "Blank" is the only PAN case in the specific-challan branches that needs
                        ' separate SQL Server and MySQL text.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "

                                End If

                            Else
                                If blnIsMySql = False Then
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'    "

                                Else
                                    strSql = "Select " & Str & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'    "

                                End If

                            End If

                    End Select

                End If

            End If

        End If


        ' The period condition is appended after the base WHERE clause, so it narrows whichever
        ' filter combination was chosen above.
        If blnPeriod = True Then
            If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                If blnIsMySql = False Then
                    ' Style 103 reads dates as dd/mm/yyyy on both sides. For example, 05/04/... is
                    ' 5 April, not 4 May, so the masked boxes and the stored PaymentDate must both
                    ' use day-first text. PaymentDate is converted for each row because it is
                    ' compared as a date, not as text.
                    strSql = strSql & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"

                Else
                    ' On MySQL, str_to_date converts both the stored PaymentDate and the two
                    ' period boxes before the comparison.
                    strSql = strSql & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"

                End If
            End If
        End If

        ' ORDER BY must come after every WHERE condition, including the optional period, so it is
        ' appended last. It keeps the grid rows in ID order.
        strSql = strSql & " Order By ID"

        ' GetTable runs the finished statement and returns a DataTable. The columns arrive in the
        ' order given by the select list.
        tblTranDetails = GetTable(strSql)


        ' The row count is set to the result size and then the table is bound, so the grid shows
        ' exactly the returned rows. An empty result leaves zero rows.
        sprTransDetails_Sheet1.RowCount = tblTranDetails.Rows.Count
        sprTransDetails_Sheet1.DataSource = tblTranDetails

        ' Widths are measured after binding, so each column fits the loaded content.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth
        Next

        ' Column indexes here follow the select list order. Hidden for Original: 1, 19 and 20 (the
        ' '' slots that hold UpdationMode, DeducteeRecNo and Pancounter in Revised), and 23 to 29
        ' ('' in both lists). Reordering the select list means updating these indexes as well.
        If cboReturnType.Text = "Original" Then
            ' cboUpdationMode is hidden for Original and shown for other return types, together
            ' with the UpdationMode column at index 1.
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns(1).Visible = False

            sprTransDetails_Sheet1.Columns(19).Visible = False
            sprTransDetails_Sheet1.Columns(20).Visible = False

            sprTransDetails_Sheet1.Columns(23).Visible = False
            sprTransDetails_Sheet1.Columns(24).Visible = False
            sprTransDetails_Sheet1.Columns(25).Visible = False
            sprTransDetails_Sheet1.Columns(26).Visible = False
            sprTransDetails_Sheet1.Columns(27).Visible = False
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
        Else
            ' For any non-Original return type all these columns are shown. Slots 23 to 29 are
            ' still empty literals in that list, so they appear as blank columns.
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            sprTransDetails_Sheet1.Columns(19).Visible = True
            sprTransDetails_Sheet1.Columns(20).Visible = True

            sprTransDetails_Sheet1.Columns(23).Visible = True
            sprTransDetails_Sheet1.Columns(24).Visible = True
            sprTransDetails_Sheet1.Columns(25).Visible = True
            sprTransDetails_Sheet1.Columns(26).Visible = True
            sprTransDetails_Sheet1.Columns(27).Visible = True
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
        End If


        ' Totals are recalculated only after the grid holds the newly filtered rows, so they
        ' always reflect the current filter and period.
        CalculateTDSAndChallanTotal()

    End Sub


End Class
