' Loads the transaction list grid for the current assessee and return type from the tax-year
' transaction table, narrowed by the form's challan, section, quarter, PAN flag, branch and
' deductee-code selectors and, when asked, by a payment-date range. Nested If blocks and Select
' Case statements pick one branch for each combination, and that branch assigns a complete SELECT
' string. Where a null test is needed, SQL Server and MySQL get separate strings. The result is
' bound to sprTransDetails_Sheet1, its columns are sized and shown or hidden by return type, and
' CalculateTDSAndChallanTotal runs last. A specific-challan filter reads its ID from
' sprChallan_Sheet1, so that grid must hold the challan rows first.
Imports TaxProUpdate.Enumerations
Imports TaxProVB
Imports System.ServiceModel
Imports RestSharp
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Http
Imports System.Data.OleDb
Imports HtmlAgilityPack
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Security.Cryptography

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The optional blnPeriod adds a PaymentDate range read from mskPeriodFrom and mskPeriodTo.
    ''' Left False, rows of every date are loaded. Each filter string assigned below opens with
    ''' Where AssesseeNo=, so the period terms and the final Order By can be appended without
    ''' knowing which branch ran. The grid is rebound on each call and its column widths are
    ''' recalculated, so rows from an earlier filter do not remain.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional blnPeriod As Boolean = False)
        Dim strFields As String
        ' For Original returns, the UpdationMode and Pancounter positions read the empty literal
        ' '', so those grid columns exist but hold nothing. Both lists have the same number of
        ' items in the same order, which keeps each grid column index pointing at the same field
        ' for either return type. The hide and show code at the end depends on that. The other ''
        ' items are empty columns that fix the positions of the fields after them.
        If cboReturnType.Text = "Original" Then
            strFields = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID," &
                            "DeducteeCode,NatureOfPayment,'','','','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,'',Branch,AmtSec194N,AmtSec194NF20L,UIDNo,TDSYesNo,'' "
        Else
            ' Any return type text other than Original, including Revised, reads the stored
            ' UpdationMode and Pancounter values. A field added to one list must go in at the same
            ' position in the other list. Otherwise the column indexes used near the end will hide
            ' different fields for the two return types.
            strFields = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID," &
                            "DeducteeCode,NatureOfPayment,'','','','','','','','','',DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch,AmtSec194N,AmtSec194NF20L,UIDNo,TDSYesNo,'' "
        End If
        ' Stays empty if the PAN flag text matches no Case below. In that case only the optional
        ' period terms and " Order By ID" are added to it before it reaches GetTable.
        Dim strQuery As String = ""
        Dim strTableName As String
        ' The new table is only a starting value. It is replaced by the table Connect.GetTable
        ' returns after the query is built.
        Dim dtTemp As DataTable = New DataTable
        ' This bare name is overwritten a few lines down by the quoted form for the active
        ' database, so only the quoted value reaches the query.
        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear
        ' The connection check and the table check run before any query is built. ShowTransaction
        ' calls them in the same order, with the same empty string argument for the table check.
        DataGateway.CheckDatabaseConnection()
        CheckTDSNonSalaryTDSTransactionTable("")
        ' The flag tested here is the same TaxPro_TDS.blnIsMySql that later chooses ISNULL or
        ' IFNULL and the date-conversion syntax, so the quoting and the SQL dialect agree within
        ' one call.
        If TaxPro_TDS.blnIsMySql = False Then
            strTableName = "[" & "TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
        Else
            strTableName = "`" & "TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
        End If
        ' Rows are cleared before the query runs. If GetTable throws, the list is left empty
        ' rather than showing rows from an earlier filter.
        sprTransDetails_Sheet1.RowCount = 0
        ' SelectedIndex 0 or -1 means no challan is chosen, and no TagedChallanID term appears
        ' anywhere in this half. In the Else half, index 1 asks for transactions not yet tagged to
        ' any challan, and each higher index asks for one challan whose ID comes from the challan
        ' grid.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            ' Empty or All section text adds no TDSSection term. The Else of this test, further
            ' down, adds one through MapSection.
            If cboSection.Text = "" Or cboSection.Text = "All" Then

                ' Empty or All quarter text adds no Quarter term, so rows of all quarters for the
                ' return are listed.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Four paths follow. All or empty adds no PANFlag term, Y or N requires that
                    ' exact letter, and Blank requires a null or empty PANFlag. The same
                    ' three-case layout is repeated in each filter block of the method.
                    Select Case cboPANFlag.Text
                        Case "All", ""


                            ' Branch text other than empty or All is wrapped in single quotes and
                            ' compared with Branch for an exact match.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' The deductee-code term uses the combo's SelectedIndex, not its
                                ' text, so the value stored in DeducteeCode has to equal the
                                ' item's position in the list. Index 0, and -1 when nothing is
                                ' selected, add no term.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For AssesseeNo 15, return type Original and SelectedIndex 2,
                                    ' this builds Where AssesseeNo=15 And ReturnType='Original'
                                    ' And DeducteeCode='2'. Here the index is wrapped in quotes,
                                    ' while the other branches use it bare. lblAssesseeNo.Text
                                    ' goes in without quotes, so it has to be numeric text for the
                                    ' statement to parse.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode='" & cboDeducteeCode.SelectedIndex.ToString & "' "
                                Else
                                    ' With no deductee code chosen, this is the widest query of
                                    ' the method: every transaction of the assessee for the
                                    ' selected return type.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' "
                                End If
                            Else
                                ' The same choice between one deductee code and all of them, now
                                ' combined with a branch term.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For branch text North and SelectedIndex 3, the tail reads
                                    ' And DeducteeCode =3 And Branch ='North'.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch ='" & cboBranch.Text & "' "
                                Else
                                    ' Branch only: all deductee codes, all PAN flags and all
                                    ' quarters of the chosen branch.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                End If

                            End If
                        ' Y and N go into the query as the literal letter, giving PANFlag ='Y' or
                        ' PANFlag ='N'. No null function is involved, so one string serves both
                        ' SQL Server and MySQL. Rows whose PANFlag is null match neither letter.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Here the PANFlag term comes before DeducteeCode. The order
                                    ' of And terms does not change which rows match.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' The PAN flag alone on top of assessee and return type. For
                                    ' example, And PANFlag ='N' lists only records whose flag is
                                    ' N.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Every filter of this block together: assessee, return type,
                                    ' PAN flag letter, branch and deductee code.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Flag letter and branch with no deductee code, the last
                                    ' string of the Y/N path in the widest block.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank has to catch both a null and an empty PANFlag, so it wraps the
                        ' column in a null function that turns null into '' before the comparison.
                        ' SQL Server spells it ISNULL and MySQL IFNULL, which is why each Blank
                        ' path has two strings chosen by TaxPro_TDS.blnIsMySql.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' The two strings differ only in the null function name. Any
                                    ' other edit to one must be copied to its twin, or the two
                                    ' databases will return different rows.
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL twin of the SQL Server string above, spelled
                                        ' IfNULL. MySQL function names ignore letter case, so this
                                        ' behaves as IFNULL.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' A row with PANFlag null and a row with PANFlag '' both
                                        ' satisfy ISNULL(PANFlag,'') ='', while a row flagged Y or
                                        ' N does not.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' "
                                    End If
                                End If

                            Else
                                ' Blank flag plus a branch, with or without a deductee code.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' The extra trailing spaces here and in other strings have
                                        ' no effect. The period terms and Order By that follow
                                        ' each begin with a space of their own.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "
                                    End If
                                End If
                            End If
                    End Select

                Else
                    ' With a quarter chosen, the same PAN flag, branch and deductee-code tree
                    ' repeats, with And Quarter='...' inserted after AssesseeNo. The quarter text
                    ' is matched exactly, so a quarter shown as Q2 in the combo must be stored as
                    ' Q2.
                    Select Case cboPANFlag.Text
                        ' All or empty PAN flag again adds no PANFlag term. Only quarter, return
                        ' type, branch and deductee code narrow the rows.
                        Case "All", ""

                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For quarter Q1, SelectedIndex 4 and an Original return, this
                                    ' gives ... And Quarter='Q1'  And ReturnType ='Original' And
                                    ' DeducteeCode=4.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter and return type alone: every transaction of that
                                    ' quarter for the assessee.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  "

                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Branch and deductee code both apply inside the chosen
                                    ' quarter.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Y or N inside a quarter. One string again serves both databases, because
                        ' the letter test needs no null function.
                        Case "Y", "N"


                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With a quarter, PAN flag Y and SelectedIndex 1, the tail
                                    ' reads And PANFlag ='Y' And DeducteeCode=1.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter and flag letter only, across every branch and
                                    ' deductee code.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank within a quarter keeps the null-safe test, and therefore the SQL
                        ' Server and MySQL pairs.
                        Case "Blank"


                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' Only the null function differs from the MySQL string
                                        ' below. The quarter, return type and deductee terms are
                                        ' the same in both.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If

                            Else
                                ' A branch is set, so the Blank test is combined with an exact
                                ' Branch match and, when chosen, the deductee code.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If
                            End If

                    End Select
                End If
            Else
                'end Section All
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' From here on in this half a specific section is chosen, adding
                    ' TDSSection='...' with the text passed through MapSection. MapSection returns
                    ' its argument unchanged, so the term uses the section exactly as the combo
                    ' shows it.
                    Select Case cboPANFlag.Text
                        Case "All", ""

                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For section 194C and SelectedIndex 2, this yields And
                                    ' TDSSection='194C' And DeducteeCode=2 after the return type
                                    ' term.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Section and return type alone: all quarters, flags, branches
                                    ' and deductee codes of that section.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, branch and deductee code all apply, with no quarter
                                    ' and no PAN flag term.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                End If
                            End If

                        ' Y or N with a section. Four strings cover the branch being set or not
                        ' and the deductee code being set or not.
                        Case "Y", "N"

                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' The term order here is section, PAN flag, deductee code.
                                    ' Rows match regardless of that order.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, flag letter, branch and deductee code, without a
                                    ' quarter term.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank with a section keeps the database pairs, because ISNULL and IFNULL
                        ' are not interchangeable between the two servers.
                        Case "Blank"


                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' The SQL Server string and the MySQL one below differ
                                        ' only in ISNULL versus IfNULL. Function names ignore
                                        ' letter case in both databases, so IfNULL and IFNULL act
                                        ' the same.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IfNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' The fullest Blank filter of this half: assessee, return
                                        ' type, section, null-or-empty PAN flag, branch and
                                        ' deductee code.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If
                            End If

                    End Select
                Else

                    ' Section and quarter are both chosen, still with no challan term. The same
                    ' PAN flag tree repeats once more.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For quarter Q3, section 194Q and SelectedIndex 5, the filter
                                    ' ends And Quarter='Q3' ... And TDSSection='194Q' And
                                    ' DeducteeCode= 5.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Section and quarter with no other term.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "

                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, quarter, branch and deductee code together.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' A flag letter with section and quarter. One string is shared by both
                        ' databases.
                        Case "Y", "N"


                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' No branch and no deductee code: section, quarter and one PAN
                                    ' flag letter.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    ' Section, quarter, flag letter and branch together.
                                    strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank with section and quarter, the last block of the half with no
                        ' challan.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' Blank with section and quarter and nothing else. The
                                        ' MySQL string below is identical except for IFNULL.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        ' Every filter of the no-challan half applied at once:
                                        ' quarter, return type, section, blank flag, branch and
                                        ' deductee code.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If TaxPro_TDS.blnIsMySql = False Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    End If
                                End If
                            End If
                    End Select
                End If
            End If
        Else
            'Section All
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                'Quarter ALL
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Challan index 1 lists only transactions not tagged to any challan. isnull or
                    ' ifnull turns a null TagedChallanID into 0, so a null ID and an ID of 0 both
                    ' count as untagged.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            ' In the untagged case even the All flag needs two strings, because
                            ' the TagedChallanID test itself uses the null function.
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' For AssesseeNo 15, SelectedIndex 2 and an Original
                                            ' return, the SQL Server text is Where AssesseeNo=15
                                            ' And isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And DeducteeCode=2.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' MySQL twin using ifnull. The rest of the text
                                            ' matches the SQL Server string above.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of every deductee, branch and flag for
                                            ' the return type.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one branch and one deductee code.
                                            ' The MySQL twin spells the function iFnull, which
                                            ' MySQL accepts in any letter case.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        End If

                                    End If
                                End If
                            ' Letter flags with untagged rows. The PANFlag term needs no null
                            ' function, but the challan term still does, so the pairs remain.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows whose PANFlag is exactly the chosen
                                            ' letter and whose DeducteeCode equals the index.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' Untagged rows of one branch with the chosen flag
                                            ' letter and deductee code.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                            ' Blank with untagged rows puts two null-function terms in each
                            ' string, one for TagedChallanID and one for PANFlag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Both null functions switch together here: the MySQL
                                            ' twin below uses ifnull and IfNULL.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one branch whose PANFlag is null or
                                            ' empty.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                        End Select
                    Else

                        ' Index 2 or higher selects one challan. Val reads the combo text as a
                        ' 1-based row number in the challan grid, and column 1 of that row holds
                        ' the challan ID used in the query. For example, text 3 gives Val 3 and
                        ' row index 2, and the ID in cell (2,1) is placed after TagedChallanID =
                        ' without quotes.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' An equality test on TagedChallanID needs no null
                                        ' function, so one string serves both databases here. The
                                        ' challan cell text must be numeric, since it goes into
                                        ' the query without quotes.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Specific challan and return type alone: every
                                        ' transaction tagged to that challan.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Specific challan narrowed to one branch and one deductee
                                        ' code.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Specific challan narrowed to one branch only.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                    End If
                                End If
                            ' A flag letter inside one challan. Each case is a single string,
                            ' because neither term needs a null function.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' For a challan ID of 7 in the grid, flag N and an
                                        ' Original return, the filter reads And TagedChallanID =7
                                        ' And ReturnType='Original' And PANFlag ='N'.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                    End If
                                End If
                            ' Blank inside one challan. Only the PANFlag test needs the null
                            ' function, so the pairs return.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Same as the MySQL string below apart from ISNULL
                                            ' versus IfNULL. Both read the challan ID from the
                                            ' grid.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            ' Blank flag, one challan and one branch, in MySQL
                                            ' form.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Else
                    'each quarter
                    If cboChallanID.SelectedIndex = 1 Then
                        ' A quarter chosen with untagged rows. The same flag and branch tree
                        ' follows, and each string carries both the null-safe challan test and the
                        ' Quarter term.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' For quarter Q2, SelectedIndex 3 and an Original
                                            ' return, the SQL Server string ends
                                            ' isnull(TagedChallanID,0) =0  And Quarter='Q2'  And
                                            ' ReturnType ='Original' And DeducteeCode = 3.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one quarter for every deductee,
                                            ' branch and flag.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                            ' Flag letter, quarter and untagged rows. Four database pairs cover
                            ' the branch and deductee code being set or not.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Quarter, untagged rows, flag letter, branch and
                                            ' deductee code.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                            ' Blank flag, quarter and untagged rows, with two null-function terms
                            ' in each string.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Each isnull term maps null to a value the comparison
                                            ' can test: 0 for the challan ID and '' for the PAN
                                            ' flag.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        'Each Quarter
                        Select Case cboPANFlag.Text
                            ' One challan and one quarter. Each string reads the challan ID cell
                            ' again, so the row index from the combo text applies to all of them.
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' For combo text 2, the ID comes from sprChallan_Sheet1
                                        ' row 1, column 1, and the quarter term follows it.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, one quarter and one branch.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'   "

                                    End If
                                End If
                            ' A flag letter with one challan and one quarter, using single strings
                            ' for both databases.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                    End If
                                End If
                            ' Blank with one challan and one quarter keeps the ISNULL and IFNULL
                            ' pairs.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' This string and its twin have no trailing space
                                            ' after the deductee index. The period terms and Order
                                            ' By start with their own space, so the text still
                                            ' joins correctly.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & ""
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & ""
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            Else
                'Quarter ALL
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Section chosen with untagged rows. These branches put cboSection.Text into
                    ' the TDSSection term directly rather than through MapSection. Since
                    ' MapSection returns its argument unchanged, the resulting text is the same.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' For section 194C, SelectedIndex 2 and an Original
                                            ' return, this gives ... isnull(TagedChallanID,0) =0
                                            ' And ReturnType='Original' And TDSSection='194C' And
                                            ' DeducteeCode=2.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If

                                End If
                            ' Flag letter, section and untagged rows. The pairs remain because of
                            ' the challan null test.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If
                            ' Blank, section and untagged rows, with two null-function terms per
                            ' string.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one section whose PANFlag is blank,
                                            ' for one branch and one deductee code.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' One challan and one section, using cboSection.Text directly as in the
                        ' untagged block above.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Neither the challan test nor the section test needs a
                                        ' null function, so this string serves both databases.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, one section and one branch.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                    End If
                                End If
                            ' Flag letter, section and one challan, with one string per case.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If
                            ' Blank, section and one challan. Only the PANFlag term changes
                            ' between the two dialects.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' Section and quarter both chosen with untagged rows. These strings go back to
                    ' MapSection for the section term.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' For quarter Q4, section 194Q, SelectedIndex 1 and an
                                            ' Original return, the SQL Server filter ends ...
                                            ' Quarter='Q4'  And ReturnType ='Original' And
                                            ' TDSSection='194Q' And DeducteeCode=1.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one section and quarter in one
                                            ' branch, with a deductee code.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                            ' Flag letter with section, quarter and untagged rows.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                            ' Blank with section, quarter and untagged rows. Here every filter of
                            ' the method can apply except a specific challan.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IfNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Untagged rows with section, quarter, blank flag and
                                            ' branch, in SQL Server form.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' The innermost block: one challan, one section and one quarter, with the
                        ' same flag and branch tree.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' For combo text 4, the challan ID comes from grid row 3,
                                        ' and the quarter, return type, section and deductee terms
                                        ' follow it.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, one section, one quarter and one branch.
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' "
                                    End If
                                End If
                            ' Flag letter inside one challan, section and quarter, with one string
                            ' for both databases.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If
                            ' Blank in the innermost block, the last place the database pairs
                            ' appear.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' Blank flag within one challan, section and quarter,
                                            ' in SQL Server form.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            ' The fullest filter of the method: assessee, one
                                            ' challan, quarter, return type, section, blank flag,
                                            ' branch and deductee code.
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If TaxPro_TDS.blnIsMySql = False Then
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strQuery = "Select " & strFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
        End If
        ' The period terms are added after whichever branch built the filter, so they apply under
        ' each selector combination. When blnPeriod is False nothing is added.
        If blnPeriod = True Then
            ' Both boxes must hold a valid date. If either is empty or malformed, the range is
            ' skipped without a message and rows of all dates are loaded.
            If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                ' Each side is converted to a date before the comparison. Compared as dd/mm text,
                ' 02/03 would sort before 10/01 even though it falls in the later month.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' Style 103 reads day first, so text 07/08 with a year is taken as the seventh
                    ' day of the eighth month. That is the same layout ClearTransaction writes
                    ' into the entry grid's date cells. Both ends are inclusive, so a payment on
                    ' either boundary date is listed.
                    strQuery = strQuery & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                Else
                    ' MySQL uses str_to_date with one format string for PaymentDate and both
                    ' boxes, so all three texts are parsed the same way before the inclusive
                    ' comparison.
                    strQuery = strQuery & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"
                End If
            End If
        End If
        ' Rows come back in ascending ID order. ShowTransaction uses the same ID to load one
        ' record into the entry grid.
        strQuery = strQuery + " Order By ID"
        ' The returned table replaces the empty one created at the start.
        dtTemp = Connect.GetTable(strQuery)
        ' The row count is set from the table before binding, so a query with no matches leaves
        ' the grid at zero rows.
        sprTransDetails_Sheet1.RowCount = dtTemp.Rows.Count
        ' Binding the table makes the grid columns follow the order of strFields, which the fixed
        ' column indexes below rely on.
        sprTransDetails_Sheet1.DataSource = dtTemp
        Dim clm As Integer
        ' Widths are measured after binding, so each column fits the text just loaded.
        For clm = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(clm).Width = sprTransDetails_Sheet1.Columns(clm).GetPreferredWidth()
        Next
        ' Original returns hide the UpdationMode combo and column 1, the UpdationMode position,
        ' which holds only '' for them. Columns 21 to 30 and column 32 are hidden as well. These
        ' indexes count along strFields, so moving a field there changes which one each index
        ' hides.
        If cboReturnType.Text = "Original" Then
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns(1).Visible = False
            ' Columns 21 and 22 are hidden for both return types. The Else branch sets them hidden
            ' as well.
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            sprTransDetails_Sheet1.Columns(24).Visible = False
            sprTransDetails_Sheet1.Columns(25).Visible = False
            sprTransDetails_Sheet1.Columns(26).Visible = False
            sprTransDetails_Sheet1.Columns(27).Visible = False
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
            sprTransDetails_Sheet1.Columns(30).Visible = False
            sprTransDetails_Sheet1.Columns(32).Visible = False
        Else
            ' Revised returns show the UpdationMode combo and column 1, and show columns 23 to 30
            ' and column 32 again. Columns 21 and 22 stay hidden, as in the Original case.
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = True
            sprTransDetails_Sheet1.Columns(24).Visible = True
            sprTransDetails_Sheet1.Columns(25).Visible = True
            sprTransDetails_Sheet1.Columns(26).Visible = True
            sprTransDetails_Sheet1.Columns(27).Visible = True
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
            sprTransDetails_Sheet1.Columns(30).Visible = True
            sprTransDetails_Sheet1.Columns(32).Visible = True
        End If

        ' Runs after binding and column setup on every call, including a call that found no rows.
        CalculateTDSAndChallanTotal()
    End Sub

End Class
