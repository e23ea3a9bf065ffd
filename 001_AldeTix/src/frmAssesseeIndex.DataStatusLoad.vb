' Shows, for the assessee picked in the index list and the year in cboFY, which quarterly TDS/TCS
' returns and which monthly Form 24G entries already hold data, and opens the matching entry form
' when one of those mark labels is clicked. LoadDataStatusOfAssessee drives the marks. It calls
' CheckTableExist and then CheckTDSDataExist or Check24GDataExist for each label, and these
' helpers read the first selected row of lstList and cboFY's text. Each label ends up either
' holding the mark character or blank. The click handlers map a label to a quarter or month plus
' Original or Revised, and they hand lnAssesseeNo and lblOldAssesseeNo to the child form. The
' F-key labels forward to menu handlers on MDIParent1.
#Region "Imports"
Imports System.ServiceModel
Imports System.Web
Imports System.Web.Services
Imports System.Security
Imports Newtonsoft.Json.Linq
#End Region

Partial Public Class frmAssesseeIndex
    ''' <summary>
    ''' Refreshes the tick marks for the client selected in lstList and the year in cboFY. Each
    ''' quarterly form keeps one table per year, its rows marked by quarter. A missing table or no
    ''' rows of the quarter therefore means nothing was entered for that period, and both of its
    ''' marks are cleared.
    ''' </summary>
    Private Sub LoadDataStatusOfAssessee()

        ' strTableName is rebuilt before every block, so each block can be moved or removed on its
        ' own without affecting the others.
        Dim strTableName As String = ""
        'TDS 24Q Statusloop 
        strTableName = "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        ' Example: a cboFY of "2026-2027" gives TDSForm138_SalaryTDSTransaction_2026_2027. The table is
        ' checked first so that the data queries never run against a table that is not there.
        If CheckTableExist(strTableName) = True Then
            ' The query with an empty return type is a gate for the whole quarter: it matches any
            ' Q1 row whatever its ReturnType. If it finds none, both labels are cleared and the
            ' two narrower queries are skipped. Example: Q1 holds only Revised rows, so the gate
            ' is True, the Original test is False and lbl24Q1 is blanked, while the Revised test
            ' is True and lbl24Q1R is marked.
            If CheckTDSDataExist(strTableName, "", "Q1") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q1") = True Then
                    lbl24Q1.Text = "ü"
                Else
                    lbl24Q1.Text = ""
                End If
                ' Revised is tested independently of Original, so a quarter with rows of both
                ' types shows both marks at once.
                If CheckTDSDataExist(strTableName, "Revised", "Q1") = True Then
                    lbl24Q1R.Text = "ü"
                Else
                    lbl24Q1R.Text = ""
                End If
            Else
                ' The quarter has no rows at all, so both of its marks are cleared.
                lbl24Q1.Text = ""
                lbl24Q1R.Text = ""
            End If
        Else
            ' Every path through the block assigns both labels, including this missing-table case,
            ' so no mark left over from the previous assessee or year can survive a refresh.
            lbl24Q1.Text = ""
            lbl24Q1R.Text = ""
        End If

        ' Q2 repeats the Q1 test against the same year table and writes only the lbl24Q2 pair.
        strTableName = "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q2") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q2") = True Then
                    lbl24Q2.Text = "ü"
                Else
                    lbl24Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q2") = True Then
                    lbl24Q2R.Text = "ü"
                Else
                    lbl24Q2R.Text = ""
                End If
            Else
                lbl24Q2.Text = ""
                lbl24Q2R.Text = ""
            End If
        Else
            lbl24Q2.Text = ""
            lbl24Q2R.Text = ""
        End If

        strTableName = "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q3") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q3") = True Then
                    lbl24Q3.Text = "ü"
                Else
                    lbl24Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q3") = True Then
                    lbl24Q3R.Text = "ü"
                Else
                    lbl24Q3R.Text = ""
                End If
            Else
                lbl24Q3.Text = ""
                lbl24Q3R.Text = ""
            End If
        Else
            lbl24Q3.Text = ""
            lbl24Q3R.Text = ""
        End If

        ' Q4 closes the Form 24Q section. Each quarter needs its own block because every quarter
        ' writes its own pair of labels.
        strTableName = "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q4") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q4") = True Then
                    lbl24Q4.Text = "ü"
                Else
                    lbl24Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q4") = True Then
                    lbl24Q4R.Text = "ü"
                Else
                    lbl24Q4R.Text = ""
                End If
            Else
                lbl24Q4.Text = ""
                lbl24Q4R.Text = ""
            End If
        Else
            lbl24Q4.Text = ""
            lbl24Q4R.Text = ""
        End If

        'TDS 26Q Statusloop

        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        ' Form 26Q uses the same three-step test on its Form 140 table for each quarter.
        If CheckTableExist(strTableName) = True Then
            ' Gate on any Q1 row of the Form 140 table, then set the lbl26Q1 and lbl26Q1R pair
            ' exactly as for 24Q.
            If CheckTDSDataExist(strTableName, "", "Q1") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q1") = True Then
                    lbl26Q1.Text = "ü"
                Else
                    lbl26Q1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q1") = True Then
                    lbl26Q1R.Text = "ü"
                Else
                    lbl26Q1R.Text = ""
                End If
            Else
                lbl26Q1.Text = ""
                lbl26Q1R.Text = ""
            End If
        Else
            lbl26Q1.Text = ""
            lbl26Q1R.Text = ""
        End If

        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q2") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q2") = True Then
                    lbl26Q2.Text = "ü"
                Else
                    lbl26Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q2") = True Then
                    lbl26Q2R.Text = "ü"
                Else
                    lbl26Q2R.Text = ""
                End If
            Else
                lbl26Q2.Text = ""
                lbl26Q2R.Text = ""
            End If
        Else
            lbl26Q2.Text = ""
            lbl26Q2R.Text = ""
        End If

        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q3") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q3") = True Then
                    lbl26Q3.Text = "ü"
                Else
                    lbl26Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q3") = True Then
                    lbl26Q3R.Text = "ü"
                Else
                    lbl26Q3R.Text = ""
                End If
            Else
                lbl26Q3.Text = ""
                lbl26Q3R.Text = ""
            End If
        Else
            lbl26Q3.Text = ""
            lbl26Q3R.Text = ""
        End If

        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q4") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q4") = True Then
                    lbl26Q4.Text = "ü"
                Else
                    lbl26Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q4") = True Then
                    lbl26Q4R.Text = "ü"
                Else
                    lbl26Q4R.Text = ""
                End If
            Else
                lbl26Q4.Text = ""
                lbl26Q4R.Text = ""
            End If
        Else
            lbl26Q4.Text = ""
            lbl26Q4R.Text = ""
        End If

        'TCS 27(Q) Statusloop    

        strTableName = "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_")
        ' The Form 144 year table feeds the 27Q labels, with the same gate, then Original, then
        ' Revised sequence per quarter.
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q1") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q1") = True Then
                    lbl27Q1.Text = "ü"
                Else
                    lbl27Q1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q1") = True Then
                    lbl27Q1R.Text = "ü"
                Else
                    lbl27Q1R.Text = ""
                End If
            Else
                lbl27Q1.Text = ""
                lbl27Q1R.Text = ""
            End If
        Else
            lbl27Q1.Text = ""
            lbl27Q1R.Text = ""
        End If

        strTableName = "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q2") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q2") = True Then
                    lbl27Q2.Text = "ü"
                Else
                    lbl27Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q2") = True Then
                    lbl27Q2R.Text = "ü"
                Else
                    lbl27Q2R.Text = ""
                End If
            Else
                lbl27Q2.Text = ""
                lbl27Q2R.Text = ""
            End If
        Else
            lbl27Q2.Text = ""
            lbl27Q2R.Text = ""
        End If

        strTableName = "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q3") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q3") = True Then
                    lbl27Q3.Text = "ü"
                Else
                    lbl27Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q3") = True Then
                    lbl27Q3R.Text = "ü"
                Else
                    lbl27Q3R.Text = ""
                End If
            Else
                lbl27Q3.Text = ""
                lbl27Q3R.Text = ""
            End If
        Else
            lbl27Q3.Text = ""
            lbl27Q3R.Text = ""
        End If

        strTableName = "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q4") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q4") = True Then
                    lbl27Q4.Text = "ü"
                Else
                    lbl27Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q4") = True Then
                    lbl27Q4R.Text = "ü"
                Else
                    lbl27Q4R.Text = ""
                End If
            Else
                lbl27Q4.Text = ""
                lbl27Q4R.Text = ""
            End If
        Else
            lbl27Q4.Text = ""
            lbl27Q4R.Text = ""
        End If

        'TCS 27(EQ) Statusloop    

        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_")
        ' The Form 143 year table feeds the 27EQ labels. These same labels are click targets
        ' further down that open Form 143 for the quarter and return type they stand for.
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q1") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q1") = True Then
                    lbl27EQ1.Text = "ü"
                Else
                    lbl27EQ1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q1") = True Then
                    lbl27EQ1R.Text = "ü"
                Else
                    lbl27EQ1R.Text = ""
                End If
            Else
                lbl27EQ1.Text = ""
                lbl27EQ1R.Text = ""
            End If
        Else
            lbl27EQ1.Text = ""
            lbl27EQ1R.Text = ""
        End If

        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q2") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q2") = True Then
                    lbl27EQ2.Text = "ü"
                Else
                    lbl27EQ2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q2") = True Then
                    lbl27EQ2R.Text = "ü"
                Else
                    lbl27EQ2R.Text = ""
                End If
            Else
                lbl27EQ2.Text = ""
                lbl27EQ2R.Text = ""
            End If
        Else
            lbl27EQ2.Text = ""
            lbl27EQ2R.Text = ""
        End If

        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q3") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q3") = True Then
                    lbl27EQ3.Text = "ü"
                Else
                    lbl27EQ3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q3") = True Then
                    lbl27EQ3R.Text = "ü"
                Else
                    lbl27EQ3R.Text = ""
                End If
            Else
                lbl27EQ3.Text = ""
                lbl27EQ3R.Text = ""
            End If
        Else
            lbl27EQ3.Text = ""
            lbl27EQ3R.Text = ""
        End If

        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_")
        If CheckTableExist(strTableName) = True Then
            If CheckTDSDataExist(strTableName, "", "Q4") = True Then
                If CheckTDSDataExist(strTableName, "Original", "Q4") = True Then
                    lbl27EQ4.Text = "ü"
                Else
                    lbl27EQ4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised", "Q4") = True Then
                    lbl27EQ4R.Text = "ü"
                Else
                    lbl27EQ4R.Text = ""
                End If
            Else
                lbl27EQ4.Text = ""
                lbl27EQ4R.Text = ""
            End If
        Else
            lbl27EQ4.Text = ""
            lbl27EQ4R.Text = ""
        End If

        'Form 24(G) Status
        strTableName = "TDS_Form137_24GDetails"
        ' Form 24G is not split by year. One table holds every year, and the FY filter is applied
        ' inside Check24GDataExist instead of in the table name.
        If CheckTableExist(strTableName) = True Then
            ' An empty month asks whether the assessee has any 24G row for the year at all. This
            ' gates the twelve per-month queries.
            If Check24GDataExist(strTableName, "") = True Then
                ' All twelve labels are blanked first and only the months that have rows get the
                ' mark back, so a month with no data never keeps a mark from an earlier refresh.
                lbl24GApr.Text = ""
                lbl24GMay.Text = ""
                lbl24GJun.Text = ""
                lbl24GJul.Text = ""
                lbl24GAug.Text = ""
                lbl24GSep.Text = ""
                lbl24GOct.Text = ""
                lbl24GNov.Text = ""
                lbl24GDec.Text = ""
                lbl24GJan.Text = ""
                lbl24GFeb.Text = ""
                lbl24GMar.Text = ""
                ' Each month costs one query. The month text must match the MonthName column
                ' exactly as written here, from Apr through Mar in fiscal-year order.
                If Check24GDataExist(strTableName, "Apr") = True Then
                    lbl24GApr.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "May") = True Then
                    lbl24GMay.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jun") = True Then
                    lbl24GJun.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jul") = True Then
                    lbl24GJul.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Aug") = True Then
                    lbl24GAug.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Sep") = True Then
                    lbl24GSep.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Oct") = True Then
                    lbl24GOct.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Nov") = True Then
                    lbl24GNov.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Dec") = True Then
                    lbl24GDec.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jan") = True Then
                    lbl24GJan.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Feb") = True Then
                    lbl24GFeb.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Mar") = True Then
                    lbl24GMar.Text = "ü"
                End If
            Else
                ' The assessee has no 24G rows for this year, so all twelve month marks are
                ' cleared.
                lbl24GApr.Text = ""
                lbl24GMay.Text = ""
                lbl24GJun.Text = ""
                lbl24GJul.Text = ""
                lbl24GAug.Text = ""
                lbl24GSep.Text = ""
                lbl24GOct.Text = ""
                lbl24GNov.Text = ""
                lbl24GDec.Text = ""
                lbl24GJan.Text = ""
                lbl24GFeb.Text = ""
                lbl24GMar.Text = ""
            End If
        Else
            ' The 24G details table is absent, so every month mark is cleared as well.
            lbl24GApr.Text = ""
            lbl24GMay.Text = ""
            lbl24GJun.Text = ""
            lbl24GJul.Text = ""
            lbl24GAug.Text = ""
            lbl24GSep.Text = ""
            lbl24GOct.Text = ""
            lbl24GNov.Text = ""
            lbl24GDec.Text = ""
            lbl24GJan.Text = ""
            lbl24GFeb.Text = ""
            lbl24GMar.Text = ""
        End If

        ' Revised 24G entries live in their own table and drive the lbl24GR labels, using the same
        ' clear-then-mark sequence as the Original table above.
        strTableName = "TDS_Form137_24GRevised"
        If CheckTableExist(strTableName) = True Then
            If Check24GDataExist(strTableName, "") = True Then
                lbl24GRApr.Text = ""
                lbl24GRMay.Text = ""
                lbl24GRJun.Text = ""
                lbl24GRJul.Text = ""
                lbl24GRAug.Text = ""
                lbl24GRSep.Text = ""
                lbl24GROct.Text = ""
                lbl24GRNov.Text = ""
                lbl24GRDec.Text = ""
                lbl24GRJan.Text = ""
                lbl24GRFeb.Text = ""
                lbl24GRMar.Text = ""
                If Check24GDataExist(strTableName, "Apr") = True Then
                    lbl24GRApr.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "May") = True Then
                    lbl24GRMay.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jun") = True Then
                    lbl24GRJun.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jul") = True Then
                    lbl24GRJul.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Aug") = True Then
                    lbl24GRAug.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Sep") = True Then
                    lbl24GRSep.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Oct") = True Then
                    lbl24GROct.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Nov") = True Then
                    lbl24GRNov.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Dec") = True Then
                    lbl24GRDec.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jan") = True Then
                    lbl24GRJan.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Feb") = True Then
                    lbl24GRFeb.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Mar") = True Then
                    lbl24GRMar.Text = "ü"
                End If
            Else
                lbl24GRApr.Text = ""
                lbl24GRMay.Text = ""
                lbl24GRJun.Text = ""
                lbl24GRJul.Text = ""
                lbl24GRAug.Text = ""
                lbl24GRSep.Text = ""
                lbl24GROct.Text = ""
                lbl24GRNov.Text = ""
                lbl24GRDec.Text = ""
                lbl24GRJan.Text = ""
                lbl24GRFeb.Text = ""
                lbl24GRMar.Text = ""
            End If
        Else
            lbl24GRApr.Text = ""
            lbl24GRMay.Text = ""
            lbl24GRJun.Text = ""
            lbl24GRJul.Text = ""
            lbl24GRAug.Text = ""
            lbl24GRSep.Text = ""
            lbl24GROct.Text = ""
            lbl24GRNov.Text = ""
            lbl24GRDec.Text = ""
            lbl24GRJan.Text = ""
            lbl24GRFeb.Text = ""
            lbl24GRMar.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Answers whether the selected assessee has rows in strTableName for a quarter, optionally
    ''' narrowed to one return type. A non-empty strReturnType adds a ReturnType filter; an empty
    ''' one counts rows of any type. The SQL is built as text and passed to Getsqlvalue.
    ''' </summary>
    Private Function CheckTDSDataExist(ByVal strTableName As String, ByVal strReturnType As String, ByVal strQuarter As String) As Boolean
        ' With no row selected there is no assessee to look up, so the answer is False and the
        ' caller blanks the labels it controls.
        If lstList.SelectedItems.Count = 0 Then
            Return False
        End If
        Dim strSQL As String
        Dim lstItem As ListViewItem = Nothing
        ' Only the first selected row is used, even when several rows are selected.
        lstItem = lstList.SelectedItems(0)
        If strReturnType = "" Then
            ' The assessee number comes from the row's third column through Val, which reads
            ' leading digits only. For example "37" gives 37, "37A" gives 37 and an empty cell
            ' gives 0, so the query then looks for AssesseeNo=0.
            strSQL = "Select ID From " & strTableName & " Where AssesseeNo=" & Val(lstItem.SubItems(2).Text.ToString()) & " And Quarter='" & strQuarter & "'  Order By ID"
        Else
            ' Single quotes in the return type are doubled so the value stays a single SQL string
            ' literal.
            strSQL = "Select ID From " & strTableName & " Where AssesseeNo=" & Val(lstItem.SubItems(2).Text.ToString()) & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType.Replace("'", "''") & "' Order By ID"
        End If
        ' The answer is True only when the helper returns something other than Nothing whose text
        ' is not empty; a null or empty result counts as no data.
        If Not Getsqlvalue(strSQL, Nothing) Is Nothing Then
            If Getsqlvalue(strSQL, Nothing).ToString() <> "" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Answers whether the selected assessee has 24G rows in strTableName for the year in cboFY,
    ''' narrowed to one month when strMonth is not empty.
    ''' </summary>
    Private Function Check24GDataExist(ByVal strTableName As String, ByVal strMonth As String) As Boolean
        If lstList.SelectedItems.Count = 0 Then
            Return False
        End If
        Dim strSQL As String
        Dim lstItem As ListViewItem = Nothing
        lstItem = lstList.SelectedItems(0)
        If strMonth = "" Then
            ' Both the year text and the month are quoted with single quotes doubled, so they
            ' match the FY and MonthName columns as literal strings.
            strSQL = "Select AssesseeNo From " & strTableName & " Where AssesseeNo=" & Val(lstItem.SubItems(2).Text.ToString()) & " And FY ='" & cboFY.Text.Replace("'", "''") & "'  "

        Else
            strSQL = "Select AssesseeNo From " & strTableName & " Where AssesseeNo=" & Val(lstItem.SubItems(2).Text.ToString()) & " And FY ='" & cboFY.Text.Replace("'", "''") & "' And MonthName='" & strMonth.Replace("'", "''") & "' "

        End If
        ' The query returns the AssesseeNo column itself, and Val of it must be above zero to
        ' count as found. Example: a match for assessee 15 returns "15", Val gives 15, and the
        ' result is True. An assessee number of 0 therefore always reads as no data.
        If Val(Getsqlvalue(strSQL, Nothing).ToString()) > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Each plain 27EQ label opens its quarter as an Original return, and each label ending in R
    ''' opens the same quarter as a Revised return.
    ''' </summary>
    Private Sub lbl27EQ1_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ1.Click
        EnabledTCSForm143_27EQ("Q1", "Original")
    End Sub
    Private Sub lbl27EQ2_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ2.Click
        EnabledTCSForm143_27EQ("Q2", "Original")
    End Sub
    Private Sub lbl27EQ3_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ3.Click
        EnabledTCSForm143_27EQ("Q3", "Original")
    End Sub
    Private Sub lbl27EQ4_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ4.Click
        EnabledTCSForm143_27EQ("Q4", "Original")
    End Sub
    Private Sub lbl27EQ1R_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ1R.Click
        EnabledTCSForm143_27EQ("Q1", "Revised")
    End Sub
    Private Sub lbl27EQ2R_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ2R.Click
        EnabledTCSForm143_27EQ("Q2", "Revised")
    End Sub
    Private Sub lbl27EQ3R_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ3R.Click
        EnabledTCSForm143_27EQ("Q3", "Revised")
    End Sub
    Private Sub lbl27EQ4R_Click(sender As System.Object, e As System.EventArgs) Handles lbl27EQ4R.Click
        EnabledTCSForm143_27EQ("Q4", "Revised")
    End Sub
    ''' <summary>
    ''' Opens Form 143 (27EQ) preset to one quarter and return type for the current assessee, after
    ''' a permission check when password security is on.
    ''' </summary>
    Private Sub EnabledTCSForm143_27EQ(ByVal strQuater As String, ByVal strReturnFormType As String)
        ' This is a text comparison. Years written in the same "start-end" form sort like their
        ' start years, so later years pass and earlier ones fail, and an empty cboFY sorts below
        ' the literal and gets the message.
        If cboFY.Text >= "2026-2027" Then

            ' The module permission is only consulted when security is enabled and the user is not
            ' Admin; the other branch opens the form with full access.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim strResult As String = ""
                ' "27EQ" is the module key whose permission text selects the branch below.
                strResult = GetModulePermission("27EQ")
                If strResult = "Yes" Then
                    ' MdiParent is set before Show so the form opens inside the same MDI container
                    ' as this index form.
                    Dim frm As New frmForm143_27EQ
                    frm.blnDirectLoad = True
                    frm.MdiParent = Me.MdiParent
                    ' The child form receives this form's assessee numbers, not the list selection
                    ' read by the status checks.
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm.Show()
                    ' blnDirectLoad is set True again after Show and stays True while the quarter
                    ' and return type combos are filled. It is cleared only just before
                    ' LoadFormData, so the explicit load runs with both values already in place.
                    frm.blnDirectLoad = True
                    frm.cboQuarter.Text = strQuater
                    frm.cboReturnType.Text = strReturnFormType
                    frm.blnDirectLoad = False
                    frm.LoadFormData()
                    frm.BringToFront()
                ElseIf strResult = "No" Or strResult = "" Then
                    ' A "No" or empty permission result opens nothing and shows only the message.
                    MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strResult = "Read Only" Then
                    Dim frm As New frmForm143_27EQ
                    frm.blnDirectLoad = True
                    frm.MdiParent = Me.MdiParent
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm.Show()
                    frm.blnDirectLoad = True
                    frm.cboQuarter.Text = strQuater
                    frm.cboReturnType.Text = strReturnFormType
                    frm.blnDirectLoad = False
                    frm.LoadFormData()
                    frm.BringToFront()

                    ' The download, import, save and verify buttons are disabled only after
                    ' LoadFormData, so loading is not affected by the lock-down.
                    frm.btnDownloadChallan.Enabled = False
                    frm.btnImportTextFile.Enabled = False
                    frm.btnSave.Enabled = False
                    frm.btnVerifyChallan.Enabled = False

                    ' The FarPoint challan sheet is switched to ReadOnly so its cells cannot be
                    ' edited.
                    frm.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                    'Disabled Context Menu
                    On Error Resume Next
                    ' Errors are ignored from here to the end of the procedure, so a failure while
                    ' removing the grid's context menu does not stop the form from opening.
                    frm.sprChallan.ContextMenu = Nothing
                Else
                    Dim frm As New frmForm143_27EQ
                    frm.blnDirectLoad = True
                    frm.MdiParent = Me.MdiParent
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frm.Show()
                    frm.blnDirectLoad = True
                    frm.cboQuarter.Text = strQuater
                    frm.cboReturnType.Text = strReturnFormType
                    frm.blnDirectLoad = False
                    frm.LoadFormData()
                    frm.BringToFront()
                End If
            Else
                ' Security is off or the user is Admin, so the form opens without any permission
                ' lookup or restrictions.
                Dim frm As New frmForm143_27EQ
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = strQuater
                frm.cboReturnType.Text = strReturnFormType
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
            End If
        Else
            ' The quarter is not opened; the user is asked to pick the licensed tax year instead.
            MessageBox.Show("Kindly select the License Tax Year")
        End If
    End Sub

    ''' <summary>
    ''' Each 24G month label opens that month as an Original return; the lbl24GR labels further down
    ''' open the same months as Revised.
    ''' </summary>
    Private Sub lbl24GApr_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GApr.Click
        EnabledForm24G("Apr", "Original")
    End Sub
    Private Sub lbl24GMay_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GMay.Click
        EnabledForm24G("May", "Original")
    End Sub
    Private Sub lbl24GJun_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GJun.Click
        EnabledForm24G("Jun", "Original")
    End Sub
    Private Sub lbl24GJul_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GJul.Click
        EnabledForm24G("Jul", "Original")
    End Sub
    Private Sub lbl24GAug_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GAug.Click
        EnabledForm24G("Aug", "Original")
    End Sub
    Private Sub lbl24GSep_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GSep.Click
        EnabledForm24G("Sep", "Original")
    End Sub
    Private Sub lbl24GOct_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GOct.Click
        EnabledForm24G("Oct", "Original")
    End Sub
    Private Sub lbl24GNov_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GNov.Click
        EnabledForm24G("Nov", "Original")
    End Sub
    Private Sub lbl24GDec_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GDec.Click
        EnabledForm24G("Dec", "Original")
    End Sub
    Private Sub lbl24GJan_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GJan.Click
        EnabledForm24G("Jan", "Original")
    End Sub
    Private Sub lbl24GFeb_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GFeb.Click
        EnabledForm24G("Feb", "Original")
    End Sub
    Private Sub lbl24GMar_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GMar.Click
        EnabledForm24G("Mar", "Original")
    End Sub
    ''' <summary>
    ''' Opens Form 137 (24G) for the current assessee, preset to one month and return type, using
    ''' the same year threshold as 27EQ but with no permission lookup.
    ''' </summary>
    Private Sub EnabledForm24G(ByVal strcboMonth As String, ByVal strcboReturnType As String)
        ' When the year text sorts below the threshold, the click does nothing and shows no
        ' message.
        If cboFY.Text >= "2026-2027" Then
            Dim frmTDSCal As New frmForm137_24G
            frmTDSCal.blnDirectLoad = True
            frmTDSCal.MdiParent = Me.MdiParent
            frmTDSCal.lblAssesseeNo.Text = lnAssesseeNo
            frmTDSCal.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            ' The month and return type combos are set after Show, and no explicit load call is
            ' made here, unlike the 27EQ path.
            frmTDSCal.Show()
            frmTDSCal.cboMonth.Text = strcboMonth
            frmTDSCal.cboReturnType.Text = strcboReturnType
            frmTDSCal.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' The revised 24G labels pass the same month names as the Original labels, with "Revised" as
    ''' the return type.
    ''' </summary>
    Private Sub lbl24GRApr_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRApr.Click
        EnabledForm24G("Apr", "Revised")
    End Sub
    Private Sub lbl24GRMay_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRMay.Click
        EnabledForm24G("May", "Revised")
    End Sub
    Private Sub lbl24GRJun_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRJun.Click
        EnabledForm24G("Jun", "Revised")
    End Sub
    Private Sub lbl24GRJul_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRJul.Click
        EnabledForm24G("Jul", "Revised")
    End Sub
    Private Sub lbl24GRAug_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRAug.Click
        EnabledForm24G("Aug", "Revised")
    End Sub
    Private Sub lbl24GRSep_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRSep.Click
        EnabledForm24G("Sep", "Revised")
    End Sub
    Private Sub lbl24GROct_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GROct.Click
        EnabledForm24G("Oct", "Revised")
    End Sub
    Private Sub lbl24GRNov_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRNov.Click
        EnabledForm24G("Nov", "Revised")
    End Sub
    Private Sub lbl24GRDec_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRDec.Click
        EnabledForm24G("Dec", "Revised")
    End Sub
    Private Sub lbl24GRJan_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRJan.Click
        EnabledForm24G("Jan", "Revised")
    End Sub
    Private Sub lbl24GRFeb_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRFeb.Click
        EnabledForm24G("Feb", "Revised")
    End Sub
    Private Sub lbl24GRMar_Click(sender As System.Object, e As System.EventArgs) Handles lbl24GRMar.Click
        EnabledForm24G("Mar", "Revised")
    End Sub
    ''' <summary>
    ''' Serves both the plain and the mouse-over help picture. Errors are ignored, so a failure from
    ''' Shell leaves the form as it was.
    ''' </summary>
    Private Sub picHelp_Click(sender As System.Object, e As System.EventArgs) Handles picHelp.Click, picHelpMouseOver.Click
        On Error Resume Next
        Shell("explorer https://help.example/Temp/TaxPro%20e-TDS%20Professional.pps", AppWinStyle.MaximizedFocus)
    End Sub
    ''' <summary>
    ''' The F-key labels reuse the MDI parent's menu handlers and pass this label's sender and event
    ''' arguments through unchanged.
    ''' </summary>
    Private Sub lblF1_Click(sender As System.Object, e As System.EventArgs) Handles lblF1.Click
        MDIParent1.NSDLQuickLinksToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub lblF2_Click(sender As System.Object, e As System.EventArgs) Handles lblF2.Click
        MDIParent1.TDSCPCQuickLinksToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub lblF3_Click(sender As System.Object, e As System.EventArgs) Handles lblF3.Click
        ' F3 reuses this form's own picMaster_Click handler instead of a menu item on the MDI
        ' parent.
        picMaster_Click(sender, e)
    End Sub
    Private Sub lblF4_Click(sender As System.Object, e As System.EventArgs) Handles lblF4.Click
        MDIParent1.ReportsToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub lblF5_Click(sender As System.Object, e As System.EventArgs) Handles lblF5.Click
        MDIParent1.Form16FY1819ToolStripMenuItem7_Click(sender, e)
    End Sub
    Private Sub lblF6_Click(sender As System.Object, e As System.EventArgs) Handles lblF6.Click
        MDIParent1.Form16ASoftwareToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub lblF7_Click(sender As System.Object, e As System.EventArgs) Handles lblF7.Click
        MDIParent1.Form24G_137ToolStripMenuItem_Click(sender, e)
    End Sub
End Class
