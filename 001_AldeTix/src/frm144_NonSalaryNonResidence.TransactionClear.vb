' Resets the entry grid of this form for a new transaction. Most value cells are blanked, while
' the two date cells keep any existing text, and the branch cell is preset from the branch combo
' box.
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports AldeTix.clsConvertion
Imports TPITTDSTools.Tpit_Doc
Imports TPITTDSTools.TpitTdsXml
Imports TPITTDSTools.clsConvertion
Imports TPITTDSTools.Tpitrw
Imports System.io
Imports FarPoint.Win.Spread

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only columns 1, 3, 5, 7, 9 and 11 are written. In column 9, rows 2 to 7 are left unchanged,
    ''' and so is row 7 of column 11.
    ''' </summary>
    Private Sub ClearTransaction()
        ' PopulateNatureOfPaymentist(False) runs before any cell is touched.
        PopulateNatureOfPaymentist(False)

        ' A date cell is filled only when it is blank, so dates already entered survive a clear.
        ' Otherwise it gets today's date formatted with strDateFormat.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString(strDateFormat)
        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString(strDateFormat)

        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(4, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = ""
        sprEntry_Sheet1.Cells(7, 1).Text = ""

        sprEntry_Sheet1.Cells(0, 3).Text = ""
        sprEntry_Sheet1.Cells(1, 3).Text = ""
        sprEntry_Sheet1.Cells(2, 3).Text = ""
        sprEntry_Sheet1.Cells(3, 3).Text = ""
        sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""
        sprEntry_Sheet1.Cells(6, 3).Text = ""
        sprEntry_Sheet1.Cells(7, 3).Text = ""

        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""
        sprEntry_Sheet1.Cells(4, 5).Text = ""
        sprEntry_Sheet1.Cells(5, 5).Text = ""
        sprEntry_Sheet1.Cells(6, 5).Text = ""
        sprEntry_Sheet1.Cells(7, 5).Text = ""

        ' The branch cell (7,7) is preset rather than blanked. For example, cboBranch "All" gives
        ' an empty cell, and any other text is copied as it stands.
        If Me.cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(7, 7).Text = ""
        Else
            sprEntry_Sheet1.Cells(7, 7).Text = Me.cboBranch.Text
        End If

        sprEntry_Sheet1.Cells(5, 7).Text = ""
        sprEntry_Sheet1.Cells(6, 7).Text = ""

        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""


        sprEntry_Sheet1.Cells(1, 9).Text = ""
        sprEntry_Sheet1.Cells(0, 9).Text = ""

        sprEntry_Sheet1.Cells(1, 11).Text = ""
        sprEntry_Sheet1.Cells(0, 11).Text = ""

        sprEntry_Sheet1.Cells(3, 11).Text = ""
        sprEntry_Sheet1.Cells(4, 11).Text = ""
        sprEntry_Sheet1.Cells(5, 11).Text = ""
        sprEntry_Sheet1.Cells(6, 11).Text = ""

        sprEntry_Sheet1.Cells(2, 11).Text = ""
        sprEntry_Sheet1.Cells(4, 11).Text = ""
    End Sub

End Class
