' Keeps the deductee grid for the selected return form in step with the TDS_DeducteeDetails table,
' and marks each PAN's check state by colouring its cells. LoadDeducteeMaster builds a query from
' the form option, the search box and the PAN-status check boxes, then keeps one row per PAN. It
' binds the result to the grid and colours the name, PAN and name-as-per-PAN cells.
' SaveDeducteeMaster reads the grid back by column position and merges it into the stored rows by
' ID. VerifyPANWithoutTRACESID fills and submits a page in WebBrowser1 and marks a row as
' verified, which the next save stores. All three rely on the same column order, which is fixed by
' the field list in LoadDeducteeMaster.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.Authentication.ExtendedProtection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports mshtml

Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks one PAN on the page loaded in WebBrowser1 and reports the result only by colouring
    ''' row lnRow, and by setting column 1 to 1 when the check passes. The page must already be
    ''' loaded; the method waits for the reply itself by pumping messages.
    ''' </summary>
    Private Sub VerifyPANWithoutTRACESID(strPAN As String, lnRow As Integer)
        ' Resume Next lets every failing step fall through, so the method always reaches the
        ' cursor reset at the end.
        On Error Resume Next


        ' If the element is missing, this line is skipped and the string stays Nothing, which VB
        ' treats as equal to "", so the method also exits here.
        Dim strPANVerifyHTML As String = WebBrowser1.Document.getelementbyID("tapTdsTcsCredit").innerhtml.ToString
        If strPANVerifyHTML = "" Then Exit Sub

        Cursor = Cursors.WaitCursor
        On Error Resume Next

        Cursor = Cursors.WaitCursor
        Dim ObjItems As IHTMLElementCollection
        Dim objElement As IHTMLElement
        Dim objDocument As New HTMLDocument
        objDocument = WebBrowser1.Document

        ' Each field is found by its name attribute, and every element with that name gets the
        ' value.
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("dedtpan")
        For Each objElement In ObjItems
            ' The value is cleared before the trimmed, upper-cased PAN is written.
            objElement.setAttribute("value", "")
            objElement.setAttribute("value", UCase(Trim(strPAN)))
        Next
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("dedtan")
        For Each objElement In ObjItems
            objElement.setAttribute("value", UCase(lblLoginTAN.Text))
        Next
        ' The financialYear, quarter and returnType fields get fixed values; only the PAN and the
        ' TAN from lblLoginTAN change between calls.
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("financialYear")
        For Each objElement In ObjItems
            objElement.setAttribute("value", "2017")
        Next
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("quarter")
        For Each objElement In ObjItems
            objElement.setAttribute("value", "3")
        Next
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("returnType")
        For Each objElement In ObjItems
            objElement.setAttribute("value", "2")
        Next
        ' Clicking clickGo submits the form, and the reply page replaces the current document.
        ObjItems = CType(objDocument, IHTMLDocument3).getElementsByName("clickGo")
        For Each objElement In ObjItems
            objElement.click()
        Next

        ' DoEvents keeps the UI responsive while the browser finishes, first until it is no longer
        ' Busy and then until readyState reaches 4, the Complete state.
        Do While (WebBrowser1.Busy)
            Application.DoEvents()
        Loop
        Do While Not WebBrowser1.readyState = 4
            Application.DoEvents()
        Loop

        ObjItems = CType(objDocument, IHTMLDocument3).getElementById("tdsTcsData")
        For Each objElement In ObjItems
            strPANVerifyHTML = objElement.innerText
        Next

        Dim strMessage As String = ""
        Err.Clear()
        ' Err is cleared first so that Err.Number reflects only the read of the reply body.
        strMessage = WebBrowser1.Document.Body.InnerText
        Dim blnReplyRead As Boolean = (Err.Number = 0 AndAlso strMessage <> "" AndAlso WebBrowser1.Document.All("err_Summary") IsNot Nothing)
        ' A non-empty error summary on the reply page, or a reply that could not be read, is
        ' treated as a failed check below.
        Dim strStatus As String = WebBrowser1.Document.All("err_Summary").innerText.ToString
        ' An "Invalid PAN" reply counts only when the reply does not also echo the PAN itself. For
        ' example, a body that contains both "Invalid PAN" and the PAN falls through to the status
        ' test below.
        If strMessage.Contains("Invalid PAN") And Not strMessage.Contains(UCase(Trim(strPAN))) Then
            sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightPink
            sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightPink
        Else
            If Not String.IsNullOrEmpty(strStatus) Or Not blnReplyRead Then
                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightPink
                sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightPink
            Else
                ' Column 1 is the PANVerified column, so setting it here makes the next
                ' SaveDeducteeMaster store PANVerified = 1 for this row.
                sprDeducteeMaster_Sheet1.Cells(lnRow, 1).Value = 1
                sprDeducteeMaster_Sheet1.Cells(lnRow, 4).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(lnRow, 5).BackColor = Color.LightGreen
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Merges the grid into the stored rows for the chosen form. Grid rows with a known ID update
    ''' the matching stored row, and other rows are added as new ones. Stored rows that are absent
    ''' from the grid are left as they are. Nothing is written unless the loop finishes, because an
    ''' error jumps to L1 before UpdateDataSet runs.
    ''' </summary>
    Private Sub SaveDeducteeMaster()
        On Error GoTo L1

        Dim strQuery As String
        Dim dtTemp As New DataTable
        Dim rowTemp As DataRow
        Dim intIndex As Integer
        Dim lnID As Long

        strQuery = ""

        ' Each option overwrites strQuery, so if several were checked the last one tested here
        ' would win. The same query is passed later to UpdateDataSet with the filled table.
        If optSalary.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='24Q' Order by DeducteeName"
        End If
        If optNonSalary.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26Q' Order by DeducteeName"
        End If
        If optNonResidence.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27Q' Order by DeducteeName"
        End If
        If optTCS.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27EQ' Order by DeducteeName"
        End If
        If radAIR.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='61A' Order by DeducteeName"
        End If
        If rad26QB.Checked = True Then
            strQuery = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26QB' Order by DeducteeName"
        End If
        ' dtTemp holds every stored row for this assessee and form, and it is the table the grid
        ' rows are merged into.
        dtTemp = GetTable(strQuery)

        For intIndex = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            ' Column 0 holds the bound ID. Blank unbound rows added after a load give 0 here, so
            ' they become new rows.
            lnID = Val(sprDeducteeMaster_Sheet1.Cells(intIndex, 0).Value)
            If lnID = 0 Then
                rowTemp = dtTemp.NewRow
            Else
                ' An ID that is not among the loaded rows also yields a new row instead of an
                ' error.
                If dtTemp.Select("ID=" & lnID.ToString).Length = 0 Then
                    rowTemp = dtTemp.NewRow
                Else
                    rowTemp = dtTemp.Select("ID=" & lnID.ToString)(0)
                End If

            End If
            rowTemp("AssesseeNo") = lnAssesseeNo
            ' A checkbox cell may hold True or a number, so both forms are tested. Any other value
            ' is stored as 0.
            If sprDeducteeMaster_Sheet1.Cells(intIndex, 1).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(intIndex, 1).Value = True Then
                rowTemp("PANVerified") = 1
            Else
                rowTemp("PANVerified") = 0
            End If
            rowTemp("Branch") = sprDeducteeMaster_Sheet1.Cells(intIndex, 2).Text
            rowTemp("DeducteeID") = sprDeducteeMaster_Sheet1.Cells(intIndex, 3).Text
            rowTemp("DeducteeName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 4).Text
            rowTemp("PAN") = sprDeducteeMaster_Sheet1.Cells(intIndex, 5).Text
            rowTemp("Status") = sprDeducteeMaster_Sheet1.Cells(intIndex, 6).Text
            rowTemp("Address1") = sprDeducteeMaster_Sheet1.Cells(intIndex, 7).Text
            rowTemp("Address2") = sprDeducteeMaster_Sheet1.Cells(intIndex, 8).Text
            rowTemp("Address3") = sprDeducteeMaster_Sheet1.Cells(intIndex, 9).Text
            rowTemp("Pin") = sprDeducteeMaster_Sheet1.Cells(intIndex, 10).Text
            rowTemp("DOB") = sprDeducteeMaster_Sheet1.Cells(intIndex, 11).Text
            rowTemp("Sex") = sprDeducteeMaster_Sheet1.Cells(intIndex, 12).Text
            rowTemp("Designation") = sprDeducteeMaster_Sheet1.Cells(intIndex, 13).Text
            rowTemp("JoiningDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 14).Text
            rowTemp("LeavingDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 15).Text
            rowTemp("ResStatus") = sprDeducteeMaster_Sheet1.Cells(intIndex, 16).Text
            ' Every form stores the PAN verify date and the name as per PAN. 24Q and 27Q also
            ' store email and contact, 27Q adds TIN, and 26QB adds email, contact, deductee type
            ' and deductee state. Other columns are left unchanged on existing rows.
            If optSalary.Checked = True Then
                rowTemp("FormNo") = "24Q"
                rowTemp("EmailID") = sprDeducteeMaster_Sheet1.Cells(intIndex, 19).Text.Trim
                rowTemp("ContactNo") = sprDeducteeMaster_Sheet1.Cells(intIndex, 20).Text.Trim
                rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text
            Else
                If optNonSalary.Checked = True Then
                    rowTemp("FormNo") = "26Q"
                    rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                    rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text
                Else
                    If optNonResidence.Checked = True Then
                        rowTemp("FormNo") = "27Q"
                        rowTemp("TIN") = sprDeducteeMaster_Sheet1.Cells(intIndex, 18).Text.Trim
                        rowTemp("EmailID") = sprDeducteeMaster_Sheet1.Cells(intIndex, 19).Text.Trim
                        rowTemp("ContactNo") = sprDeducteeMaster_Sheet1.Cells(intIndex, 20).Text.Trim
                        rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                        rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text
                    Else
                        If optTCS.Checked = True Then
                            rowTemp("FormNo") = "27EQ"
                            rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                            rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text
                        Else
                            If radAIR.Checked = True Then
                                rowTemp("FormNo") = "61A"
                                rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                                rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text
                            Else
                                If rad26QB.Checked = True Then
                                    rowTemp("FormNo") = "26QB"
                                    rowTemp("EmailID") = sprDeducteeMaster_Sheet1.Cells(intIndex, 19).Text.Trim
                                    rowTemp("ContactNo") = sprDeducteeMaster_Sheet1.Cells(intIndex, 20).Text.Trim
                                    rowTemp("DeducteeType") = sprDeducteeMaster_Sheet1.Cells(intIndex, 21).Text.Trim
                                    rowTemp("DeducteeState") = sprDeducteeMaster_Sheet1.Cells(intIndex, 22).Text.Trim
                                    rowTemp("PANVerifyDate") = sprDeducteeMaster_Sheet1.Cells(intIndex, 24).Text
                                    rowTemp("PANAsPerName") = sprDeducteeMaster_Sheet1.Cells(intIndex, 25).Text

                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Column 17 is HideFlag and column 23 is InoperativePAN, and both use the same
            ' True-or-1 test as PANVerified.
            If sprDeducteeMaster_Sheet1.Cells(intIndex, 17).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(intIndex, 17).Value = True Then
                rowTemp("HideFlag") = 1
            Else
                rowTemp("HideFlag") = 0
            End If
            If sprDeducteeMaster_Sheet1.Cells(intIndex, 23).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(intIndex, 23).Value = True Then
                rowTemp("InoperativePAN") = 1
            Else
                rowTemp("InoperativePAN") = 0
            End If
            ' Only newly created rows are still Detached. Rows taken from dtTemp.Select are
            ' already in the table and are changed in place.
            If rowTemp.RowState = DataRowState.Detached Then dtTemp.Rows.Add(rowTemp)
        Next

        UpdateDataSet(strQuery, dtTemp)
Me_Exit:
        Exit Sub
L1:
        ' Shows the error text and leaves through Me_Exit, so UpdateDataSet is skipped.
        MsgBox("Error at frmDeducteeMaster : SaveDeducteeMaster" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Me_Exit
    End Sub

    ''' <summary>
    ''' Reloads the grid for the chosen form. strSerchText only switches the search on; the text
    ''' searched comes from txtSearch.
    ''' </summary>
    Private Sub LoadDeducteeMaster(Optional strSerchText As String = "")
        On Error GoTo L3

        Dim strPANQueryFld As String
        Dim dtPAN As New DataTable
        Dim strQuery As String
        Dim strOtherQuery As String
        Dim dtTemp As New DataTable
        Dim ctr As Integer
        strQuery = ""
        strOtherQuery = ""

        ' The order of this field list sets the grid column indices used throughout the form: 0
        ' ID, 1 PANVerified, 4 DeducteeName, 5 PAN, 17 HideFlag, 23 InoperativePAN, 24
        ' PANVerifyDate and 25 PANAsperName.
        strPANQueryFld = "ID,PANVerified,Branch,DeducteeID,DeducteeName,PAN,Status,Address1,Address2,Address3,Pin,DOB,Sex,Designation,JoiningDate,LeavingDate,ResStatus,HideFlag,TIN,EmailID,ContactNo,DeducteeType,DeducteeState,InoperativePAN,PANVerifyDate,PANAsperName"
        If optSalary.Checked = True Then
            strQuery = "Select " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='24Q' "
            ' The "last verified" label shows PANVerifyDate from the first row returned. The query
            ' has no ordering, and a NULL shows as an empty date.
            strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='24Q' "
            dtPAN = GetTable(strOtherQuery)
            If dtPAN.Rows.Count > 0 Then
                lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
            End If
        Else
            If optNonSalary.Checked = True Then
                strQuery = "Select  " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26Q' "
                strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26Q' "
                dtPAN = GetTable(strOtherQuery)
                If dtPAN.Rows.Count > 0 Then
                    lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
                End If
            Else
                If optNonResidence.Checked = True Then
                    strQuery = "Select " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27Q' "
                    strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27Q' "
                    dtPAN = GetTable(strOtherQuery)
                    If dtPAN.Rows.Count > 0 Then
                        lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
                    End If
                Else
                    If optTCS.Checked = True Then
                        strQuery = "Select  " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27EQ' "
                        strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='27EQ' "
                        dtPAN = GetTable(strOtherQuery)
                        If dtPAN.Rows.Count > 0 Then
                            lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
                        End If
                    Else
                        If radAIR.Checked = True Then
                            strQuery = "Select  " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='61A' "
                            strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='61A' "
                            dtPAN = GetTable(strOtherQuery)
                            If dtPAN.Rows.Count > 0 Then
                                lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
                            End If
                        Else
                            If rad26QB.Checked = True Then
                                strQuery = "Select  " & strPANQueryFld & " From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26QB' "
                                strOtherQuery = "Select PANVerifyDate From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo ='26QB' "
                                dtPAN = GetTable(strOtherQuery)
                                If dtPAN.Rows.Count > 0 Then
                                    lblVerifyonDate.Text = "Last Pan Verified on :" & IIf(IsDBNull(dtPAN.Rows(0)("PANVerifyDate")), "", dtPAN.Rows(0)("PANVerifyDate")).ToString
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Single quotes are doubled for both databases. On MySQL, backslashes are also doubled,
        ' because MySQL treats them as escapes inside string literals.
        If strSerchText <> "" Then
            Dim strSearchValue As String = Replace(txtSearch.Text, "'", "''")
            If blnIsMySql = True Then strSearchValue = Replace(strSearchValue, "\", "\\")
            Select Case cboSearchBy.Text
                Case "PAN"
                    ' The third pattern already covers the first two, so the match is in effect a
                    ' substring match on PAN or name.
                    strQuery = strQuery & " And  (PAN Like '%" & strSearchValue & "' or PAN Like '" & strSearchValue & "%' or PAN Like '%" & strSearchValue & "%' ) "
                Case "Name"
                    strQuery = strQuery & " And  (DeducteeName Like '%" & strSearchValue & "' or DeducteeName Like '" & strSearchValue & "%' or DeducteeName Like '%" & strSearchValue & "%' ) "
            End Select
        End If
        ' The status filters are tested in order, and only the first checked box applies: not
        ' verified, then verified, then inoperative, then invalid.
        If chkPANNotVerified.Checked = True Then
            If blnIsMySql = False Then
                ' "Not verified" means the flag is 0 or NULL and the verify date is an empty
                ' string, so the PAN has never been checked.
                strQuery = strQuery & " And Isnull(PANVerified,0)=0 And PANVerifyDate=''"
            Else
                strQuery = strQuery & " And Ifnull(PANVerified,0)=0 And PANVerifyDate=''"
            End If
        Else
            If chkPANVerified.Checked = True Then
                If blnIsMySql = False Then
                    ' Here a NULL PANVerified counts as verified.
                    strQuery = strQuery & " And Isnull(PANVerified,1)=1 "
                Else
                    strQuery = strQuery & " And Ifnull(PANVerified,1)=1 "
                End If

            Else
                If chkPANInOperative.Checked = True Then
                    If blnIsMySql = False Then
                        ' A NULL InoperativePAN counts as inoperative under this filter.
                        strQuery = strQuery & " And Isnull(PANVerified,0)=0 And Isnull(InoperativePAN,1)=1 "
                    Else
                        strQuery = strQuery & " And Ifnull(PANVerified,0)=0 And Ifnull(InoperativePAN,1)=1 "
                    End If

                Else
                    If chkPANInvalid.Checked = True Then
                        If blnIsMySql = False Then
                            ' "Invalid" means checked (a non-empty verify date) but neither
                            ' verified nor inoperative. In both variants a NULL date is excluded.
                            strQuery = strQuery & " And Isnull(PANVerified,0)=0 And Isnull(InoperativePAN,0)=0 And PANVerifyDate<>''"
                        Else
                            strQuery = strQuery & " And Ifnull(PANVerified,0)=0 And Ifnull(InoperativePAN,0)=0 And NOT IFNULL(PANVerifyDate,'')=''"
                        End If
                    End If
                End If
            End If
        End If
        ' Name order also decides which row survives the duplicate-PAN pass below.
        strQuery = strQuery & " Order by DeducteeName"
        dtTemp = GetTable(strQuery)

        'Remove rows with blank or repeated PAN from grid
        If Not (IsNothing(dtTemp)) Then
            ' Keeps the first row for each trimmed PAN and drops rows with a blank PAN. For
            ' example, if rows for A and B both carry the same PAN, only A is shown. Dropped rows
            ' never reach the grid, so a later save leaves them untouched.
            Dim df As DataTable = dtTemp.Clone()
            Dim panList As New HashSet(Of String)
            For Each row As DataRow In dtTemp.Rows
                Dim panCard As String = row("PAN").ToString().Trim()
                If panCard <> "" AndAlso Not panList.Contains(panCard) Then
                    panList.Add(panCard)
                    df.ImportRow(row)
                End If
            Next

            dtTemp = df
            ' The grid is cleared before binding so that no values from a previous load remain.
            sprDeducteeMaster_Sheet1.ClearRange(0, 0, sprDeducteeMaster_Sheet1.RowCount, sprDeducteeMaster_Sheet1.ColumnCount, True)
            sprDeducteeMaster_Sheet1.DataSource = dtTemp
            ' Adds 50 unbound rows after the bound rows for new entries. They stay out of
            ' NonEmptyRowCount until something is typed in them.
            sprDeducteeMaster_Sheet1.AddUnboundRows(dtTemp.Rows.Count, 50)
        End If
        ' Colour legend for columns 4, 5 and 25: verified is green, inoperative is red, never
        ' checked (empty column 24) is light yellow, and checked but not verified is pink.
        For ctr = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(ctr, 1).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(ctr, 1).Value = True Then
                sprDeducteeMaster_Sheet1.Cells(ctr, 4).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(ctr, 5).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(ctr, 25).BackColor = Color.LightGreen
            Else
                If sprDeducteeMaster_Sheet1.Cells(ctr, 23).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(ctr, 23).Value = True Then
                    sprDeducteeMaster_Sheet1.Cells(ctr, 4).BackColor = Color.Red
                    sprDeducteeMaster_Sheet1.Cells(ctr, 5).BackColor = Color.Red
                    sprDeducteeMaster_Sheet1.Cells(ctr, 25).BackColor = Color.Red
                Else
                    If sprDeducteeMaster_Sheet1.Cells(ctr, 24).Text = "" Then
                        sprDeducteeMaster_Sheet1.Cells(ctr, 4).BackColor = Color.FromArgb(255, 255, 128)
                        sprDeducteeMaster_Sheet1.Cells(ctr, 5).BackColor = Color.FromArgb(255, 255, 128)
                        sprDeducteeMaster_Sheet1.Cells(ctr, 25).BackColor = Color.FromArgb(255, 255, 128)
                    Else
                        sprDeducteeMaster_Sheet1.Cells(ctr, 4).BackColor = Color.LightPink
                        sprDeducteeMaster_Sheet1.Cells(ctr, 5).BackColor = Color.LightPink
                        sprDeducteeMaster_Sheet1.Cells(ctr, 25).BackColor = Color.LightPink
                    End If
                End If
            End If
        Next
        ' NonEmptyRowCount skips the blank unbound rows, so this is the number of loaded deductees
        ' plus any typed-in rows.
        lblTotalRecords.Text = sprDeducteeMaster_Sheet1.NonEmptyRowCount
        Label11.Text = "Load Saved Data"
Me_Exit:
        Exit Sub
L3:
        MsgBox("Error at frmDeducteeMaster : LoadDeducteeMaser " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Me_Exit
    End Sub

    ''' <summary>
    ''' Saves through SaveData and reports the result in Label11.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1

        SaveData()
        ' This line runs only when SaveData returns without raising an error. Otherwise L1 shows
        ' the message and the label keeps its old text.
        Label11.Text = "Data Saved Successfully"
Me_Exit:
        Exit Sub
L1:
        MsgBox("Error at frmDeducteeMaster : btnSave_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Me_Exit
    End Sub
End Class
