' Loads the salary TDS deductee transactions of the current assessee into the transaction grid,
' filtered by the form's challan, quarter, PAN flag, branch and return type, and optionally by a
' payment-date period. A column list is chosen by return type and a per-financial-year table name
' is quoted for SQL Server or MySQL. Nested branches then assemble one WHERE clause, and an
' optional date range and the ordering are appended. The rows are fetched through Connect.GetTable
' and bound to the sheet, which is then column-sized and has its revision-only columns shown or
' hidden. CalculateTDSAndChallanTotal runs last so the totals match the rows just loaded, and any
' runtime error is reported in a message box instead of being raised to the caller.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Runtime
Imports System.Drawing.Text
Imports System.Data.Common
Imports HtmlAgilityPack

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Deductee"
    ''' <summary>
    ''' Rebuilds the transaction grid from the database using the current filter controls. When
    ''' blnPeriod is True and both period boxes hold valid dates, rows are also limited to that
    ''' PaymentDate range. Otherwise the period boxes are ignored.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)
        ' Any error from here on, including a failed query or a bad challan cell lookup, jumps to
        ' the handler at the end. The grid may already have been emptied by then, and
        ' CalculateTDSAndChallanTotal is skipped.
        On Error GoTo LoadAllTransaction_Error

        Dim I As Integer
        Dim strSQLQuery As String
        Dim strTableName As String

        Dim strColumns As String

        ' Both lists yield 33 columns, so grid column indices stay the same for every return type.
        ' For Original, the revision-only fields are replaced by '' literals at positions 1, 19,
        ' 20 and 23 to 29. Counting from ID as 0, UpdationMode sits at 1, DeducteeRecNo and
        ' Pancounter at 19 and 20, and LastPAN through LastEduCess at 23 to 29. These are the
        ' indices toggled after binding.
        If cboReturnType.Text = "Original" Then
            strColumns = "ID,'',EmployeeName,EmpRefNo,PAN,PANFlag,PaymentDate,DeductionDate," & _
                                                            "TDSSection,AmountPaid,TotalTaxDeducted,TDS,Surcharge,EduCess,TotalTDS," & _
                                                            "AmtAfterTDS,ReasonForDeduction,CertNo,TagedChallanID,'','',SurchargeApplicable,Branch,'','','','','','','',Sex,DOB,''"
        Else
            ' Any return type other than Original reads the real revision columns. Sex and DOB
            ' stay at 30 and 31, and a trailing '' fills position 32 in both lists.
            strColumns = "ID,UpdationMode,EmployeeName,EmpRefNo,PAN,PANFlag,PaymentDate,DeductionDate," & _
                                "TDSSection,AmountPaid,TotalTaxDeducted,TDS,Surcharge,EduCess,TotalTDS," & _
                                "AmtAfterTDS,ReasonForDeduction,CertNo,TagedChallanID,DeducteeRecNo,Pancounter,SurchargeApplicable,Branch,LastPAN,LastPANRefNo,LastTotalTDSDeducted,LastTotalTDSDeposited,LastTDS,LastSurcharge,LastEduCess,Sex,DOB,'' "
        End If


        ' This empty table is replaced by the one returned from Connect.GetTable after the query
        ' is built.
        Dim dtDeductee As DataTable = New DataTable
        ' Both strings start empty. If no branch below assigns the query, it stays empty until the
        ' ordering is appended.
        strTableName = ""
        strSQLQuery = ""


        ' Each financial year has its own table, named by suffixing lblFY.Text. SQL Server quotes
        ' the name with square brackets and MySQL with backticks, so a year label with characters
        ' not allowed in a bare identifier is still accepted.
        If TaxPro_TDS.blnIsMySql = False Then
            strTableName = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strTableName = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        '************************* Check Database Connection & Form Connection*******************
        DataGateway.CheckDatabaseConnection()
        ' The connection and table checks run before any SELECT is built or sent, so they must
        ' stay ahead of Connect.GetTable.
        CheckTDSSalaryTDSComputationTable("")

        '************************* Code End *******************
        sprTransDetails_Sheet1.RowCount = 0

        ' The challan combo chooses one of three filters. Index 0, or -1 with nothing selected,
        ' means no challan filter. Index 1 means rows not yet tagged to any challan. Any higher
        ' index means rows tagged to the challan shown in the challan sheet.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then

            ' A quarter of "All" or an empty combo adds no Quarter condition. Any other text is
            ' compared literally with the Quarter column.
            If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then

                ' PAN flag "All" or empty adds no condition, "Y" or "N" must match exactly, and
                ' "Blank" matches rows whose flag is null or empty. Text matching none of these
                ' cases leaves strSQLQuery empty, so the later appends produce a statement with no
                ' SELECT.
                Select Case cboPANFlag.Text

                    Case "All", ""
                        ' A branch of "" or "All" means every branch. Any other branch text is
                        ' passed through SqlText before being placed inside quotes.
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            ' AssesseeNo is inserted without quotes, so lblAssesseeNo must hold a
                            ' number. ReturnType is always quoted and always part of the filter.
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'   "
                        Else
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'  And Branch ='" & SqlText(cboBranch.Text) & "'  "
                        End If


                    ' An exact flag match needs no null handling, so SQL Server and MySQL share
                    ' the same statement text here.
                    Case "Y", "N"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                        Else
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                        End If

                    ' ISNULL on SQL Server and IFNULL on MySQL both turn a null flag into '', so
                    ' one comparison catches null and empty flags together.
                    Case "Blank"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            If TaxPro_TDS.blnIsMySql = False Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') =''  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') =''  "
                            End If
                        Else
                            If TaxPro_TDS.blnIsMySql = False Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag,'') ='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            End If
                        End If

                End Select


            Else '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^quaterwise
                ' Quarter-wise variant of the same PAN flag and branch branches, with a Quarter
                ' condition added ahead of ReturnType.
                Select Case cboPANFlag.Text
                    Case "All", ""
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'   "
                        Else
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  And Branch ='" & SqlText(cboBranch.Text) & "'  "
                        End If
                    Case "Y", "N"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'   "
                        Else
                            strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                        End If

                    ' The null-to-empty flag test again differs only by dialect function name.
                    Case "Blank"
                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                            If TaxPro_TDS.blnIsMySql = False Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "
                            End If
                        Else
                            If TaxPro_TDS.blnIsMySql = False Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            End If


                        End If
                End Select
            End If
        Else


            ' From here on a challan filter applies, because the combo index is 2 or more or
            ' exactly 1.
            If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                ' Index 1 selects transactions not yet tagged to a challan.
                If cboChallanID.SelectedIndex = 1 Then

                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    ' isnull(TagedChallanID,0)=0 treats a null tag and a zero tag
                                    ' alike, so both count as untagged. The MySQL branch spells
                                    ' the same test with ifnull.
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "'  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                End If
                            End If

                        ' The untagged test needs a dialect split while the exact flag test does
                        ' not, so each pair differs only in isnull or ifnull.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                End If


                            End If
                        ' Both null functions appear here, one for the challan tag and one for the
                        ' PAN flag, each in the dialect's spelling.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')=''  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                End If
                            End If
                    End Select
                Else
                    ' A specific challan is chosen, and its ID is looked up in the challan sheet
                    ' rather than taken from the combo.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' Val reads the leading number in the combo text and subtracts one
                                ' to get a zero-based sheet row, and column 1 of that row gives
                                ' the challan ID. For example, combo text "4" reads row 3, column
                                ' 1. The ID is placed in the SQL without quotes.
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "'  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            End If

                        ' A direct TagedChallanID comparison needs no null function, so one
                        ' statement serves both dialects.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                            End If


                        ' Only the PAN flag null test varies by dialect here, because the challan
                        ' test is a plain equality.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                End If
                            End If

                    End Select
                End If
            Else

                ' Quarter-wise untagged challan filter: the same three-way PAN flag split, with a
                ' Quarter condition added.
                If cboChallanID.SelectedIndex = 1 Then
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    ' The untagged test comes before the Quarter and ReturnType
                                    ' conditions. Clause order does not change which rows match.
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "' "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "' "
                                End If


                            End If

                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                End If

                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'  "
                                End If


                            End If
                        ' Untagged rows with a null or empty PAN flag in the selected quarter,
                        ' optionally limited to one branch.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')=''  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'   "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'   "
                                End If

                            End If

                    End Select
                Else


                    ' Quarter-wise filter for a specific challan, whose ID comes from the challan
                    ' sheet row chosen by the combo number as above.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then

                                If TaxPro_TDS.blnIsMySql = False Then
                                    ' Both dialect branches build identical text, because the
                                    ' challan and quarter tests use no dialect-specific functions.
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then

                                Else

                                End If

                                ' This statement is built the same way for either database, since
                                ' none of its conditions need a null function.
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "' "
                            End If
                        ' An exact challan, quarter and flag match, with the branch appended only
                        ' when one is chosen.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                            Else
                                strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'   "
                            End If

                        ' The null-to-empty PAN flag test is the only dialect-specific part of
                        ' these statements.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "
                                End If
                            Else
                                If TaxPro_TDS.blnIsMySql = False Then
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'    "
                                Else
                                    strSQLQuery = "Select " & strColumns & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & SqlText(cboBranch.Text) & "'    "
                                End If
                            End If

                    End Select
                End If
            End If
        End If


        ' The period filter is appended after whichever WHERE clause was built. It applies only
        ' when the caller passed True and IsDate accepts both masked texts. If either date is
        ' invalid, the range is silently dropped and rows from all dates are returned.
        If blnPeriod = True Then
            If IsDate(mskPeriodFrom.Text) = True And IsDate(mskPeriodTo.Text) = True Then
                If TaxPro_TDS.blnIsMySql = False Then
                    ' PaymentDate is stored as text, so each row is converted with style 103
                    ' (day/month/year) before comparison. Both ends are inclusive.
                    strSQLQuery = strSQLQuery & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                Else
                    ' MySQL counterpart that parses the stored PaymentDate text and the two period
                    ' texts with str_to_date before comparing, with both ends inclusive.
                    strSQLQuery = strSQLQuery & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"
                End If
            End If
        End If

        ' The ordering must be appended last, after every optional filter, or the added conditions
        ' would follow ORDER BY.
        strSQLQuery = strSQLQuery & " Order By ID"
        ' Connect.GetTable runs the finished statement. A failure here goes to the error handler
        ' and leaves the grid empty.
        dtDeductee = Connect.GetTable(strSQLQuery)
        ' The row count is set from the result before binding, so an empty result leaves zero
        ' rows.
        sprTransDetails_Sheet1.RowCount = dtDeductee.Rows.Count
        sprTransDetails_Sheet1.DataSource = dtDeductee

        ' Each column is widened or narrowed to fit its bound content. This runs after binding so
        ' the widths reflect the loaded data.
        For I = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(I).Width = sprTransDetails_Sheet1.Columns(I).GetPreferredWidth
        Next I

        ' For Original returns, columns 1, 19, 20 and 23 to 29 hold only the '' placeholders from
        ' the column list, so they and the updation-mode combo are hidden. The indices must stay
        ' in step with the column list.
        If cboReturnType.Text = "Original" Then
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
            ' Revision returns carry real values in those positions, so the same columns and the
            ' updation-mode combo are shown again. This undoes any hiding left from an earlier
            ' Original load.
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


        ' Totals are recomputed only after the new rows are bound, so they match the current
        ' filter. This step is skipped when an error occurs earlier.
        CalculateTDSAndChallanTotal()

' Normal exit, placed before the handler so a successful run never reaches the message box.
LoadAllTransaction_Exit:
        Exit Sub
LoadAllTransaction_Error:
        ' The message names the form and method and adds Err.Description. The user sees it as
        ' information rather than as an unhandled exception.
        MsgBox("Error at frmSalaryTDSComputation : LoadAllTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and leaves through the normal exit, so the caller never
        ' sees the exception.
        Resume LoadAllTransaction_Exit


    End Sub

#End Region


End Class
