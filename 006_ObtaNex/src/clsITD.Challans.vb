' The challan dates the portal's challan search is given, as 001's clsITD reads them from a
' return's challan grid (006's forms call it before loginITD).
Partial Public Class clsITD

    ''' <summary>
    ''' Returns {from, to} as dd/MM/yyyy strings for a challan search window. The result depends
    ''' only on dteToDate, and from is always exactly one year before to. If the latest valid
    ''' challan date is after today, to is that date; otherwise to is today.
    ''' </summary>
    Public Function GetDateFromChallan(ByRef sprchallan As FarPoint.Win.Spread.SheetView, retType As String, strFYChallan As String, Optional FormType As String = "") As String()

        ' The start value is 1 April of the year in the first four characters of strFYChallan.
        Dim dteFromDate As Date = CDate("01/04/" & Left(strFYChallan, 4))
        Dim dteToDate As Date = Date.Today()
        Dim dtChallan As Date
        Dim intDtctr As Short = 1
        Dim intCtr As Integer

        ' The four corporate form types keep the challan date in column 14 and the revised-row key
        ' in column 2. Every other FormType uses column 13 for the date and column 0 for the key.
        Select Case FormType
            Case "NonSalCorp", "NonSalCorpTCS", "NonSalCorpNonRes", "SalCorp"
                For intCtr = 0 To sprchallan.NonEmptyRowCount - 1
                    ' For a revised return, only rows with a non-empty key cell are counted;
                    ' otherwise every row with a readable date counts.
                    If retType = "Revised" Then
                        If sprchallan.Cells(intCtr, 2).Text <> "" Then
                            If IsDate(sprchallan.Cells(intCtr, 14).Text) Then
                                ' The round trip through a dd/MM/yyyy string drops the time part.
                                ' It assumes CDate reads that pattern under the current culture.
                                dtChallan = CDate(CDate(sprchallan.Cells(intCtr, 14).Text).ToString("dd/MM/yyyy"))
                                ' intDtctr is 1 only until the first dated row is seen.
                                If intDtctr = 1 Then dteFromDate = CDate(dteToDate.AddYears(-1).ToString("dd/MM/yyyy"))
                                If dtChallan > dteToDate Then dteToDate = dtChallan
                                If dteFromDate > dtChallan Then dteFromDate = dtChallan
                                intDtctr += 1
                            End If
                        End If
                    Else
                        If IsDate(sprchallan.Cells(intCtr, 14).Text) Then
                            dtChallan = CDate(CDate(sprchallan.Cells(intCtr, 14).Text).ToString("dd/MM/yyyy"))
                            If intDtctr = 1 Then dteFromDate = CDate(dteToDate.AddYears(-1).ToString("dd/MM/yyyy"))
                            If dtChallan > dteToDate Then dteToDate = dtChallan
                            If dteFromDate > dtChallan Then dteFromDate = dtChallan
                            intDtctr += 1
                        End If
                    End If

                Next
            Case Else
                For intCtr = 0 To sprchallan.NonEmptyRowCount - 1
                    If retType = "Revised" Then
                        If sprchallan.Cells(intCtr, 0).Text <> "" Then
                            If IsDate(sprchallan.Cells(intCtr, 13).Text) Then
                                dtChallan = CDate(CDate(sprchallan.Cells(intCtr, 13).Text).ToString("dd/MM/yyyy"))
                                If intDtctr = 1 Then dteFromDate = CDate(dteToDate.AddYears(-1).ToString("dd/MM/yyyy"))
                                If dtChallan > dteToDate Then dteToDate = dtChallan
                                If dteFromDate > dtChallan Then dteFromDate = dtChallan
                                intDtctr += 1
                            End If
                        End If
                    Else
                        If IsDate(sprchallan.Cells(intCtr, 13).Text) Then
                            dtChallan = CDate(CDate(sprchallan.Cells(intCtr, 13).Text).ToString("dd/MM/yyyy"))
                            If intDtctr = 1 Then dteFromDate = CDate(dteToDate.AddYears(-1).ToString("dd/MM/yyyy"))
                            If dtChallan > dteToDate Then dteToDate = dtChallan
                            If dteFromDate > dtChallan Then dteFromDate = dtChallan
                            intDtctr += 1
                        End If
                    End If
                Next

        End Select

        Dim strFromDate As String = dteToDate.AddYears(-1).ToString("dd/MM/yyyy")
        Dim strToDate As String = dteToDate.ToString("dd/MM/yyyy")
        Return New String() {strFromDate, strToDate}

    End Function
End Class
