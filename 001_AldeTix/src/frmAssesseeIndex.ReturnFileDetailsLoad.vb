' Paints a grid of coloured status labels on frmAssesseeIndex for the assessee in lnAssesseeNo and
' the year in the cboFY text. LoadReturnFileDetails first resets every grid label to the
' not-assigned colour. It then reads TDSForm, ReturnStatus and Quarter rows from TDS_ReturnDetails
' and recolours one label for each row it recognises. No colour is hard-coded: each is copied from
' the BackColor of lblNotAssign, lblRetFiled, lblRevised or lblNA, so those four labels set the
' palette. Four form codes map to quarter labels and code 137 maps to twelve monthly labels, and
' each slot has a separate label for revised filings.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Security.Cryptography
Imports System.Convert
Imports System.Data.OleDb
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

#Region "Return Filed Details"
    ''' <summary>
    ''' Rebuilds the whole grid on each call, so a repeated call leaves no colour from an earlier
    ''' assessee or year. It reads the lnAssesseeNo field and cboFY.Text, returns nothing, and only
    ''' ever changes label BackColor.
    ''' </summary>
    Private Sub LoadReturnFileDetails()

        ' Every grid label is reset before any row is read. Without this, a slot with no row for
        ' the current assessee and year would keep the colour painted on an earlier call. Slots
        ' come in pairs: the plain label takes an original, regular or NA status, and the label
        ' ending in R takes a revised or correction status.
        lbl24Q1.BackColor = lblNotAssign.BackColor
        lbl24Q2.BackColor = lblNotAssign.BackColor
        lbl24Q3.BackColor = lblNotAssign.BackColor
        lbl24Q4.BackColor = lblNotAssign.BackColor
        lbl24Q1R.BackColor = lblNotAssign.BackColor
        lbl24Q2R.BackColor = lblNotAssign.BackColor
        lbl24Q3R.BackColor = lblNotAssign.BackColor
        lbl24Q4R.BackColor = lblNotAssign.BackColor

        ' The same reset for the lbl26 quarter labels, which form code 140 paints further down.
        lbl26Q1.BackColor = lblNotAssign.BackColor
        lbl26Q2.BackColor = lblNotAssign.BackColor
        lbl26Q3.BackColor = lblNotAssign.BackColor
        lbl26Q4.BackColor = lblNotAssign.BackColor
        lbl26Q1R.BackColor = lblNotAssign.BackColor
        lbl26Q2R.BackColor = lblNotAssign.BackColor
        lbl26Q3R.BackColor = lblNotAssign.BackColor
        lbl26Q4R.BackColor = lblNotAssign.BackColor

        ' Reset for the lbl27 quarter labels, which form code 144 paints.
        lbl27Q1.BackColor = lblNotAssign.BackColor
        lbl27Q2.BackColor = lblNotAssign.BackColor
        lbl27Q3.BackColor = lblNotAssign.BackColor
        lbl27Q4.BackColor = lblNotAssign.BackColor
        lbl27Q1R.BackColor = lblNotAssign.BackColor
        lbl27Q2R.BackColor = lblNotAssign.BackColor
        lbl27Q3R.BackColor = lblNotAssign.BackColor
        lbl27Q4R.BackColor = lblNotAssign.BackColor

        ' Reset for the lbl27E quarter labels, which form code 143 paints.
        lbl27EQ1.BackColor = lblNotAssign.BackColor
        lbl27EQ2.BackColor = lblNotAssign.BackColor
        lbl27EQ3.BackColor = lblNotAssign.BackColor
        lbl27EQ4.BackColor = lblNotAssign.BackColor
        lbl27EQ1R.BackColor = lblNotAssign.BackColor
        lbl27EQ2R.BackColor = lblNotAssign.BackColor
        lbl27EQ3R.BackColor = lblNotAssign.BackColor
        lbl27EQ4R.BackColor = lblNotAssign.BackColor

        ' Reset for the twelve monthly labels that form code 137 paints, listed from Apr to Mar
        ' like the month names that code's rows hold in the Quarter column.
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

        ' The monthly labels for revised filings under code 137 must be reset here as well,
        ' because the loop below only turns labels on and never returns one to the not-assigned
        ' colour.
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

        Dim SqlStr As String
        ' Only three columns are needed: the form code picks the set of labels, Quarter picks the
        ' slot and ReturnStatus picks the colour. lnAssesseeNo goes in without quotes, so
        ' AssesseeNo is compared as a number. The cboFY text goes inside a quoted literal with
        ' each single quote doubled, so a quote in the text does not end the literal early.
        ' Ordering by ID decides which row wins when several rows paint the same label.
        SqlStr = "Select TDSForm,ReturnStatus,Quarter From TDS_ReturnDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FY='" & cboFY.Text.Replace("'", "''") & "' order by  ID"

        Dim Dt As DataTable
        ' The loop reads columns by name through Item, so renaming a column in the select list
        ' without changing those lookups makes them throw.
        Dt = Connect.GetTable(SqlStr)

        Dim TDS As String
        Dim RetStatus As String
        Dim Quarter As String
        Dim Cnt As Short
        ' With no matching rows the loop runs from 0 To -1, so its body never executes and every
        ' label stays in the not-assigned colour. A row whose form code, Quarter or status matches
        ' no Case or branch is skipped without any error.
        For Cnt = 0 To Dt.Rows.Count - 1
            ' Each value goes through ToString, so a DBNull field becomes an empty string, matches
            ' no Case, and leaves its row unpainted instead of raising an error.
            TDS = Dt.Rows(Cnt).Item("TDSForm").ToString
            RetStatus = Dt.Rows(Cnt).Item("ReturnStatus").ToString
            Quarter = Dt.Rows(Cnt).Item("Quarter").ToString
            ' The outer Select chooses the set of labels from the TDSForm code, the inner Select
            ' chooses the quarter or month slot, and the If chain chooses the colour.
            Select Case TDS
                ' Code 138 drives the lbl24 quarter labels.
                Case "138"
                    Select Case Quarter
                        Case "Q1"
                            ' Original Return Filed and Regular are treated alike, and so are
                            ' Revised Return Filed and Correction. A revised status paints only
                            ' the R label, so a quarter with both an original and a revision shows
                            ' both colours. Original and NA share the plain label, so the later
                            ' row by ID wins. For example, if ID 5 is Regular and ID 9 is NA for
                            ' Q1, lbl24Q1 ends in the lblNA colour.
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl24Q1.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl24Q1R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                ' An NA status reuses the plain quarter label with the lblNA
                                ' colour and overwrites any filed colour an earlier row of the
                                ' same quarter set.
                                lbl24Q1.BackColor = lblNA.BackColor
                            End If
                        ' Q2 to Q4 repeat the Q1 pattern on their own labels. Any Quarter value
                        ' outside Q1 to Q4 is ignored for this form code.
                        Case "Q2"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl24Q2.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl24Q2R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl24Q3.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl24Q3R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl24Q4.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl24Q4R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Code 140 drives the lbl26 quarter labels with the same status rules as code 138.
                Case "140"
                    Select Case Quarter
                        Case "Q1"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl26Q1.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl26Q1R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl26Q1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl26Q2.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl26Q2R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl26Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl26Q3.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl26Q3R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl26Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl26Q4.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl26Q4R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl26Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Code 144 drives the lbl27 quarter labels with the same status rules.
                Case "144"
                    Select Case Quarter
                        Case "Q1"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27Q1.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27Q1R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27Q1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27Q2.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27Q2R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27Q2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27Q3.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27Q3R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27Q3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27Q4.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27Q4R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27Q4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Code 143 drives the lbl27E labels, not the lbl27 ones, so rows for codes 144 and
                ' 143 never overwrite each other's colours.
                Case "143"
                    Select Case Quarter
                        Case "Q1"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27EQ1.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27EQ1R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27EQ1.BackColor = lblNA.BackColor
                            End If
                        Case "Q2"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27EQ2.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27EQ2R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27EQ2.BackColor = lblNA.BackColor
                            End If
                        Case "Q3"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27EQ3.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27EQ3R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27EQ3.BackColor = lblNA.BackColor
                            End If
                        Case "Q4"
                            If RetStatus = "Original Return Filed" Or RetStatus = "Regular" Then
                                lbl27EQ4.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Or RetStatus = "Correction" Then
                                lbl27EQ4R.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl27EQ4.BackColor = lblNA.BackColor
                            End If
                    End Select
                ' Code 137 is the only monthly form. Its Quarter column holds a three-letter month
                ' name from Apr to Mar instead of Q1 to Q4, and it paints the lbl24G and lbl24GR
                ' labels.
                Case "137"
                    Select Case Quarter
                        Case "Apr"
                            ' Unlike the quarterly forms, this code counts only the exact text
                            ' Original Return Filed as filed and only Revised Return Filed as
                            ' revised. A Regular or Correction status here matches no branch and
                            ' leaves the label in the not-assigned colour.
                            If RetStatus = "Original Return Filed" Then
                                lbl24GApr.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRApr.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                ' As with the quarters, NA and an original filing share the plain
                                ' month label, so the row with the higher ID decides its final
                                ' colour.
                                lbl24GApr.BackColor = lblNA.BackColor
                            End If
                        Case "May"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GMay.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRMay.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GMay.BackColor = lblNA.BackColor
                            End If
                        Case "Jun"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GJun.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRJun.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GJun.BackColor = lblNA.BackColor
                            End If
                        Case "Jul"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GJul.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRJul.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GJul.BackColor = lblNA.BackColor
                            End If
                        Case "Aug"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GAug.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRAug.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GAug.BackColor = lblNA.BackColor
                            End If
                        Case "Sep"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GSep.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRSep.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GSep.BackColor = lblNA.BackColor
                            End If
                        Case "Oct"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GOct.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GROct.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GOct.BackColor = lblNA.BackColor
                            End If
                        Case "Nov"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GNov.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRNov.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GNov.BackColor = lblNA.BackColor
                            End If
                        ' Jan, Feb and Mar come after Dec, in the same order as the reset block.
                        ' The order of the Case arms does not change the result, because each
                        ' month has its own arm and its own pair of labels.
                        Case "Dec"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GDec.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRDec.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GDec.BackColor = lblNA.BackColor
                            End If
                        Case "Jan"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GJan.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRJan.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GJan.BackColor = lblNA.BackColor
                            End If
                        Case "Feb"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GFeb.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRFeb.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GFeb.BackColor = lblNA.BackColor
                            End If
                        ' Mar is the last month this Select recognises. A month spelled any other
                        ' way, such as March or APR, falls through and its row is dropped.
                        Case "Mar"
                            If RetStatus = "Original Return Filed" Then
                                lbl24GMar.BackColor = lblRetFiled.BackColor
                            ElseIf RetStatus = "Revised Return Filed" Then
                                lbl24GRMar.BackColor = lblRevised.BackColor
                            ElseIf RetStatus = "NA" Then
                                lbl24GMar.BackColor = lblNA.BackColor
                            End If
                    End Select
            End Select
        Next
    End Sub
#End Region


End Class
