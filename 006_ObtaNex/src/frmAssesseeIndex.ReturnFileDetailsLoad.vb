' Repaints a grid of status labels that shows, for the current assessee and the financial year
' chosen in cboFY, which returns of Form 24Q, 26Q, 27Q, 27EQ and 24G have been filed, revised or
' marked NA. LoadReturnFileDetails first sets every grid label to the colour of the legend label
' lblNotAssign, then reads the matching rows of TDS_ReturnDetails through Connect.GetTable and
' recolours single labels with the colours of the legend labels lblRetFiled, lblRevised and lblNA.
' The quarterly forms use four main labels plus four "R" labels each, while Form 24G uses twelve
' monthly labels plus twelve "GR" labels. GalreRen_TDS.lnAssesseeNo and cboFY.Text must hold the
' wanted values before the call, since they are read only when the query is built. Any runtime
' error is logged and reported through ClsError, and the method then leaves the labels as far as
' it got.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub LoadReturnFileDetails()
        ' Any runtime error from here on jumps to the handler at the end of the method, whether
        ' the query fails or a column is missing from the returned table. Labels already
        ' recoloured before the failure keep their new colours, so the grid can be left partly
        ' updated.
        On Error GoTo ErrFinaliseFilingRectify


        ' The reset must run before the loop because the loop only touches labels that have a
        ' matching row. Without it, colours left from an earlier call would remain on quarters
        ' that have no row for the current assessee and year. Colours are copied from the legend
        ' labels rather than hard-coded, so restyling a legend label in the designer also restyles
        ' the grid.
        lbl24Q1.BackColor = lblNotAssign.BackColor
        lbl24Q2.BackColor = lblNotAssign.BackColor
        lbl24Q3.BackColor = lblNotAssign.BackColor
        lbl24Q4.BackColor = lblNotAssign.BackColor

        ' The "R" labels track revised or correction returns apart from the main label. This lets
        ' one quarter show both an original filing and a revision at the same time.
        lbl24Q1R.BackColor = lblNotAssign.BackColor
        lbl24Q2R.BackColor = lblNotAssign.BackColor
        lbl24Q3R.BackColor = lblNotAssign.BackColor
        lbl24Q4R.BackColor = lblNotAssign.BackColor

        lbl26Q1.BackColor = lblNotAssign.BackColor
        lbl26Q2.BackColor = lblNotAssign.BackColor
        lbl26Q3.BackColor = lblNotAssign.BackColor
        lbl26Q4.BackColor = lblNotAssign.BackColor

        lbl26Q1R.BackColor = lblNotAssign.BackColor
        lbl26Q2R.BackColor = lblNotAssign.BackColor
        lbl26Q3R.BackColor = lblNotAssign.BackColor
        lbl26Q4R.BackColor = lblNotAssign.BackColor

        lbl27Q1.BackColor = lblNotAssign.BackColor
        lbl27Q2.BackColor = lblNotAssign.BackColor
        lbl27Q3.BackColor = lblNotAssign.BackColor
        lbl27Q4.BackColor = lblNotAssign.BackColor

        lbl27Q1R.BackColor = lblNotAssign.BackColor
        lbl27Q2R.BackColor = lblNotAssign.BackColor
        lbl27Q3R.BackColor = lblNotAssign.BackColor
        lbl27Q4R.BackColor = lblNotAssign.BackColor

        lbl27EQ1.BackColor = lblNotAssign.BackColor
        lbl27EQ2.BackColor = lblNotAssign.BackColor
        lbl27EQ3.BackColor = lblNotAssign.BackColor
        lbl27EQ4.BackColor = lblNotAssign.BackColor

        lbl27EQ1R.BackColor = lblNotAssign.BackColor
        lbl27EQ2R.BackColor = lblNotAssign.BackColor
        lbl27EQ3R.BackColor = lblNotAssign.BackColor
        lbl27EQ4R.BackColor = lblNotAssign.BackColor

        ' Form 24G is tracked per month rather than per quarter, so there are twelve labels laid
        ' out in April-to-March order.
        lbl24GApr.BackColor = lblNotAssign.BackColor
        lbl24GMay.BackColor = lblNotAssign.BackColor
        lbl24GJun.BackColor = lblNotAssign.BackColor
        lbl24GJul.BackColor = lblNotAssign.BackColor
        lbl24GAug.BackColor = lblNotAssign.BackColor
        lbl24GSep.BackColor = lblNotAssign.BackColor
        lbl24GOct.BackColor = lblNotAssign.BackColor
        lbl24GNov.BackColor = lblNotAssign.BackColor
        lbl24GDec.BackColor = lblNotAssign.BackColor
        lbl24GJan.BackColor = lblNotAssign.BackColor
        lbl24GFeb.BackColor = lblNotAssign.BackColor
        lbl24GMar.BackColor = lblNotAssign.BackColor

        ' These are the revised-return counterparts of the twelve monthly labels, reset for the
        ' same reason as the quarterly "R" labels.
        lbl24GRApr.BackColor = lblNotAssign.BackColor
        lbl24GRMay.BackColor = lblNotAssign.BackColor
        lbl24GRJun.BackColor = lblNotAssign.BackColor
        lbl24GRJul.BackColor = lblNotAssign.BackColor
        lbl24GRAug.BackColor = lblNotAssign.BackColor
        lbl24GRSep.BackColor = lblNotAssign.BackColor
        lbl24GROct.BackColor = lblNotAssign.BackColor
        lbl24GRNov.BackColor = lblNotAssign.BackColor
        lbl24GRDec.BackColor = lblNotAssign.BackColor
        lbl24GRJan.BackColor = lblNotAssign.BackColor
        lbl24GRFeb.BackColor = lblNotAssign.BackColor
        lbl24GRMar.BackColor = lblNotAssign.BackColor


        ' The assessee number is a numeric value joined into the text without quotes. The year
        ' text has each single quote doubled so that it stays inside its SQL string literal.
        ' Sorting by ID matters when several rows hit the same label, because the row with the
        ' highest ID is painted last. For example, with a Q1 "Original Return Filed" row at ID 5
        ' and a Q1 "NA" row at ID 9, lbl24Q1 ends with the lblNA colour.
        Dim sSQL As String = "Select TDSForm,ReturnStatus,Quarter From TDS_ReturnDetails Where AssesseeNo =" & GalreRen_TDS.lnAssesseeNo.ToString & " And FY='" & cboFY.Text.Replace("'", "''") & "' order by  ID"
        ' Each row of the returned table names a form, a period in its Quarter column and a status
        ' text. An empty table leaves the grid fully in the not-assigned colour after the reset
        ' above.
        Dim dt As DataTable = Connect.GetTable(sSQL)

        Dim TDSForm As String
        Dim ReturnStatus As String
        Dim Quarter As String
        ' The counter is Int16, so the converted upper bound must fit that type. A table of more
        ' than 32768 rows raises an overflow, which lands in the error handler before any row is
        ' painted.
        For i As Int16 = 0 To dt.Rows.Count - 1
            ' ToString on a DBNull field gives an empty string. A row with a null form, quarter or
            ' status therefore matches no case below and is skipped without error.
            TDSForm = dt.Rows(i)("TDSForm").ToString
            ReturnStatus = dt.Rows(i)("ReturnStatus").ToString
            Quarter = dt.Rows(i)("Quarter").ToString
            ' Only the five exact form names below are handled. A row with any other TDSForm text
            ' changes nothing, and so does a quarter text not listed under its form.
            Select Case TDSForm
                Case "Form 24Q"
                    Select Case Quarter
                        Case "Q1"
                            ' "Original Return Filed" and "Regular" are treated alike and paint
                            ' the main quarter label with the filed colour. Any status other than
                            ' these, the two revision texts or "NA" leaves the labels unchanged.
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl24Q1.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                ' A revision paints the separate "R" label and never the main one.
                                ' A quarter with rows "Regular" then "Correction" therefore shows
                                ' the filed colour on lbl24Q1 and the revised colour on lbl24Q1R.
                                lbl24Q1R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                ' NA shares the main label with an original filing, so whichever
                                ' of the two rows has the higher ID decides that label's final
                                ' colour.
                                lbl24Q1.BackColor = lblNA.BackColor
                            End If

                        Case "Q2"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl24Q2.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl24Q2R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl24Q3.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl24Q3R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl24Q4.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl24Q4R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Form 26Q uses the same status mapping as Form 24Q, applied to the lbl26 labels.
                Case "Form 26Q"
                    Select Case Quarter
                        Case "Q1"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl26Q1.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl26Q1R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl26Q1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl26Q2.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl26Q2R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl26Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl26Q3.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl26Q3R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl26Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl26Q4.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl26Q4R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl26Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Form 27Q repeats the same mapping on the lbl27 labels. A maintainer changing the
                ' rules for one quarterly form has to repeat the change in each of the four
                ' blocks.
                Case "Form 27Q"
                    Select Case Quarter
                        Case "Q1"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27Q1.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27Q1R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27Q1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27Q2.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27Q2R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27Q3.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27Q3R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27Q4.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27Q4R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Form 27EQ uses the same mapping again, with the lbl27EQ and lbl27EQ…R labels.
                Case "Form 27EQ"
                    Select Case Quarter
                        Case "Q1"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27EQ1.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27EQ1R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27EQ1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27EQ2.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27EQ2R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27EQ2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27EQ3.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27EQ3R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27EQ3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If ReturnStatus = "Original Return Filed" Or ReturnStatus = "Regular" Then
                                lbl27EQ4.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Or ReturnStatus = "Correction" Then
                                lbl27EQ4R.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl27EQ4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' For Form 24G the Quarter column holds a three-letter month name instead of Q1 to
                ' Q4. Only "Original Return Filed", "Revised Return Filed" and "NA" are recognised
                ' here. A 24G row marked "Regular" or "Correction" therefore leaves the grid
                ' unchanged, unlike the quarterly forms.
                Case "Form 24G"
                    Select Case Quarter
                        ' For example, an Apr row with "Revised Return Filed" paints lbl24GRApr
                        ' with the revised colour and leaves lbl24GApr at the not-assigned colour
                        ' unless another Apr row sets it.
                        Case "Apr"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GApr.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRApr.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GApr.BackColor = lblNA.BackColor
                            End If
                        Case "May"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GMay.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRMay.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GMay.BackColor = lblNA.BackColor
                            End If
                        Case "Jun"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GJun.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRJun.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GJun.BackColor = lblNA.BackColor
                            End If
                        Case "Jul"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GJul.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRJul.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GJul.BackColor = lblNA.BackColor
                            End If
                        Case "Aug"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GAug.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRAug.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GAug.BackColor = lblNA.BackColor
                            End If
                        Case "Sep"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GSep.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRSep.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GSep.BackColor = lblNA.BackColor
                            End If
                        Case "Oct"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GOct.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GROct.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GOct.BackColor = lblNA.BackColor
                            End If
                        Case "Nov"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GNov.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRNov.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GNov.BackColor = lblNA.BackColor
                            End If
                        Case "Dec"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GDec.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRDec.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GDec.BackColor = lblNA.BackColor
                            End If
                        Case "Jan"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GJan.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRJan.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GJan.BackColor = lblNA.BackColor
                            End If
                        Case "Feb"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GFeb.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRFeb.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GFeb.BackColor = lblNA.BackColor
                            End If
                        ' March closes the April-to-March run of months; a month text such as
                        ' "March" or "mar" matches none of these cases.
                        Case "Mar"
                            If ReturnStatus = "Original Return Filed" Then
                                lbl24GMar.BackColor = lblRetFiled.BackColor
                            ElseIf ReturnStatus = "Revised Return Filed" Then
                                lbl24GRMar.BackColor = lblRevised.BackColor
                            ElseIf ReturnStatus = "NA" Then
                                lbl24GMar.BackColor = lblNA.BackColor
                            End If
                    End Select
            End Select
        Next


' This label is where both a normal finish and the error handler end up. The Exit Sub keeps a
' normal run from falling through into the handler code below.
ExitLoadReturnFileDetails:
        Exit Sub
ErrFinaliseFilingRectify:
        ' The name text passed to LogError identifies this form and method as the source of the
        ' logged error.
        Dim sFuncName As String = "frmAssesseeIndex - LoadReturnFileDetails  :"
        ClsError.LogError(sFuncName)
        ' Reporting follows logging, so it runs after the error has been recorded.
        ClsError.ReportErrors()
        ' Resume clears the pending error and returns to the exit label, so the caller sees a
        ' normal return rather than an exception. The labels keep whatever colours were set before
        ' the failing step.
        Resume ExitLoadReturnFileDetails

    End Sub

End Class
