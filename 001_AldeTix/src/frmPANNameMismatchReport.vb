' Builds a report that checks each PAN and name in a TDS or TCS return table against the deductee
' master for the same assessee and form. LoadReport2 picks the return table from the form,
' financial year and quarter labels. It left-joins that table to the master on trimmed PAN and
' copies each result row into a DataTable with a verification status and a match status. That
' table is bound to the spread sheet, and a hidden-meaning ColorCode column then sets each row's
' background from the legend labels' colours. The label values must be in place before LoadReport2
' runs, since every part of the query is taken from them.
Imports FarPoint.Excel
Imports System.Web
Imports System.Xml.XPath
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography


Public Class frmPANNameMismatchReport

    ''' <summary>
    ''' Any runtime error jumps to Err1, which shows the method name and the error text and then
    ''' resumes at Exit1, so the sheet can be left partly filled.
    ''' </summary>
    Public Sub LoadReport2()

        On Error GoTo Err1
        Dim DTExcelReport2 As New DataTable
        DTExcelReport2.TableName = "Report"

        DTExcelReport2.Columns.Add("SrNo")
        DTExcelReport2.Columns.Add("PANGiven")
        DTExcelReport2.Columns.Add("NameGiven")
        DTExcelReport2.Columns.Add("NameAsPerDeducteeMaster")
        DTExcelReport2.Columns.Add("PANStatus")
        DTExcelReport2.Columns.Add("PANMatchStatus")
        DTExcelReport2.Columns.Add("ColorCode")

        Dim strTable As String = ""
        Dim strTableCheck As String = ""
        Dim StrSql As String = ""
        strTableCheck = "TDS_DeducteeDetails"

        ' Val reduces the label to a number, and the invariant culture formats it, so the value
        ' spliced into the SQL is always numeric; "12a" becomes 12 and an empty label becomes 0.
        Dim strAssesseeNo As String = Val(Me.lblAssesseeNo.Text).ToString(CultureInfo.InvariantCulture)
        ' Single quotes are doubled so the return type stays inside its SQL string literal.
        Dim strReturnType As String = Me.lblReturnType.Text.Replace("'", "''")

        ' Table names are built from the labels, with dashes in the year label turned into
        ' underscores and the quarter label appended. A form value matching no case leaves StrSql
        ' empty, so no query runs and an empty table is bound.
        Select Case lblForm.Text
            Case "26Q"
                strTable = "TDS140_Form26QTDS_" & lblFY.Text.Replace("-", "_") & "_" & lblQuarter.Text
                ' Both sides drop the placeholder PAN values. The left join keeps every return row
                ' and leaves the master columns null when no master PAN equals it after trimming
                ' spaces.
                StrSql = "Select A.ID,A.SrNo,A.DudecteePAN as PAN1,A.DudecteeName as Name1, B.PAN,PANVerified,B.DeducteeName as Name2 From " & _
                    " (SELECT ID,SrNo,DudecteePAN,DudecteeName FROM " & strTable & " WHERE (AssesseeNo =" & strAssesseeNo & _
                    " And ReturnType = '" & strReturnType & "') AND DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as A " & _
                    " Left Join (Select PAN,PANVerified,DeducteeName From " & strTableCheck & " Where FormNo = '26Q' and AssesseeNo =" & strAssesseeNo & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as B On RTRIM(LTRIM(A.DudecteePAN)) =RTRIM( LTRIM(B.PAN))    Order by A.ID"

            Case "24Q"    'Salary
                ' Salary returns for 24Q read a table named by year only, with no quarter suffix;
                ' other 24Q returns use the quarterly table.
                If Me.lblType.Text = "Salary" Then
                    strTable = "TDS_Form24QSalary_" & lblFY.Text.Replace("-", "_")
                    StrSql = "Select A.ID,A.SrNo,A.PAN as PAN1 ,A.EmployeeName as Name1, B.PAN,PANVerified,B.DeducteeName as Name2 From " & _
                        " (SELECT ID,SrNo,PAN,EmployeeName FROM " & strTable & "  WHERE (AssesseeNo =" & strAssesseeNo & _
                        " And ReturnType = '" & strReturnType & "') AND PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as A " & _
                        " Left Join (Select PAN,PANVerified,DeducteeName From " & strTableCheck & "  Where FormNo = '24Q' and AssesseeNo   =" & strAssesseeNo & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as B On RTRIM(LTRIM(A.PAN)) = RTRIM(LTrim(B.PAN) )     Order by A.ID"

                Else
                    strTable = "TDS138_Form24QTDS_" & lblFY.Text.Replace("-", "_") & "_" & lblQuarter.Text
                    StrSql = "Select A.ID,A.SrNo,A.PAN as PAN1 ,A.EmployeeName as Name1, B.PAN,PANVerified,B.DeducteeName as Name2 From " & _
                           " (SELECT ID,SrNo,PAN,EmployeeName FROM " & strTable & "  WHERE (AssesseeNo =" & strAssesseeNo & _
                           " And ReturnType = '" & strReturnType & "') AND PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as A " & _
                           " Left Join (Select PAN,PANVerified,DeducteeName From " & strTableCheck & " Where FormNo = '24Q' and AssesseeNo   =" & strAssesseeNo & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as B On RTRIM(LTrim(A.PAN)) =RTRIM( LTrim(B.PAN) )    Order by A.ID"

                End If

            Case "27EQ"
                strTable = "TDS143_Form27EQTCS_" & lblFY.Text.Replace("-", "_") & "_" & lblQuarter.Text
                StrSql = "Select A.ID,A.SrNo,A.PartyPAN as PAN1,A.PartyName as Name1, B.PAN,PANVerified,B.DeducteeName as Name2 From " & _
                       " (SELECT ID,SrNo,PartyPAN,PartyName FROM " & strTable & "  WHERE (AssesseeNo =" & strAssesseeNo & _
                       " And ReturnType = '" & strReturnType & "') AND PartyPAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as A " & _
                       " Left Join (Select PAN,PANVerified,DeducteeName From " & strTableCheck & " Where FormNo = '27EQ' and AssesseeNo   =" & strAssesseeNo & "  And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED')) as B On RTRIM(LTrim(A.PartyPAN)) =RTRIM( LTrim(B.PAN) )    Order by A.ID"

            Case "27Q"
                strTable = "TDS144_Form27QTDS_" & lblFY.Text.Replace("-", "_") & "_" & lblQuarter.Text
                StrSql = "Select A.ID,A.SrNo,A.DudecteePAN as PAN1,A.DudecteeName as Name1, B.PAN,PANVerified,B.DeducteeName as Name2 From " & _
                      " (SELECT ID,SrNo,DudecteePAN,DudecteeName FROM " & strTable & "  WHERE (AssesseeNo =" & strAssesseeNo & _
                      " And ReturnType = '" & strReturnType & "') AND DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED') ) as A " & _
                      " Left Join (Select PAN,PANVerified,DeducteeName From " & strTableCheck & " Where FormNo = '27Q' and AssesseeNo =" & strAssesseeNo & "  And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED')  ) as B On RTRIM(LTrim(A.DudecteePAN)) = RTRIM(LTrim(B.PAN))   Order by A.ID "

        End Select
        Dim DTReport As New DataTable
        Dim DTReportNOTInMaster As New DataTable
        Dim intRowIDNotinMaster As Integer = 0
        If StrSql <> "" Then
            DTReport = Connect.GetTable(StrSql)
            sprReport_Sheet1.RowCount = 0
            ' The sheet is cleared and then sized to the result count plus ten spare rows before
            ' the rows are copied.
            sprReport_Sheet1.RowCount = DTReport.Rows.Count + 10

            Dim DRReportNotInMaster As DataRow
            While intRowIDNotinMaster <= DTReport.Rows.Count - 1
                DRReportNotInMaster = DTReport.Rows(intRowIDNotinMaster)
                Dim NewRowNotIn As DataRow = DTExcelReport2.NewRow()

                ' A null SrNo becomes an empty string, which Val turns into 0.
                NewRowNotIn("SrNo") = Val(IIf(IsDBNull(DRReportNotInMaster("SrNo")), "", DRReportNotInMaster("SrNo")))
                NewRowNotIn("PANGiven") = IIf(IsDBNull(DRReportNotInMaster("PAN1")), "", DRReportNotInMaster("PAN1"))
                NewRowNotIn("NameGiven") = IIf(IsDBNull(DRReportNotInMaster("Name1")), "", DRReportNotInMaster("Name1"))
                NewRowNotIn("NameAsPerDeducteeMaster") = IIf(IsDBNull(DRReportNotInMaster("Name2")), "", DRReportNotInMaster("Name2"))

                ' PANVerified is compared as the text "1"; null or any other value counts as Not
                ' Verified.
                If IIf(IsDBNull(DRReportNotInMaster("PANVerified")), "", DRReportNotInMaster("PANVerified")) = "1" Then
                    NewRowNotIn("PANStatus") = "Verified"
                Else
                    NewRowNotIn("PANStatus") = "Not Verified"
                End If

                ' Match is decided only by whether the join returned a non-empty master name; the
                ' two names are never compared. No master row gives ColorCode 3.
                If IIf(IsDBNull(DRReportNotInMaster("Name2")), "", DRReportNotInMaster("Name2")) = "" Then
                    NewRowNotIn("PANMatchStatus") = "Not Match"
                    NewRowNotIn("ColorCode") = 3
                    DTExcelReport2.Rows.Add(NewRowNotIn)
                Else
                    NewRowNotIn("PANMatchStatus") = "Match"
                    ' A matched row gets ColorCode 2 when the PAN is verified and 1 when it is
                    ' not, and the colouring loop below reads these codes.
                    If IIf(IsDBNull(DRReportNotInMaster("PANVerified")), "", DRReportNotInMaster("PANVerified")) = "1" Then
                        NewRowNotIn("ColorCode") = 2
                    Else
                        NewRowNotIn("ColorCode") = 1
                    End If
                    DTExcelReport2.Rows.Add(NewRowNotIn)
                End If

                intRowIDNotinMaster = intRowIDNotinMaster + 1

            End While

        End If

        ' Binding replaces the sheet's rows with the built table, so the columns follow the order
        ' in which they were added above.
        sprReport_Sheet1.DataSource = DTExcelReport2

        Dim intRow As Integer
        ' Column 6 is ColorCode, the seventh column added. For example, a row holding 2 takes the
        ' back colour of lblPANMatchAndVerified, and codes other than 1 to 3 leave the row
        ' uncoloured.
        For intRow = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
            Select Case Val(sprReport_Sheet1.Cells(intRow, 6).Value) ' ColorCode
                Case 1
                    sprReport_Sheet1.Rows(intRow).BackColor = lblPANMatchwithDeducteeMaster.BackColor
                Case 2
                    sprReport_Sheet1.Rows(intRow).BackColor = lblPANMatchAndVerified.BackColor ' PaleGreen
                Case 3
                    sprReport_Sheet1.Rows(intRow).BackColor = lblPANNotFound.BackColor ' LightPink
            End Select
        Next

Exit1:
        Exit Sub
Err1:
        MsgBox("frmPANNameMismatchReport- LoadReport2 :" & Err.Description, MsgBoxStyle.Information)
        Resume Exit1

    End Sub

    Private Sub sprReport_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprReport.CellClick

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExportChallanExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportChallanExcel.Click
        ' The whole spread control is passed in, so the export includes the colours applied in
        ' LoadReport2.
        ExportSpreadsheetToExcel(sprReport)
    End Sub

    Private Sub frmPANNameMismatchReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared assessee name is appended to the form's existing caption after a dash.
        Me.Text = Me.Text & "- " & strAssesseeName

    End Sub
End Class
