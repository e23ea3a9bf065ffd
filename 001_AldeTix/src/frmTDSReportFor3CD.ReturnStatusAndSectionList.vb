' Mirrors the quarterly status flags shown on frmAssesseeIndex into the sprStatus grid, and fills
' the lists of section codes this form uses for each form type. LoadStatus reads thirty-two labels
' on the other form and turns each one into a 1 or 0 in a fixed cell of the first sheet.
' frmAssesseeIndex must therefore already hold its label text when LoadStatus runs.
' BuildFormSectionList rebuilds lst24QSec, lst26QSec, lst27QSec and lst27EQSec from scratch and
' keeps each code in the order it is added. The two methods share no state with each other, so
' they can be called in either order.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports Microsoft.Web.WebView2.Core
Imports System.ServiceModel

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a block of 8 rows by 4 columns, rows 0 to 7 and columns 2 to 5, on sheet 0. Each form
    ''' takes two rows: the even row comes from the plain label and the odd row from the label
    ''' ending in R. Q1 to Q4 map to columns 2 to 5, so lbl26Q3R lands in row 3, column 4.
    ''' </summary>
    Private Sub LoadStatus()
        ' Any exception jumps to ErrHand, which shows a message and leaves. Cells written before
        ' the failure keep their new value, and later cells keep whatever they held before.
        On Error GoTo ErrHand
        ' A cell gets 1 only when the label text is exactly ü. Any other text, including an empty
        ' string, gives 0, so every cell this method reaches ends up holding either 1 or 0.
        If frmAssesseeIndex.lbl24Q1.Text = "ü" Then
            sprStatus.Sheets(0).Cells(0, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(0, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q2.Text = "ü" Then
            sprStatus.Sheets(0).Cells(0, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(0, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q3.Text = "ü" Then
            sprStatus.Sheets(0).Cells(0, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(0, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q4.Text = "ü" Then
            sprStatus.Sheets(0).Cells(0, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(0, 5).Value = 0
        End If
        ' These labels carry the R suffix and fill row 1, the row just below their plain
        ' counterparts.
        If frmAssesseeIndex.lbl24Q1R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(1, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(1, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q2R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(1, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(1, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q3R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(1, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(1, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl24Q4R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(1, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(1, 5).Value = 0
        End If

        ' Rows 2 and 3 repeat the same pattern for the 26 labels: plain labels fill row 2 and R
        ' labels fill row 3.
        If frmAssesseeIndex.lbl26Q1.Text = "ü" Then
            sprStatus.Sheets(0).Cells(2, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(2, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q2.Text = "ü" Then
            sprStatus.Sheets(0).Cells(2, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(2, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q3.Text = "ü" Then
            sprStatus.Sheets(0).Cells(2, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(2, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q4.Text = "ü" Then
            sprStatus.Sheets(0).Cells(2, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(2, 5).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q1R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(3, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(3, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q2R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(3, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(3, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q3R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(3, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(3, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl26Q4R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(3, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(3, 5).Value = 0
        End If

        ' Rows 4 and 5 come from the 27 labels. These labels are separate from the 27E set that
        ' follows, so a flag on one never changes the other.
        If frmAssesseeIndex.lbl27Q1.Text = "ü" Then
            sprStatus.Sheets(0).Cells(4, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(4, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q2.Text = "ü" Then
            sprStatus.Sheets(0).Cells(4, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(4, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q3.Text = "ü" Then
            sprStatus.Sheets(0).Cells(4, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(4, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q4.Text = "ü" Then
            sprStatus.Sheets(0).Cells(4, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(4, 5).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q1R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(5, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(5, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q2R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(5, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(5, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q3R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(5, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(5, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl27Q4R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(5, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(5, 5).Value = 0
        End If

        ' Rows 6 and 7 come from the 27E labels and complete the block. Each of the 32 cells has
        ' its own If, so adding a row means adding eight more checks and keeping the row and
        ' column numbers in step.
        If frmAssesseeIndex.lbl27EQ1.Text = "ü" Then
            sprStatus.Sheets(0).Cells(6, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(6, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ2.Text = "ü" Then
            sprStatus.Sheets(0).Cells(6, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(6, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ3.Text = "ü" Then
            sprStatus.Sheets(0).Cells(6, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(6, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ4.Text = "ü" Then
            sprStatus.Sheets(0).Cells(6, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(6, 5).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ1R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(7, 2).Value = 1
        Else
            sprStatus.Sheets(0).Cells(7, 2).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ2R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(7, 3).Value = 1
        Else
            sprStatus.Sheets(0).Cells(7, 3).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ3R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(7, 4).Value = 1
        Else
            sprStatus.Sheets(0).Cells(7, 4).Value = 0
        End If
        If frmAssesseeIndex.lbl27EQ4R.Text = "ü" Then
            sprStatus.Sheets(0).Cells(7, 5).Value = 1
        Else
            sprStatus.Sheets(0).Cells(7, 5).Value = 0
        End If
ExitHand:
        Exit Sub
ErrHand:
        ' The message names the form and the method so that the user can tell where the failure
        ' happened. vbInformation only chooses the icon shown in the box.
        MsgBox("Error at frmTDSReportFor3CD : LoadStatus " & vbCrLf & Err.Description, vbInformation)
        ' Resume clears the pending error before leaving through ExitHand, so the error does not
        ' carry over to the caller.
        Resume ExitHand
    End Sub

    ''' <summary>
    ''' Each list is replaced by a new List, so calling this again does not append to the old
    ''' contents. Any code still holding a reference to a previous list keeps that old list.
    ''' </summary>
    Private Sub BuildFormSectionList()
        lst24QSec = New List(Of String)
        lst24QSec.Add("92A")
        lst24QSec.Add("92B")
        lst24QSec.Add("92C")

        ' Entries are plain strings kept in insertion order. Nothing here trims, sorts or removes
        ' repeats, so a code added twice appears twice in the list.
        lst26QSec = New List(Of String)
        lst26QSec.Add("192A")
        lst26QSec.Add("193")
        lst26QSec.Add("194")
        lst26QSec.Add("194A")
        lst26QSec.Add("194B")
        lst26QSec.Add("194BB")
        lst26QSec.Add("194C")
        lst26QSec.Add("194D")
        lst26QSec.Add("194EE")
        lst26QSec.Add("194F")
        lst26QSec.Add("194G")
        lst26QSec.Add("194H")
        lst26QSec.Add("194I")
        lst26QSec.Add("194IC")
        lst26QSec.Add("194J")
        ' 13/07/2017
        lst26QSec.Add("194LA")
        ' 27/09/2017
        lst26QSec.Add("194LBA")
        ' 19/10/2018
        lst26QSec.Add("194DA")
        lst26QSec.Add("194LBB")
        ' 29/01/2019
        lst26QSec.Add("192A")
        lst26QSec.Add("194IA")
        lst26QSec.Add("194LBC")
        lst26QSec.Add("194J(a)")
        lst26QSec.Add("194J(b)")
        '28/04/2021
        lst26QSec.Add("194N")
        ' 25/02/2022
        lst26QSec.Add("194NF")
        ' 14/09/2023
        lst26QSec.Add("194K")
        ' 04/04/2024
        lst26QSec.Add("194O")
        ' 05/09/2025
        lst26QSec.Add("194P")
        lst26QSec.Add("194Q")
        lst26QSec.Add("194R")
        lst26QSec.Add("194S")
        lst26QSec.Add("194NC")
        lst26QSec.Add("194NF-T")
        lst26QSec.Add("194RP")
        lst26QSec.Add("194SP")

        ' These codes are appended after the others, so their position in the list follows the
        ' order of the Add calls rather than any numeric order.
        lst26QSec.Add("194BA")
        lst26QSec.Add("194BAP")

        '25/06/2022 For Other Asset Transactions
        lst26QSec.Add("194BP")


        ' The 27 list shares several codes with the 26 list, such as 194LBA, 194N and 194BP.
        ' Because each list is built separately, a code can be added to or removed from one list
        ' without changing the other.
        lst27QSec = New List(Of String)
        lst27QSec.Add("194E")
        lst27QSec.Add("194LB")
        lst27QSec.Add("194LC")
        lst27QSec.Add("195")
        lst27QSec.Add("196A")
        lst27QSec.Add("196B")
        lst27QSec.Add("196C")
        lst27QSec.Add("196D")
        lst27QSec.Add("194LD")
        lst27QSec.Add("194LBA")
        lst27QSec.Add("194LBB")
        lst27QSec.Add("192A")
        lst27QSec.Add("194LBC")
        lst27QSec.Add("196D(1A)")
        ' 28/04/2021
        lst27QSec.Add("194N")
        ' 25/02/2022
        lst27QSec.Add("194NF")
        lst27QSec.Add("194NC")

        lst27QSec.Add("194NFT")
        lst27QSec.Add("194B")
        '25/06/2022 For Other Asset Transactions
        lst27QSec.Add("194BP")

        '23/05/2024 with Mandate from 01/07/2024
        lst27QSec.Add("194BA")
        lst27QSec.Add("194BAP")
        lst27QSec.Add("194BB")

        ' Sub-clause codes such as 194LBA(a) are separate strings from the bare 194LBA added
        ' earlier. An exact string comparison against either one will not match the other.
        lst27QSec.Add("194LBA(a)")
        lst27QSec.Add("194LBA(b)")
        '********For Notified Date 18-12-2023
        lst27QSec.Add("194LBA(c)")
        ' Text with spaces and brackets is stored whole as a single entry, exactly as written,
        ' spaces included.
        lst27QSec.Add("194LC (2)(i) and (ia)")
        lst27QSec.Add("194LC (2)(ib)")
        lst27QSec.Add("194LC (2)(ic)")
        '********For Notified Date 18-12-2023

        lst27EQSec = New List(Of String)
        ' The 27E list holds single letters rather than numbered codes. It is built the same way
        ' as the other lists, one Add per entry in the order shown.
        lst27EQSec.Add("A")
        lst27EQSec.Add("B")
        lst27EQSec.Add("C")
        lst27EQSec.Add("D")
        lst27EQSec.Add("E")
        lst27EQSec.Add("F")
        lst27EQSec.Add("G")
        lst27EQSec.Add("H")
        lst27EQSec.Add("I")
        lst27EQSec.Add("J")
        lst27EQSec.Add("K")
        lst27EQSec.Add("L")
        lst27EQSec.Add("M")
        lst27EQSec.Add("N")
        lst27EQSec.Add("O")
        lst27EQSec.Add("P")
        lst27EQSec.Add("Q")
        lst27EQSec.Add("R")
        lst27EQSec.Add("T")
    End Sub
End Class
