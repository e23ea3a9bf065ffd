' Automates a web portal to fetch a challan file, sums the transaction and challan grids, and
' resets the entry sheet for a new transaction. The two download routines do the same work: one
' drives the embedded browser on frmWeb, the other drives an external Internet Explorer window
' through SHDocVw. Each waits for a page, submits a form, fills in the TAN, and then fills a date
' range worked out from the challan grid's deposit dates. The grid event handlers keep the totals,
' row colours and challan totals current as cells are edited, clicked or filtered. The handlers
' share blnShowTransaction and the total text boxes with the rest of the form.
Imports Microsoft.Win32
Imports System.IO
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Public WebBrowser1 As Object

    Private Sub DownLoadCINFile()
        ' Any failing step is skipped and the next one runs. So if an element is missing, the
        ' fields that follow may stay empty and no message is shown.
        On Error Resume Next

        ' The form is shown before navigating so the user can watch and finish the portal steps.
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.Text = "Download Challan File"
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        ' Navigate returns before the page loads, so these loops pump messages until the browser
        ' is idle and its document is complete; the DOM calls below need a loaded document.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Submitting form4 on the first page leads to the page that holds the TanSearch form; the
        ' same wait pair then lets that page finish loading.
        frmWeb.WebBrowser1.Document.Forms("form4").DomElement("submit").click()
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        MsgBox("Save the challan file in the same folder where you will save the text file of the e-TDS Return", MsgBoxStyle.Information)
        ' 1. Enter Assessee No (waiting for the TAN_NO field only while the page is still loading)
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso frmWeb.WebBrowser1.Document.GetElementById("TAN_NO").Name.ToString = ""
            Application.DoEvents()
        End While
        ' The TAN comes from the assessee index form, not from this form.
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_NO").value = frmAssesseeIndex.txtTAN.Text

        ' 2. Enter From Date

        Dim dtmTDSFrom As Date
        ' Builds 1 April of the financial year's first year from the label's first four
        ' characters, e.g. "2023-24" gives "01/04/2023". The string becomes a Date through the
        ' current culture's date parsing.
        dtmTDSFrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        ' 3. Enter To Date
        Dim dtmTDSTo As Date
        dtmTDSTo = Date.Today

        Dim dtmTDSDepotDate As Date

        Dim i, j As Integer
        i = 1
        ' Widens the range to cover every dated challan. The first dated row resets the from date
        ' to one year before the to date. Each later date can push the to date later or the from
        ' date earlier. Example, today 15/06/2024 with deposits 10/05/2023 and 20/07/2024: from
        ' becomes 15/06/2023 and then 10/05/2023, and to becomes 20/07/2024.
        For j = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For a revised return, only rows with text in column 2 are counted. Otherwise every
            ' row with a valid date in column 14 counts.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(j, 2).Text <> "" Then

                    If IsDate(sprChallan_Sheet1.Cells(j, 14).Text) = True Then
                        dtmTDSDepotDate = CDate(sprChallan_Sheet1.Cells(j, 14).Text)
                        If i = 1 Then
                            dtmTDSFrom = dtmTDSTo.AddYears(-1)
                        End If
                        If dtmTDSDepotDate > dtmTDSTo Then
                            dtmTDSTo = dtmTDSDepotDate
                        End If

                        If dtmTDSFrom > dtmTDSDepotDate Then
                            dtmTDSFrom = dtmTDSDepotDate
                        End If
                        ' i is one more than the number of dated challans, so i = 1 after the loop
                        ' means none were found.
                        i = i + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(j, 14).Text) = True Then
                    dtmTDSDepotDate = CDate(sprChallan_Sheet1.Cells(j, 14).Text)
                    If i = 1 Then
                        dtmTDSFrom = dtmTDSTo.AddYears(-1)
                    End If
                    If dtmTDSDepotDate > dtmTDSTo Then
                        dtmTDSTo = dtmTDSDepotDate
                    End If

                    If dtmTDSFrom > dtmTDSDepotDate Then
                        dtmTDSFrom = dtmTDSDepotDate
                    End If
                    i = i + 1
                End If
            End If

        Next j

        Dim strFromDate, strTodate As String
        ' The portal's from date is the one the loop above left in dtmTDSFrom. With no dated
        ' challan it is one year before the to date: 15/06 gives 15/06 one year earlier.
        strFromDate = If(i = 1, dtmTDSTo.AddYears(-1), dtmTDSFrom).ToString("dd/MM/yyyy")
        strTodate = dtmTDSTo.ToString("dd/MM/yyyy")
        ' The portal takes day, month and year in separate fields. These are cut by position from
        ' the dd/MM/yyyy string, e.g. "05/11/2023" gives "05", "11" and "2023".
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_DD").value = Microsoft.VisualBasic.Left(strFromDate, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_MM").value = Mid(strFromDate, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_YY").value = Microsoft.VisualBasic.Right(strFromDate, 4)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_DD").value = Microsoft.VisualBasic.Left(strTodate, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_MM").value = Mid(strTodate, 4, 2)
        frmWeb.WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_YY").value = Microsoft.VisualBasic.Right(strTodate, 4)

        ' Raises a click on the to-year field after all six date parts have been set.
        frmWeb.WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")
    End Sub

    ''' <summary>
    ''' Runs the same portal steps as DownLoadCINFile but in a separate browser window. Here any
    ''' error stops the routine and is reported in a message box.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        On Error GoTo ErrHand1

        Dim Explorer As New SHDocVw.InternetExplorer
        Dim vURL As String
        Dim vFlag As Long
        Dim vTargetFrame As String
        Dim vReferer As String

        Dim j As Integer

        ' Places the window at the screen's top-left corner at this form's size, with the address
        ' bar hidden.
        Explorer.Left = 0
        Explorer.Top = 0
        vURL = "https://tin.tin.nsdl.com/oltas/index.html"
        Explorer.Visible = True
        Explorer.AddressBar = False
        Explorer.Width = Me.Width
        Explorer.Height = Me.Height

        Explorer.Visible = True
        vFlag = 0
        vTargetFrame = ""
        vReferer = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        ' Passes flags 0, no target frame and empty post data. The form-encoded Content-Type line
        ' held in vReferer goes in the headers argument.
        Explorer.Navigate(vURL, vFlag, vTargetFrame, "", vReferer)

        While Explorer.Busy
            Application.DoEvents()
        End While
        While Explorer.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            Application.DoEvents()
        End While

        ' As in the embedded version, submitting form4 reaches the TAN search page, and the loops
        ' below wait for it to load.
        Explorer.Document.Forms("form4").elements("submit").click()
        While Explorer.Busy
            Application.DoEvents()
        End While
        While Explorer.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
        End While

        ' 1. Enter Assessee No
        Explorer.Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString

        ' 2. Enter From Date

        Dim dtmTDSFrom As Date
        dtmTDSFrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        ' 3. Enter To Date
        Dim dtmTDSTo As Date
        dtmTDSTo = Date.Today

        Dim dtmTDSDepotDate As Date

        Dim ChallanID As Integer
        ChallanID = 1
        ' Same range rule as in DownLoadCINFile. ChallanID plays the part of i there, counting
        ' dated challans plus one.
        For j = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(j, 2).Text <> "" Then

                    If IsDate(sprChallan_Sheet1.Cells(j, 14).Text) = True Then
                        dtmTDSDepotDate = CDate(sprChallan_Sheet1.Cells(j, 14).Text)
                        If ChallanID = 1 Then
                            dtmTDSFrom = dtmTDSTo.AddYears(-1)
                        End If
                        If dtmTDSDepotDate > dtmTDSTo Then
                            dtmTDSTo = dtmTDSDepotDate
                        End If

                        If dtmTDSFrom > dtmTDSDepotDate Then
                            dtmTDSFrom = dtmTDSDepotDate
                        End If
                        ChallanID = ChallanID + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(j, 14).Text) = True Then
                    dtmTDSDepotDate = CDate(sprChallan_Sheet1.Cells(j, 14).Text)
                    If ChallanID = 1 Then
                        dtmTDSFrom = dtmTDSTo.AddYears(-1)
                    End If
                    If dtmTDSDepotDate > dtmTDSTo Then
                        dtmTDSTo = dtmTDSDepotDate
                    End If

                    If dtmTDSFrom > dtmTDSDepotDate Then
                        dtmTDSFrom = dtmTDSDepotDate
                    End If
                    ChallanID = ChallanID + 1
                End If
            End If

        Next j

        Dim strFromDate, strTodate As String
        strFromDate = If(ChallanID = 1, dtmTDSTo.AddYears(-1), dtmTDSFrom).ToString("dd/MM/yyyy")
        strTodate = dtmTDSTo.ToString("dd/MM/yyyy")
        Explorer.Document.getElementById("TAN_FROM_DT_DD").Value = Microsoft.VisualBasic.Left(strFromDate, 2)
        Explorer.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(strFromDate, 4, 2)
        Explorer.Document.getElementById("TAN_FROM_DT_YY").Value = Microsoft.VisualBasic.Right(strFromDate, 4)
        Explorer.Document.getElementById("TAN_TO_DT_DD").Value = Microsoft.VisualBasic.Left(strTodate, 2)
        Explorer.Document.getElementById("TAN_TO_DT_MM").Value = Mid(strTodate, 4, 2)
        Explorer.Document.getElementById("TAN_TO_DT_YY").Value = Microsoft.VisualBasic.Right(strTodate, 4)
        ' Enables the portal's download element once the TAN and dates are filled in.
        Explorer.Document.getElementById("DOWLOADFILE").disabled = False
ErrExit:
        Exit Sub
ErrHand1:
        MsgBox("frmSalaryTDSComputation- DownLoadCINFileIE() : " & vbCrLf & Err.Description)
        Resume ErrExit
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the amount-paid, TDS and challan totals, and recolours each transaction
    ''' row, so it must run again after the grids change.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        On Error GoTo ErrHand
        Dim i As Integer
        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""
        ' The totals start from "", which Val reads as 0, and build up as text. For example, rows
        ' of 1000 and 2500.5 leave "3500.5".
        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

            ' Rows with a non-zero, non-empty value in column 18 are shaded pale green; the rest
            ' are white.
            Select Case sprTransDetails_Sheet1.Cells(i, 18).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(i).BackColor = Color.PaleGreen
            End Select

            ' The match flag in column 5 colours column 4 with the legend labels' colours. Any
            ' value other than N, Y or empty leaves the cell's colour unchanged.
            Select Case sprTransDetails_Sheet1.Cells(i, 5).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = lblPartialMAtch.BackColor
                Case "Y"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = lblMatch.BackColor
                Case ""
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 9).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
        Next i

        ' No selection, an empty entry, "All" or index 1 totals column 10 over every challan row.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next i
        Else
            ' Any other selection is mapped to a single row by subtracting 2 from its index, so
            ' index 2 reads row 0 and index 5 reads row 3.
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation : CalculateTDSAndChallanTotal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

    Private Sub sprTransDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick
        ' A positive value in column 0 is passed to ShowTransaction as an id. The flag is True
        ' only during that call, and a zero or empty cell clears the entry sheet instead.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the click handler when the selection moves by keyboard or code, and also
    ''' reports errors in a message box.
    ''' </summary>
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        On Error GoTo ErrHand

        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation : sprTransDetails_SelectionChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

    Private Sub sprTransDetails_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn
        On Error GoTo ErrHand
        ' The filter's intersected rows are the rows still shown after every active column filter.
        Dim hideFilter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim filteredRows() As Integer = hideFilter.GetIntersectedFilteredInRows

        Dim i As Integer
        ' With no row list, the full recalculation runs, which also resets row colours and the
        ' challan total.
        If filteredRows Is Nothing Then
            CalculateTDSAndChallanTotal()
        Else
            ' With a row list, only amount paid and TDS are summed over the visible rows. The
            ' challan total and the colours keep their current values.
            txtAmtPaidTotal.Text = ""
            txtTDSTotal.Text = ""
            For i = 0 To filteredRows.Length - 1
                txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(filteredRows(i), 9).Value)
                txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(filteredRows(i), 14).Value)
            Next i
        End If
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation : sprTransDetails_AutoFilteredColumn " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

    Private Sub sprChallan_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        On Error GoTo ErrHand

        ' Events for a whole row or column report -1 and carry no single cell to sum.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Totals are kept only while the assessee label holds a number.
        If Not IsNumeric(lblAssesseeNo.Text) Then Exit Sub

        Select Case e.Column
            Case 4, 5, 6, 7, 8, 9
                ' Column 10 holds the sum of columns 4 to 9, e.g. 1000, 20, 0, 0, 5, 0 gives 1025.
                ' Writing column 10 may raise this event again, but column 10 is outside the case
                ' list, so it stops there.
                sprChallan_Sheet1.Cells(e.Row, 10).Value = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
        End Select
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation : sprChallan_Sheet1_CellChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

    Private Sub sprChallan_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        ' The Advance event fires when focus moves off the edge of the sheet. Moving forward
        ' appends a row so entry can go on, while moving backward adds nothing.
        If e.AdvanceNext = True Then
            sprChallan_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Resets the entry sheet to a blank transaction while keeping dates the user has already
    ''' entered.
    ''' </summary>
    Private Sub ClearTransaction()
        On Error GoTo ErrHand
        ' Only an empty date is replaced with today, so a date typed for earlier entries carries
        ' over.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""

        sprEntry_Sheet1.Cells(0, 3).Text = "No"

        sprEntry_Sheet1.Cells(1, 3).Text = ""
        ' Amount cells are set to "0" rather than blank, and row 0 of column 3 defaults to "No".
        sprEntry_Sheet1.Cells(2, 3).Text = "0"

        sprEntry_Sheet1.Cells(3, 3).Text = "0"
        sprEntry_Sheet1.Cells(4, 3).Text = "0"

        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""
        ' A specific branch chosen in the filter combo is pre-filled in the entry; "All" leaves
        ' the cell blank.
        If cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(4, 5).Text = ""
        Else
            sprEntry_Sheet1.Cells(4, 5).Text = cboBranch.Text
        End If
        sprEntry_Sheet1.Cells(5, 5).Text = ""

        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmSalaryTDSComputation : ClearTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

End Class
