' Keeps a register of received mails, shown in the sprMailRegister spread grid, and a one-row
' settings record that controls how the mail-checking utility runs. LoadMailManagerRegister fills
' the grid from TDS_TDSMailRegister, filtered by the FY in cboFY, and fills in missing return
' dates through GetReturnDate and attachment names found in the shared folder.
' SaveMailManagerRegister writes grid edits back by matching the IDs in column 0, then reloads the
' grid. Selecting a grid row shows that mail's subject, body and date through ShowMailDetails. The
' settings routines load and save the first row of TDS_TDSMailManager, and btnRunUtility saves the
' settings before it launches an external executable.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports System.Data.SqlClient
Imports System.IO
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports MySql.Data.MySqlClient

Partial Public Class frmTDSMailManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-reads the same FY-filtered rows the grid was loaded from, so each grid row that has an ID
    ''' can find its DataRow with Select. The whole table is then passed to UpdateDataSet with the
    ''' same SQL. If a grid ID is not in this table, for example because cboFY changed after
    ''' loading, Select returns an empty array and the (0) index raises an error. Control then goes
    ''' to PROC_ERR and nothing is saved.
    ''' </summary>
    Private Sub SaveMailManagerRegister()
        On Error GoTo PROC_ERR

        Dim strSQL As String
        Dim tblMailRegister As New DataTable
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_TDSMailRegister"

        ' "All" or a blank combo means no FY filter. Apostrophes are doubled so a value that
        ' contains one stays inside the quoted literal.
        If cboFY.Text <> "All" And cboFY.Text <> "" Then
            strSQL = strSQL & " Where FY ='" & cboFY.Text.Replace("'", "''") & "'"
        End If
        strSQL = strSQL & " Order By ID"
        tblMailRegister = GetTable(strSQL)

        ' NonEmptyRowCount stops at the last row holding data, so the blank padding rows added at
        ' load are skipped unless someone types into them.
        For iRow As Integer = 0 To sprMailRegister_Sheet1.NonEmptyRowCount - 1
            ' Val gives 0 for a blank or non-numeric ID cell, and that 0 is what marks the row as
            ' new.
            Dim lngID As Long = Val(sprMailRegister_Sheet1.Cells(iRow, 0).Value)
            Dim rowMailRegister As DataRow
            ' A grid row without an ID (typed in) is new and gets a fresh DataRow, as the add
            ' below expects.
            If lngID = 0 Then
                rowMailRegister = tblMailRegister.NewRow
            Else
                rowMailRegister = tblMailRegister.Select("ID=" & lngID.ToString)(0)
            End If

            ' Cells are copied as their display text, so dates reach the table as the grid shows
            ' them. Column 11 is not copied because the load query fills it with an empty literal.
            rowMailRegister("ReceiptDate") = sprMailRegister_Sheet1.Cells(iRow, 1).Text
            rowMailRegister("Assessee_Name") = sprMailRegister_Sheet1.Cells(iRow, 2).Text
            rowMailRegister("TAN") = sprMailRegister_Sheet1.Cells(iRow, 3).Text
            rowMailRegister("MailType") = sprMailRegister_Sheet1.Cells(iRow, 4).Text
            rowMailRegister("FY") = sprMailRegister_Sheet1.Cells(iRow, 5).Text
            rowMailRegister("Quarter") = sprMailRegister_Sheet1.Cells(iRow, 6).Text
            rowMailRegister("FormType") = sprMailRegister_Sheet1.Cells(iRow, 7).Text
            rowMailRegister("ReturnDate") = sprMailRegister_Sheet1.Cells(iRow, 8).Text

            rowMailRegister("Attachment") = sprMailRegister_Sheet1.Cells(iRow, 9).Text
            rowMailRegister("FileName") = sprMailRegister_Sheet1.Cells(iRow, 10).Text

            rowMailRegister("ActionTaken") = sprMailRegister_Sheet1.Cells(iRow, 12).Text
            rowMailRegister("Remark") = sprMailRegister_Sheet1.Cells(iRow, 13).Text
            rowMailRegister("FileNo") = sprMailRegister_Sheet1.Cells(iRow, 14).Text
            rowMailRegister("HashCode") = sprMailRegister_Sheet1.Cells(iRow, 15).Text
            ' AssesseeNo goes through Val, so a blank cell stores 0 rather than empty text.
            rowMailRegister("AssesseeNo") = Val(sprMailRegister_Sheet1.Cells(iRow, 16).Value)


            ' Rows that already existed were edited in place, and the DataTable tracks them as
            ' modified, so only new rows need adding.
            If lngID = 0 Then
                tblMailRegister.Rows.Add(rowMailRegister)
            End If
        Next

        ' UpdateDataSet writes the added and changed rows with the same query text that built the
        ' table. The reload then rebinds the grid to the stored rows.
        UpdateDataSet(strSQL, tblMailRegister)
        MsgBox("Data Saved Successfully")
        LoadMailManagerRegister()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : SaveMailManager " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Fetches one register row by ID and fills the detail labels. An ID of 0, from a blank row,
    ''' matches nothing and leaves the labels unchanged.
    ''' </summary>
    Private Sub ShowMailDetails(lnID As Long, intRow As Integer)
        On Error GoTo PROC_ERR

        Dim strSQL As String
        Dim tblMailRegister As New DataTable
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_TDSMailRegister Where ID =" & lnID.ToString

        tblMailRegister = GetTable(strSQL)

        If tblMailRegister.Rows.Count > 0 Then
            Dim rowMailRegister As DataRow = tblMailRegister.Rows(0)
            lblSubject.Text = IIf(IsDBNull(rowMailRegister("MailSubject")), "", rowMailRegister("MailSubject"))
            ' Both branches end with blank text when the body is null or empty, so the test only
            ' decides which line writes the empty string.
            If IIf(IsDBNull(rowMailRegister("MailBody")), "", rowMailRegister("MailBody")) <> "" Then
                richtxtMailBody.Text = IIf(IsDBNull(rowMailRegister("MailBody")), "", rowMailRegister("MailBody"))
            Else
                richtxtMailBody.Text = ""
            End If

            ' The attachment name comes from grid column 10, not the table, because
            ' LoadMailManagerRegister may have replaced it with the prefixed file name found on
            ' disk.
            lblAttachmentName.Text = sprMailRegister_Sheet1.Cells(intRow, 10).Text
            lblDate.Text = IIf(IsDBNull(rowMailRegister("ReceiptDate")), "", rowMailRegister("ReceiptDate"))
            ' Setting cboFY to this mail's FY changes the filter that the next load or save of the
            ' register uses.
            cboFY.Text = IIf(IsDBNull(rowMailRegister("FY")), "", rowMailRegister("FY"))
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : ShowMailDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Selects the columns in grid order, with an empty literal as column 11, so ActionTaken lands
    ''' in column 12 and the later columns line up with the indexes SaveMailManagerRegister reads.
    ''' </summary>
    Private Sub LoadMailManagerRegister()
        On Error GoTo PROC_ERR

        Dim strSQL As String
        Dim strAttachmentPath As String
        Dim tblMailRegister As New DataTable
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select ID,ReceiptDate,Assessee_Name,TAN,MailType,FY,Quarter,FormType,ReturnDate," &
                 " Attachment,FileName,'',ActionTaken,Remark,FileNo,HashCode,AssesseeNo " &
                 " From TDS_TDSMailRegister "

        If cboFY.Text <> "All" And cboFY.Text <> "" Then
            strSQL = strSQL & " Where FY ='" & cboFY.Text.Replace("'", "''") & "'"
        End If
        strSQL = strSQL & " Order By ID"
        tblMailRegister = GetTable(strSQL)
        ' Clearing RowCount before binding drops the rows of the previous load.
        sprMailRegister_Sheet1.RowCount = 0
        sprMailRegister_Sheet1.DataSource = tblMailRegister
        ' When fewer than 5 rows come back, the sheet is set to 10 rows, which leaves blank rows
        ' for typing in new mails.
        If tblMailRegister.Rows.Count < 5 Then
            sprMailRegister_Sheet1.RowCount = 10
        End If
        Dim strANO, strTAN, strFormType, strFY, strQuarter, strCalReturnDate As String

        strAttachmentPath = ""
        For iRow As Integer = 0 To sprMailRegister_Sheet1.NonEmptyRowCount - 1
            strANO = sprMailRegister_Sheet1.Cells(iRow, 16).Text
            strTAN = sprMailRegister_Sheet1.Cells(iRow, 3).Text
            strFY = sprMailRegister_Sheet1.Cells(iRow, 5).Text
            strQuarter = sprMailRegister_Sheet1.Cells(iRow, 6).Text
            strFormType = sprMailRegister_Sheet1.Cells(iRow, 7).Text
            strCalReturnDate = sprMailRegister_Sheet1.Cells(iRow, 8).Text

            ' A return date is looked up only when the cell is empty and the assessee number,
            ' form, FY and quarter are all present. Otherwise the value already in the cell stays.
            If strCalReturnDate = "" And strANO <> "" And strFormType <> "" And strFY <> "" And strQuarter <> "" Then
                sprMailRegister_Sheet1.Cells(iRow, 8).Text = GetReturnDate(strANO, strFormType, strFY, strQuarter)
            End If

            Dim strAttachmentName As String = sprMailRegister_Sheet1.Cells(iRow, 10).Text
            Dim strFileNo As String = sprMailRegister_Sheet1.Cells(iRow, 14).Text

            ' Builds the expected stored file name. With FileNo "F1", TAN "T1" and attachment
            ' "r.pdf", prefix checked gives "F1_T1_r.pdf". Unchecked, or with no file number,
            ' gives "T1_r.pdf".
            If strTAN <> "" Then
                If chkPrefixFileNo.Checked = True Then
                    If strFileNo <> "" Then
                        strAttachmentPath = strFileNo & "_" & strTAN & "_" & strAttachmentName
                    Else
                        strAttachmentPath = strTAN & "_" & strAttachmentName
                    End If
                Else
                    strAttachmentPath = strTAN & "_" & strAttachmentName
                End If
            End If
            ' Column 10 is replaced only when that name exists under the TDSMailManager subfolder
            ' of strSharedFolderPath. The replaced text reaches the FileName column only if the
            ' register is saved afterwards.
            If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentPath) = True Then
                sprMailRegister_Sheet1.Cells(iRow, 10).Text = strAttachmentPath
            End If

        Next

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager: LoadMailManager " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Column 0 of the active row holds the ID, so a blank row passes 0. blnShowTransaction is True
    ''' only while ShowMailDetails runs.
    ''' </summary>
    Private Sub sprMailRegister_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprMailRegister.SelectionChanged
        On Error GoTo PROC_ERR

        blnShowTransaction = True
        ShowMailDetails(Val(sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 0).Value), sprMailRegister_Sheet1.ActiveRowIndex)
        blnShowTransaction = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : sprMailRegister_SelectionChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        On Error GoTo PROC_ERR
        ExportSpreadsheetToExcel(sprMailRegister)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : btnExportToExcel_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Picks one query per form type, 26Q, 27Q, 24Q or 27EQ. The queries differ only in the TDSForm
    ''' literal, and each reads the first matching "Original Return Filed" row. Any other form
    ''' leaves the query empty, and the function returns "" without touching the database. If an
    ''' error occurs, the message box shows and the String result is left unassigned, so the caller
    ''' gets Nothing.
    ''' </summary>
    Function GetReturnDate(strANO As String, strForm As String, strYear As String, strQuarter As String) As String
        On Error GoTo PROC_ERR
        Dim strQry As String = ""
        If strForm = "26Q" Then
            strQry = "Select ReturnDate from TDS_ReturnDetails Where AssesseeNo =@AssesseeNo And FY =@FY And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 26Q' And Quarter = @Quarter"
        ElseIf strForm = "27Q" Then
            strQry = "Select ReturnDate from TDS_ReturnDetails Where AssesseeNo =@AssesseeNo  And FY =@FY And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27Q' And Quarter = @Quarter"
        ElseIf strForm = "24Q" Then
            strQry = "Select ReturnDate from TDS_ReturnDetails Where AssesseeNo =@AssesseeNo And FY =@FY And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 24Q' And Quarter = @Quarter"
        ElseIf strForm = "27EQ" Then
            strQry = "Select ReturnDate from TDS_ReturnDetails Where AssesseeNo =@AssesseeNo And FY =@FY And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27EQ' And Quarter = @Quarter"
        End If

        ' blnIsMySql chooses between the SQL Server connection cnTPTDS and the MySQL connection
        ' cnTPTDSMySql. Both branches bind the same @-named parameters and read only the first
        ' row.
        If blnIsMySql = False Then
            Dim cmdReturnDate As New SqlCommand
            Dim dtrReturnDate As SqlDataReader
            If strQry <> "" Then
                cmdReturnDate = New SqlCommand(strQry, cnTPTDS)
                cmdReturnDate.Parameters.AddWithValue("@AssesseeNo", strANO)
                cmdReturnDate.Parameters.AddWithValue("@FY", strYear)
                cmdReturnDate.Parameters.AddWithValue("@Quarter", strQuarter)
                dtrReturnDate = cmdReturnDate.ExecuteReader
                If dtrReturnDate.Read Then
                    ' A null ReturnDate becomes "", so the caller's grid cell stays blank and is
                    ' looked up again on the next load.
                    GetReturnDate = IIf(IsDBNull(dtrReturnDate("ReturnDate")), "", dtrReturnDate("ReturnDate"))
                Else
                    GetReturnDate = ""
                End If
                dtrReturnDate.Close()
                cmdReturnDate = Nothing
            Else
                GetReturnDate = ""
            End If
        Else
            Dim cmdReturnDate As New MySqlCommand
            Dim dtrReturnDate As MySqlDataReader
            If strQry <> "" Then
                cmdReturnDate = New MySqlCommand(strQry, cnTPTDSMySql)
                cmdReturnDate.Parameters.AddWithValue("@AssesseeNo", strANO)
                cmdReturnDate.Parameters.AddWithValue("@FY", strYear)
                cmdReturnDate.Parameters.AddWithValue("@Quarter", strQuarter)
                dtrReturnDate = cmdReturnDate.ExecuteReader
                If dtrReturnDate.Read Then
                    GetReturnDate = IIf(IsDBNull(dtrReturnDate("ReturnDate")), "", dtrReturnDate("ReturnDate"))
                Else
                    GetReturnDate = ""
                End If
                dtrReturnDate.Close()
                cmdReturnDate = Nothing
            Else
                GetReturnDate = ""
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        MsgBox("Error at frmTDSMailManager - GetReturnDate :" & Err.Description)
        Resume PROC_EXIT

    End Function

    Private Sub btnCloseSetting_Click(sender As Object, e As EventArgs) Handles btnCloseSetting.Click

        ' Hides the settings group and brings Panel2 back to the front.
        grpUtilitySetting.Visible = False
        Panel2.Visible = True
        Panel2.BringToFront()

    End Sub

    Private Sub radPopSetting_CheckedChanged(sender As Object, e As EventArgs) Handles radPopSetting.CheckedChanged
        ' Shows the POP3 fields at fixed coordinates when POP3 is chosen.
        ' radOutlook_CheckedChanged hides them again.
        grpPop3Setting.Visible = True
        grpPop3Setting.BringToFront()
        grpPop3Setting.Left = 5
        grpPop3Setting.Top = 223
        grpPop3Setting.Width = 836
        grpPop3Setting.Height = 166
    End Sub

    Private Sub radOutlook_CheckedChanged(sender As Object, e As EventArgs) Handles radOutlook.CheckedChanged
        grpPop3Setting.Visible = False
        grpPop3Setting.SendToBack()
    End Sub

    Private Sub btnSaveSetting_Click(sender As Object, e As EventArgs) Handles btnSaveSetting.Click
        On Error GoTo PROC_ERR

        SaveMailManagerUtilitySetting()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : btnSaveSetting_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Validates only in POP3 mode. Host, user ID and password must be filled in, while the port
    ''' may be blank. A failed check returns before anything is read or written.
    ''' </summary>
    Private Sub SaveMailManagerUtilitySetting()
        On Error GoTo PROC_ERR
        If radPopSetting.Checked = True Then
            If txtPopHost.Text = "" Then
                MsgBox("You have selected Pop3 Setting to check the mail. Pop3 Host can not  be blank", MsgBoxStyle.Information)
                Exit Sub
            End If
            If txtUserID.Text = "" Then
                MsgBox("You have selected Pop3 Setting to check the mail. User ID can not  be blank", MsgBoxStyle.Information)
                Exit Sub
            End If
            If txtPasward.Text = "" Then
                MsgBox("You have selected Pop3 Setting to check the mail. Password can not  be blank", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        Dim strSQL As String
        Dim tblMailManagerUtilitySetting As New DataTable
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_TDSMailManager"

        tblMailManagerUtilitySetting = GetTable(strSQL)

        Dim rowMailManagerUtilitySetting As DataRow
        ' The settings table is treated as one row. The first row is updated, or a new one is
        ' created when the table is empty and added just before UpdateDataSet.
        If tblMailManagerUtilitySetting.Rows.Count = 0 Then
            rowMailManagerUtilitySetting = tblMailManagerUtilitySetting.NewRow
        Else
            rowMailManagerUtilitySetting = tblMailManagerUtilitySetting.Rows(0)
        End If

        rowMailManagerUtilitySetting("SearchDate") = mskDate.Text
        ' In Outlook mode only SettingFlag is set to 0, and the stored POP3 columns keep their
        ' previous values.
        If radPopSetting.Checked = True Then
            rowMailManagerUtilitySetting("SettingFlag") = 1
            rowMailManagerUtilitySetting("POP3Host") = txtPopHost.Text
            rowMailManagerUtilitySetting("PortNumber") = txtPortNo.Text
            rowMailManagerUtilitySetting("LoginID") = txtUserID.Text
            rowMailManagerUtilitySetting("UserPassword") = txtPasward.Text
        Else
            rowMailManagerUtilitySetting("SettingFlag") = 0

        End If
        ' Check boxes are stored as 1 or 0, which LoadMailManagerUtilitySetting reads back through
        ' Val.
        rowMailManagerUtilitySetting("UseSSL") = IIf(chkSSL.Checked = True, 1, 0)
        rowMailManagerUtilitySetting("UseIMAP") = IIf(chkIMAP.Checked = True, 1, 0)
        rowMailManagerUtilitySetting("ComputerName") = txtComputerName.Text
        rowMailManagerUtilitySetting("AdditionalEmail") = txtAdditionalEmail.Text
        If chkPrefixFileNo.Checked = True Then
            rowMailManagerUtilitySetting("PrefixFileNo") = 1
        Else
            rowMailManagerUtilitySetting("PrefixFileNo") = 0
        End If
        rowMailManagerUtilitySetting("AutoRunText") = cboRunUtility.Text

        If tblMailManagerUtilitySetting.Rows.Count = 0 Then
            tblMailManagerUtilitySetting.Rows.Add(rowMailManagerUtilitySetting)
        End If

        UpdateDataSet(strSQL, tblMailManagerUtilitySetting)
        MsgBox("Data Saved Successfully")

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : SaveMailManagerUtilitySetting " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Mirrors SaveMailManagerUtilitySetting. Each null column falls back to a default, and when no
    ''' settings row exists the controls are reset to defaults.
    ''' </summary>
    Private Sub LoadMailManagerUtilitySetting()
        On Error GoTo PROC_ERR

        Dim strSQL As String
        Dim tblMailManagerUtilitySetting As New DataTable
        strSQL = "Select * From TDS_TDSMailManager"

        tblMailManagerUtilitySetting = GetTable(strSQL)

        If tblMailManagerUtilitySetting.Rows.Count > 0 Then
            Dim rowMailManagerUtilitySetting As DataRow = tblMailManagerUtilitySetting.Rows(0)
            mskDate.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("SearchDate")), "01/01/2016", rowMailManagerUtilitySetting("SearchDate"))
            ' The computer name is written only when the stored value is non-empty, so a blank
            ' stored value keeps whatever the text box already holds.
            If IIf(IsDBNull(rowMailManagerUtilitySetting("ComputerName")), "", rowMailManagerUtilitySetting("ComputerName")).ToString <> "" Then
                txtComputerName.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("ComputerName")), "", rowMailManagerUtilitySetting("ComputerName")).ToString
            End If
            ' A flag value other than 0 or 1 leaves the radio buttons and check boxes as they
            ' were.
            If Val(IIf(IsDBNull(rowMailManagerUtilitySetting("SettingFlag")), 0, rowMailManagerUtilitySetting("SettingFlag"))) = 0 Then
                radOutlook.Checked = True
            ElseIf Val(IIf(IsDBNull(rowMailManagerUtilitySetting("SettingFlag")), 0, rowMailManagerUtilitySetting("SettingFlag"))) = 1 Then
                radPopSetting.Checked = True
            End If
            If Val(IIf(IsDBNull(rowMailManagerUtilitySetting("UseSSL")), 0, rowMailManagerUtilitySetting("UseSSL"))) = 0 Then
                chkSSL.Checked = False
            ElseIf Val(IIf(IsDBNull(rowMailManagerUtilitySetting("UseSSL")), 0, rowMailManagerUtilitySetting("UseSSL"))) = 1 Then
                chkSSL.Checked = True
            End If

            If Val(IIf(IsDBNull(rowMailManagerUtilitySetting("UseIMAP")), 0, rowMailManagerUtilitySetting("UseIMAP"))) = 0 Then
                chkIMAP.Checked = False
            ElseIf Val(IIf(IsDBNull(rowMailManagerUtilitySetting("UseIMAP")), 0, rowMailManagerUtilitySetting("UseIMAP"))) = 1 Then
                chkIMAP.Checked = True
            End If
            txtPopHost.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("POP3Host")), "", rowMailManagerUtilitySetting("POP3Host"))
            txtPortNo.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("PortNumber")), "", rowMailManagerUtilitySetting("PortNumber"))
            txtUserID.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("LoginID")), "", rowMailManagerUtilitySetting("LoginID"))
            txtPasward.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("UserPassword")), "", rowMailManagerUtilitySetting("UserPassword"))
            txtAdditionalEmail.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("AdditionalEmail")), "", rowMailManagerUtilitySetting("AdditionalEmail"))
            ' A null PrefixFileNo becomes "", and Val("") is 0, so the box ends up unchecked.
            If Val(IIf(IsDBNull(rowMailManagerUtilitySetting("PrefixFileNo")), "", rowMailManagerUtilitySetting("PrefixFileNo"))) = 1 Then
                chkPrefixFileNo.Checked = True
            Else
                chkPrefixFileNo.Checked = False
            End If

            ' The stored text is applied only if it matches an item in cboRunUtility. Otherwise
            ' the selection is cleared.
            If cboRunUtility.Items.Contains(IIf(IsDBNull(rowMailManagerUtilitySetting("AutoRunText")), "", rowMailManagerUtilitySetting("AutoRunText"))) = True Then
                cboRunUtility.Text = IIf(IsDBNull(rowMailManagerUtilitySetting("AutoRunText")), "", rowMailManagerUtilitySetting("AutoRunText"))
            Else
                cboRunUtility.SelectedIndex = -1
            End If
        Else
            ' This no-row branch leaves chkSSL, txtComputerName and the mode radio buttons
            ' unchanged.
            mskDate.Text = "01/01/2016"
            chkIMAP.Checked = False
            txtPopHost.Text = ""
            txtPortNo.Text = ""
            txtUserID.Text = ""
            txtPasward.Text = ""
            txtAdditionalEmail.Text = ""
            chkPrefixFileNo.Checked = False
            cboRunUtility.SelectedIndex = -1
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmTDSMailManager : LoadMailManagerUtilitySetting " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub


    Private Sub btnSaveSetting_MouseHover(sender As Object, e As EventArgs) Handles btnSaveSetting.MouseHover
        ' The hover look borrows frmAssesseeIndex.btnImage's Image, and MouseLeave restores its
        ' BackgroundImage.
        btnSaveSetting.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveSetting_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveSetting.MouseLeave
        btnSaveSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Errors are ignored here, and the save shows its own messages. The launch therefore goes
    ''' ahead even when validation stops the save.
    ''' </summary>
    Private Sub btnRunUtility_Click(sender As Object, e As EventArgs) Handles btnRunUtility.Click
        On Error Resume Next

        btnSaveSetting_Click(sender, e)

        ' Starts the executable from the application's startup folder in a hidden window, with the
        ' path quoted so spaces survive. The arguments are a fixed key, 1, then 1 or 0 from
        ' blnClient, and for a client the name from txtComputerName.
        Call Shell(Chr(34) & System.Windows.Forms.Application.StartupPath & "\ValviMex2016.exe" & Chr(34) & " <UTILITY_LAUNCH_KEY> 1 " & IIf(blnClient = True, "1", "0") & " " & IIf(blnClient = True, txtComputerName.Text, ""), AppWinStyle.Hide)
    End Sub

    Private Sub btnRunUtility_MouseHover(sender As Object, e As EventArgs) Handles btnRunUtility.MouseHover
        btnRunUtility.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRunUtility_MouseLeave(sender As Object, e As EventArgs) Handles btnRunUtility.MouseLeave
        btnRunUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCloseSetting_MouseHover(sender As Object, e As EventArgs) Handles btnCloseSetting.MouseHover
        ' Uses the same hover image as the other buttons, taken from
        ' frmAssesseeIndex.btnImage.Image.
        btnCloseSetting.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
End Class
