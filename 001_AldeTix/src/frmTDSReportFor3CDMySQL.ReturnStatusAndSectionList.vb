' Fills this form's status grid and its per-form section-code lists. LoadStatus reads the quarter
' indicator labels on frmAssesseeIndex and mirrors each one as a Boolean in a fixed cell of
' sprStatus_Sheet1. Because it only reads those labels, it reflects whatever they show at the
' moment it is called, so they must be set first. BuildFormSectionList rebuilds four string lists,
' lst24QSec, lst26QSec, lst27QSec and lst27EQSec, holding section codes grouped by return form.
' The two methods do not touch each other's targets, so they can run in either order.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports Newtonsoft.Json
Imports System.ServiceModel.Channels

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an 8-row by 4-column block. Rows 0 to 7 take, in pairs, the 24Q, 26Q, 27Q and 27EQ
    ''' labels: the first row of each pair takes the plain label and the second takes the label
    ''' ending in R. Columns 2 to 5 take Q1 to Q4, and columns 0 and 1 are never written here. For
    ''' example, if lbl26Q3 shows "ü", row 2, column 4 becomes True.
    ''' </summary>
    Private Sub LoadStatus()
        ' Any runtime error jumps to the handler, which shows a message and exits. Cells already
        ' written keep their new values, and the cells after the failing step keep their old ones.
        On Error GoTo Err_Renamed
        ' A cell becomes True only when the label text is exactly "ü". Any other text, including
        ' an empty string, writes False, so every visited cell is overwritten on each call rather
        ' than left stale.
        If frmAssesseeIndex.lbl24Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 2).Value = False
        End If
        If frmAssesseeIndex.lbl24Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 3).Value = False
        End If
        If frmAssesseeIndex.lbl24Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 4).Value = False
        End If
        If frmAssesseeIndex.lbl24Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 5).Value = False
        End If
        ' Row 1 uses row 0's column layout for the 24Q labels ending in R.
        If frmAssesseeIndex.lbl24Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 2).Value = False
        End If
        If frmAssesseeIndex.lbl24Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 3).Value = False
        End If
        If frmAssesseeIndex.lbl24Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 4).Value = False
        End If
        If frmAssesseeIndex.lbl24Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 5).Value = False
        End If
        ' Rows 2 and 3 hold the 26Q labels and their R counterparts, with the same
        ' quarter-to-column mapping.
        If frmAssesseeIndex.lbl26Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 2).Value = False
        End If
        If frmAssesseeIndex.lbl26Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 3).Value = False
        End If
        If frmAssesseeIndex.lbl26Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 4).Value = False
        End If
        If frmAssesseeIndex.lbl26Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 5).Value = False
        End If
        If frmAssesseeIndex.lbl26Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 2).Value = False
        End If
        If frmAssesseeIndex.lbl26Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 3).Value = False
        End If
        If frmAssesseeIndex.lbl26Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 4).Value = False
        End If
        If frmAssesseeIndex.lbl26Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 5).Value = False
        End If
        ' Rows 4 and 5 hold the 27Q labels and their R counterparts.
        If frmAssesseeIndex.lbl27Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 5).Value = False
        End If
        If frmAssesseeIndex.lbl27Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 5).Value = False
        End If
        ' Rows 6 and 7 hold the 27EQ labels and their R counterparts, the last pair in the block.
        If frmAssesseeIndex.lbl27EQ1.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ2.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ3.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ4.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 5).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 5).Value = False
        End If
' On normal completion, execution reaches this label and exits, so the handler below runs only
' after an error.
Resume_Renamed: Exit Sub
' The message carries the routine name and the error description. Resume then clears the error
' state and returns to the exit label, so the Sub ends without raising.
Err_Renamed: MsgBox("Error at frmTDSReportFor3CD : LoadStatus " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Resume_Renamed
    End Sub

    ''' <summary>
    ''' Each call replaces all four lists with new instances, so repeated calls do not accumulate
    ''' entries. Insertion order is kept, so any code that iterates or indexes these lists sees the
    ''' codes in the order written below. The lists are neither sorted nor de-duplicated here.
    ''' </summary>
    Private Sub BuildFormSectionList()
        ' The 24Q list gets exactly three codes.
        lst24QSec = New List(Of String)
        lst24QSec.Add("92A")
        lst24QSec.Add("92B")
        lst24QSec.Add("92C")
        ' In the 26Q list, several codes, such as 192A, 194N, 194NF, 194LBA and 194BA, also appear
        ' in the 27Q list. A code's presence in one list therefore does not exclude it from
        ' another.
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
        lst26QSec.Add("194LA")
        lst26QSec.Add("194LBA")
        lst26QSec.Add("194DA")
        lst26QSec.Add("194LBB")
        lst26QSec.Add("192A")
        lst26QSec.Add("194IA")
        lst26QSec.Add("194LBC")
        lst26QSec.Add("194J(a)")
        lst26QSec.Add("194J(b)")
        lst26QSec.Add("194N")
        lst26QSec.Add("194NF")
        lst26QSec.Add("194K")
        lst26QSec.Add("194O")
        lst26QSec.Add("194P")
        lst26QSec.Add("194Q")
        lst26QSec.Add("194R")
        lst26QSec.Add("194S")
        lst26QSec.Add("194NC")
        lst26QSec.Add("194NF-T")
        lst26QSec.Add("194RP") '99.99
        lst26QSec.Add("194SP") '99.99
        lst26QSec.Add("194BA") '26-June-2024
        lst26QSec.Add("194BAP") '26-June-2024
        lst26QSec.Add("194BP") '31-May-25
        ' In the 27Q list, some entries carry clause suffixes and embedded spaces, such as "194LC
        ' (2)(ib)". They are stored as literal text, so any match against them must use the same
        ' spacing and brackets.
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
        lst27QSec.Add("196D(1A)") ' 07-Aug-2024
        lst27QSec.Add("194N")
        lst27QSec.Add("194NF")
        lst27QSec.Add("194NC") '99.99
        lst27QSec.Add("194NFT") '99.99
        lst27QSec.Add("194B") ' 31-May-2025
        lst27QSec.Add("194BP") ' 31-May-2025
        lst27QSec.Add("194BA") ' 31-May-2025
        lst27QSec.Add("194BAP") ' 31-May-2025
        lst27QSec.Add("194BB") ' 31-May-2025
        lst27QSec.Add("194LBA(a)") ' 31-May-2025
        lst27QSec.Add("194LBA(b)") ' 31-May-2025
        lst27QSec.Add("194LBA(c)") ' 31-May-2025
        lst27QSec.Add("194LC (2)(i) and (ia)") ' 31-May-2025
        lst27QSec.Add("194LC (2)(ib)") ' 31-May-2025
        lst27QSec.Add("194LC (2)(ic)") ' 31-May-2025

        ' The 27EQ list holds single-letter codes rather than section numbers: A through R plus T,
        ' 19 entries in total.
        lst27EQSec = New List(Of String)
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
