' Shows and marks the errors reported for the generated e-TDS file on this form. A Form 27A PDF
' named from the TAN, quarter and financial year counts as "no errors". Otherwise the HTML error
' table at str27APath is loaded into the sprErrorFile grid by LoadErrorFromHtml, and checkFVUError
' then reads the text file beside strOutFilePath. It highlights the button, challan rows or
' transaction rows whose records match a grid error row, and flags transaction rows with "Y" in
' column 33. The grid must be loaded first, because checkFVUError does nothing while it is empty.
Imports System.IO
Imports HtmlAgilityPack

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the active challan row and passes it to loginITD. Column 3 goes through
    ''' EncodeNatureOfPayment only when it is non-blank, and is otherwise an empty string. Columns 4
    ''' to 10 pass through Val, so a blank cell becomes "0" and "1500.50" becomes "1500.5" once
    ''' stored in the string array.
    ''' </summary>
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click

        Dim strCIN As String = ""

        If Not sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text = "" Then
            strCIN = GalreRen_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If

        Dim data As String() = {strCIN, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value),
                               Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value),
                               Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)}


        Dim objTDS As New clsITD
        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027".
        objTDS.loginITD("280", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & (Val(Microsoft.VisualBasic.Right(lblFY.Text, 4)) + 1), data)

    End Sub

    Private Sub picFVUError_Click(sender As Object, e As EventArgs) Handles picFVUError.Click
        Dim strfileName27A As String
        ' With lblFY "2025-2026" and quarter "Q1", the name is TAN_138_Q1_202526.pdf. str27APath
        ' is joined without a separator, so it must already end with one.
        strfileName27A = frmAssesseeIndex.txtTAN.Text + "_138_" + cboQuarter.Text + "_" + Microsoft.VisualBasic.Left(lblFY.Text, 4) + Microsoft.VisualBasic.Right(lblFY.Text, 2) + ".pdf"

        ' Dir with FileAttribute.Directory also matches ordinary files, so this finds the PDF
        ' itself.
        If Dir(str27APath & strfileName27A, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If

        If str27APath <> "" Then
            If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                ' Opens the error panel at a fixed place and size over the form, and widens the
                ' grid to 30 pixels less than the panel before the table is loaded into it.
                pnlFVUError.Location = New Point(100, 38)
                pnlFVUError.Size = New Point(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30
                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " & str27APath)
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while no e-TDS path is set. When the 27A PDF exists, the form is treated as
    ''' free of errors. Otherwise any error HTML present is loaded and the grids are marked.
    ''' </summary>
    Private Sub FVUErrorValidation()
        Dim strfileName27A As String
        strfileName27A = frmAssesseeIndex.txtTAN.Text + "_138_" + cboQuarter.Text + "_" + Microsoft.VisualBasic.Left(lblFY.Text, 4) + Microsoft.VisualBasic.Right(lblFY.Text, 2) + ".pdf"
        If str27APath = "" Then
            Exit Sub
        End If

        If Dir(str27APath & strfileName27A, FileAttribute.Directory) <> "" Then
            ' Setting the row count to 0 and then to 10 empties the grid and leaves ten blank
            ' rows.
            sprErrorFile_Sheet1.RowCount = 0
            sprErrorFile_Sheet1.RowCount = 10
            If File.Exists(str27APath & strErrorHTMLFileName) Then

                ' Removes the old error report so that it is not shown again once the 27A PDF
                ' exists.
                File.Delete(str27APath & strErrorHTMLFileName)
            End If
            Exit Sub
        End If

        If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
            LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            checkFVUError()
        End If

    End Sub

    ''' <summary>
    ''' Builds a DataTable from the first HTML table in the file. The text of the first row's cells
    ''' becomes the column names. Each later row fills the columns by position, so a row with fewer
    ''' cells leaves the remaining columns empty. The table is then bound to the error grid.
    ''' </summary>
    Sub LoadErrorFromHtml(ByVal filePath As String)
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10


        Dim doc As New HtmlDocument()
        doc.Load(filePath)

        ' Find the table
        Dim tableNode As HtmlNode = doc.DocumentNode.SelectSingleNode("//table")
        Dim dt As New DataTable()

        ' Create columns
        Dim headers As HtmlNodeCollection = tableNode.SelectNodes(".//tr[1]/td") ' First row contains column names
        For Each header In headers
            dt.Columns.Add(header.InnerText.Trim())
        Next

        ' Read rows
        Dim rows As HtmlNodeCollection = tableNode.SelectNodes(".//tr[position() > 1]") ' Skip the header row
        ' SelectNodes returns Nothing when there are no data rows, and then no rows are read.
        If rows IsNot Nothing Then
        For Each row In rows
            Dim cells As HtmlNodeCollection = row.SelectNodes(".//td")
            If cells IsNot Nothing Then
                Dim dr As DataRow = dt.NewRow()
                For i As Integer = 0 To cells.Count - 1
                    dr(i) = cells(i).InnerText.Trim()
                Next
                dt.Rows.Add(dr)
            End If
        Next
        End If

        ' Sizes the grid to the data rows before binding, so the ten placeholder rows do not
        ' remain.
        sprErrorFile_Sheet1.RowCount = dt.Rows.Count
        sprErrorFile_Sheet1.DataSource = dt
        Dim i1 As Short

        ' Makes each filled row 50 pixels tall, giving long error texts room to show.
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For i1 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                sprErrorFile_Sheet1.Rows(i1).Height = 50
            Next
        End If

    End Sub

    ''' <summary>
    ''' Each non-blank line is split on "^". Field 0 is compared with column 0 of each error-grid
    ''' row, and the trimmed field 1 chooses what gets marked. A "BH" match colours btnF1, a "CD"
    ''' match colours a challan row, and a "DD" match colours and flags transaction rows. "SD" and
    ''' other types mark nothing.
    ''' </summary>
    Private Sub checkFVUError()
        Dim strRecord As String
        Dim arrErrorRecord(100) As String
        Dim srInputFile As StreamReader

        Dim strTextFileName As String

        ' Every "fvu" in the output file name becomes "txt", matched case-sensitively; folder names
        ' are left as they are, so "C:\out\a.fvu" is read as "C:\out\a.txt". An empty output path
        ' stays empty and skips the check.
        strTextFileName = strOutFilePath
        ' The file name is changed after the folder is split off, so a folder containing "fvu"
        ' keeps its name.
        If strTextFileName <> "" Then strTextFileName = Path.Combine(Path.GetDirectoryName(strTextFileName), Replace(Path.GetFileName(strTextFileName), "fvu", "txt"))
        If (strTextFileName <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0) Then

            ' The file is opened only when there are error rows to match against. The Finally
            ' block closes it even if a line throws.
            srInputFile = System.IO.File.OpenText(strTextFileName)
            Try
            Do Until srInputFile.EndOfStream
                ' Lets the form repaint and respond while a long file is read.
                Application.DoEvents()

                strRecord = srInputFile.ReadLine
                If strRecord <> "" Then
                    ' Split replaces the 101-slot array, so the array length afterwards equals the
                    ' number of fields in the line.
                    arrErrorRecord = Split(strRecord, "^")


                    Select Case Trim(arrErrorRecord(1))
                        Case "BH"

                            Dim j As Short

                            For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If arrErrorRecord(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then
                                    ' Any matching header record colours the same button. The
                                    ' colour is never cleared here, so it stays until changed
                                    ' elsewhere.
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next j

                        Case "CD"
                            Dim j As Short
                            ' Just Marked Red


                            For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If arrErrorRecord(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then
                                    Dim m As Short

                                    ' Column 4 of the error grid holds a 1-based challan row
                                    ' number, so "3" marks sheet row 2. A blank number marks no row.
                                    m = Val(sprErrorFile_Sheet1.Cells(j, 4).Text) - 1
                                    If m >= 0 Then
                                        sprChallan_Sheet1.Rows(m).BackColor = Color.LightPink
                                    End If
                                End If

                            Next j

                        Case "DD"
                            Dim j As Short
                            Dim i As Short
                            Dim mm1 As String
                            Dim mm2 As String

                            For j = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If arrErrorRecord(0) = sprErrorFile_Sheet1.Cells(j, 0).Value Then
                                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        mm1 = ""
                                        mm2 = ""
                                        ' Dates are compared without their slashes, so
                                        ' "01/04/2025" becomes "01042025". A cell that is not a
                                        ' date compares as an empty string.
                                        If IsDate(sprTransDetails_Sheet1.Cells(i, 6).Text) Then
                                            mm1 = sprTransDetails_Sheet1.Cells(i, 6).Text.Replace("/", "")
                                        End If
                                        If IsDate(sprTransDetails_Sheet1.Cells(i, 7).Text) Then
                                            mm2 = sprTransDetails_Sheet1.Cells(i, 7).Text.Replace("/", "")
                                        End If
                                        ' A transaction row is marked when field 9 equals column
                                        ' 4, field 23 equals the date in column 6, and field 22
                                        ' equals the date in column 7. Every transaction row is
                                        ' checked, so more than one row can be marked.
                                        If arrErrorRecord(9) = sprTransDetails_Sheet1.Cells(i, 4).Text And arrErrorRecord(23) = mm1 And arrErrorRecord(22) = mm2 Then
                                            sprTransDetails_Sheet1.Rows(i).BackColor = Color.LightPink
                                            sprTransDetails_Sheet1.Cells(i, 33).Text = "Y"
                                        End If
                                    Next i
                                End If
                            Next j
                        Case "SD"

                    End Select
                End If
            Loop
            Finally
            srInputFile.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clears every "Y" flag first, so that after the new check only rows that still match are
    ''' flagged. Does nothing but show a message when the error grid is empty.
    ''' </summary>
    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            Dim i As Short
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(i, 33).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(i, 33).Text = ""
                End If
            Next i
            checkFVUError()

        Else
            GalreRen_TDS.ShowMessage("Error not found.")
        End If
    End Sub


    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False

    End Sub

    Private Sub Deleterow_Click(sender As Object, e As EventArgs) Handles Deleterow.Click
        ' Removing an error row means its records no longer match on the next validation.
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub


    Private Sub cboFVUError_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFVUError.SelectedIndexChanged
        Dim i As Short
        ' Index 0 shows only rows whose column 33 holds "Y". Index 1 shows every row.
        If cboFVUError.SelectedIndex = 0 Then
            ' Only rows up to the last non-empty one are shown or hidden. Any rows after it keep
            ' their current visibility.
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(i, 33).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(i).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(i).Visible = False
                End If


            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(i).Visible = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Enter and Tab are taken as input keys and follow a fixed path. Column 1 moves down rows 0 to
    ''' 5, then goes to (1,3), then (6,3), then (0,5), then (1,5). Pressing the key on (1,5) opens
    ''' the save box. Other cells have no move defined here.
    ''' </summary>
    Private Sub sprEntry_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles sprEntry.PreviewKeyDown
        Try
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                e.IsInputKey = True
                Select Case sprEntry_Sheet1.ActiveColumnIndex
                    Case 1
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0, 1, 2, 3, 4
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                            Case 5
                                sprEntry_Sheet1.SetActiveCell(1, 3)

                        End Select
                    Case 3
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 1
                                sprEntry_Sheet1.SetActiveCell(6, 3)
                            Case 6
                                sprEntry_Sheet1.SetActiveCell(0, 5)

                        End Select
                    Case 5
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0
                                sprEntry_Sheet1.SetActiveCell(1, 5)
                            Case 1
                                ' Places the save box over the grid and disables the grid, so that
                                ' the next keys go to txtSave. txtSave is cleared before it gets
                                ' focus.
                                grpSaveTransaction.Visible = True
                                grpSaveTransaction.Left = 333
                                grpSaveTransaction.Top = 80
                                grpSaveTransaction.Width = 240
                                grpSaveTransaction.Height = 90
                                grpSaveTransaction.BringToFront()
                                sprEntry.Enabled = False
                                txtSave.Text = ""
                                grpSaveTransaction.Focus()
                                txtSave.Focus()
                        End Select
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
