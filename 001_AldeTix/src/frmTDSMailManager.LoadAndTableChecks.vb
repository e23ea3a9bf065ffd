' Sets up the TDS mail manager form and its register grid. On load it copies the look of
' frmAssesseeIndex onto its panels and buttons, then makes sure the settings table
' TDS_TDSMailManager and the register table TDS_TDSMailRegister exist. It fits the layout to the
' MDI parent and only then runs the name-list, register and utility-setting loads. For SQL Server
' each table check asks sys.Tables first and creates the table only if that query returns nothing;
' for MySQL it relies on CREATE TABLE IF NOT EXISTS. The grid handlers delete rows by the ID held
' in column 0, grow the sheet as the user advances, and clear unlocked cells. Failures are caught
' by On Error and shown in a message box instead of being thrown.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win
Partial Public Class frmTDSMailManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. Any error jumps to err_Renamed, which shows the message and
    ''' skips every later step. The two table checks trap their own errors, though, so a failed
    ''' table creation does not stop the loads that follow.
    ''' </summary>
    Private Sub frmTDSMailManager_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        Dim InputMapSprMailRegister As New FarPoint.Win.Spread.InputMap
        Dim SetMarLeft As Short, SetMarTop As Short

        ' Must come before the width calculations below, which read MdiParent.Width and would fail
        ' if no parent were set yet.
        MdiParent = MDIParent1
        ' Colour and background image come from frmAssesseeIndex so this form matches it. Each
        ' panel and group box gets the same image stretched to fit.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        grpMailReg.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpMailReg.BackgroundImageLayout = ImageLayout.Stretch

        grpMailDetail.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpMailDetail.BackgroundImageLayout = ImageLayout.Stretch

        grpUtilitySetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpUtilitySetting.BackgroundImageLayout = ImageLayout.Stretch
        '----------------------------------------------------------------------------------------------------------------------------
        blnShowTransaction = False

        ' Both table checks run before LoadNameList, LoadMailManagerRegister and
        ' LoadMailManagerUtilitySetting, so the tables exist by the time those calls run.
        checkTDSMailManagerSetting() 'Create Table Structure of Setting
        checkTableTDSMailRegister()  'Create Table Structure of Register

        ' Gets the key map the grid uses while it has focus and binds F2 with no modifier to
        ' StartEditing, so F2 opens the active cell for editing.
        InputMapSprMailRegister = sprMailRegister.GetInputMap(InputMapMode.WhenFocused)
        InputMapSprMailRegister.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' Starts with Panel2 in front and the utility-setting group hidden;
        ' btnUtilitySetting_Click is what shows that group.
        Panel2.Visible = True
        Panel2.BringToFront()
        grpUtilitySetting.Visible = False

        ' Widths follow the MDI parent. For example, a parent 1024 wide gives 994 for both group
        ' boxes and 974 for the grid and the mail body box, which stay 20 narrower than
        ' grpMailDetail.
        grpMailReg.Width = MdiParent.Width - 30
        grpMailDetail.Width = MdiParent.Width - 30
        sprMailRegister.Width = grpMailDetail.Width - 20
        richtxtMailBody.Width = grpMailDetail.Width - 20

        ' Copies the year selection text from cboFY on frmAssesseeIndex into this form's cboFY
        ' before the loads run.
        cboFY.Text = frmAssesseeIndex.cboFY.Text

        LoadNameList()
        LoadMailManagerRegister()
        LoadMailManagerUtilitySetting()
        '=========== Color(Tool Bar)
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' Toolbar buttons get the normal image here; the MouseHover and MouseLeave handlers later
        ' in this file swap between btnImage.Image and this BackgroundImage.
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteRow.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUserGuide.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefreshRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUtilitySetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCloseSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRunUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        radOutlook.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        radPopSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        '============== Margin
        Report.GetMargin("frmTDSMailManager", SetMarLeft, SetMarTop)
        ' SetMarLeft and SetMarTop start at 0 and show whatever Report.GetMargin leaves in them
        ' for this form's key.
        txtLeft.Text = CStr(SetMarLeft)
        txtTop.Text = CStr(SetMarTop)
        ' Cleared after the margin text boxes are filled, so the form opens with its margins
        ' marked unchanged.
        blnMarginChange = False
        ' Stops normal flow before the error label; without it every successful load would also
        ' show the error box.
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : frmTDSMailManager_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Makes sure TDS_TDSMailRegister exists. The path depends on blnIsMySql: SQL Server asks
    ''' sys.Tables first, while MySQL always sends a CREATE TABLE IF NOT EXISTS through
    ''' Connect.RunSql.
    ''' </summary>
    Private Sub checkTableTDSMailRegister()
        On Error GoTo err_Renamed
        ' Called before any command is built on cnTPTDS.
        DataGateway.CheckDatabaseConnection()

        Dim strSQL As String
        Dim cmdCheck As SqlClient.SqlCommand
        Dim drCheck As SqlClient.SqlDataReader

        Dim TableName As String
        TableName = "TDS_TDSMailRegister"
        If blnIsMySql = False Then
            ' Any row returned from sys.Tables for this name means the table already exists, so
            ' only HasRows is checked.
            strSQL = "Select * from sys.Tables where name ='" & TableName & "'"
            cmdCheck = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            drCheck = cmdCheck.ExecuteReader()
            If drCheck.HasRows Then
                ' The reader is closed on both branches before anything else runs on cnTPTDS. A
                ' SqlConnection without multiple active result sets refuses a new command while a
                ' reader is still open, so the CREATE below would fail otherwise.
                drCheck.Close()
                cmdCheck = Nothing
                Exit Sub
            Else
                drCheck.Close()
                cmdCheck = Nothing

                ' SQL Server schema: ID is an identity starting at 1 and the clustered primary
                ' key. Dates such as ReceiptDate and ReturnDate are stored as nvarchar(30) text,
                ' and the free-text fields use nvarchar(max).
                strSQL = "CREATE TABLE [dbo].[" & TableName & "](" & _
                         "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                         "[AssesseeNo] [bigint] NULL," & _
                         "[ReceiptDate] [nvarchar](30) NULL," & _
                         "[Assessee_Name] [nvarchar](max) NULL," & _
                         "[TAN] [nvarchar](20) NULL," & _
                         "[MailType] [nvarchar](max) NULL," & _
                         "[MailSubject] [nvarchar](max) NULL," & _
                         "[MailBody] [nvarchar](max) NULL," & _
                         "[FY] [nvarchar](50) NULL," & _
                         "[Quarter] [nvarchar](10) NULL," & _
                         "[FormType] [nvarchar](50) NULL," & _
                         "[ReturnDate] [nvarchar](30) NULL," & _
                         "[Attachment] [nvarchar](max) NULL," & _
                         "[FileName] [nvarchar](max) NULL," & _
                         "[ActionTaken] [nvarchar](max) NULL," & _
                         "[Remark] [nvarchar](max) NULL," & _
                         "[HashCode] [nvarchar](max) NULL," & _
                         "[FileNo] [nvarchar](50) NULL," & _
                         "CONSTRAINT [PK_" & TableName & "] PRIMARY KEY CLUSTERED (" & _
                         "[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                         ") ON [PRIMARY]"
                ' Only reached when the table was not found, so a second load of the form does not
                ' try to create it again.
                cmdCheck = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmdCheck.ExecuteNonQuery()
                cmdCheck = Nothing
            End If
        Else
            ' MySQL branch: IF NOT EXISTS makes repeating this call harmless, so no existence
            ' query is needed. Columns match the SQL Server layout, except that the free-text
            ' fields are capped at 500 characters instead of max and ID uses AUTO_INCREMENT.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & TableName & "(" & _
                         "ID bigint NOT NULL AUTO_INCREMENT," & _
                         "AssesseeNo bigint NULL," & _
                         "ReceiptDate nvarchar(30) NULL," & _
                         "Assessee_Name nvarchar(500) NULL," & _
                         "TAN nvarchar(20) NULL," & _
                         "MailType nvarchar(500) NULL," & _
                         "MailSubject nvarchar(500) NULL," & _
                         "MailBody nvarchar(500) NULL," & _
                         "FY nvarchar(50) NULL," & _
                         "Quarter nvarchar(10) NULL," & _
                         "FormType nvarchar(50) NULL," & _
                         "ReturnDate nvarchar(30) NULL," & _
                         "Attachment nvarchar(500) NULL," & _
                         "FileName nvarchar(500) NULL," & _
                         "ActionTaken nvarchar(500) NULL," & _
                         "Remark nvarchar(500) NULL," & _
                         "HashCode nvarchar(500) NULL," & _
                         "FileNo nvarchar(50) NULL ," & _
                         "PRIMARY KEY (`ID`)" & _
                         ");"
            Connect.RunSql(strSQL)
        End If
        ' Keeps successful runs out of the error handler below.
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager: checkMailManager " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Same pattern as checkTableTDSMailRegister, but for the settings table TDS_TDSMailManager,
    ''' using the TaxPro_TDS-qualified flag and connection.
    ''' </summary>
    Private Sub checkTDSMailManagerSetting()
        On Error GoTo err_Renamed
        DataGateway.CheckDatabaseConnection()
        Dim strSQL As String
        Dim cmdCheck As SqlClient.SqlCommand
        Dim drCheck As SqlClient.SqlDataReader
        Dim TableName As String
        TableName = "TDS_TDSMailManager"
        If TaxPro_TDS.blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & TableName & "'"
            cmdCheck = New SqlClient.SqlCommand(strSQL, TaxPro_TDS.cnTPTDS)
            ' As in the register check, a non-empty result from sys.Tables means the table is
            ' already there and the method returns straight away.
            drCheck = cmdCheck.ExecuteReader()
            If drCheck.HasRows Then
                drCheck.Close()
                cmdCheck = Nothing
                Exit Sub
            Else
                drCheck.Close()
                cmdCheck = Nothing

                ' Settings schema: SettingFlag, UseSSL, UseIMAP and PrefixFileNo are tinyint
                ' columns, PortNumber is bigint, and the POP3 host, login and password are stored
                ' as nvarchar text.
                strSQL = "CREATE TABLE [dbo].[" & TableName & "](" & _
                         "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                         "[SearchDate] [nvarchar](20) NULL," & _
                         "[SettingFlag] [tinyint] NULL," & _
                         "[Pop3Host] [nvarchar](150) NULL," & _
                         "[PortNumber] [bigint] NULL," & _
                         "[LoginID] [nvarchar](50) NULL," & _
                         "[UserPassword] [nvarchar](50) NULL," & _
                         "[AutoRunText] [nvarchar](50) NULL," & _
                         "[ComputerName] [nvarchar](max) NULL," & _
                         "[UseSSL] [tinyint] NULL," & _
                         "[AdditionalEmail] [nvarchar](max) NULL," & _
                         "[UseIMAP] [tinyint] NULL," & _
                         "[PrefixFileNo] [tinyint] NULL," & _
                         "CONSTRAINT [PK_" & TableName & "] PRIMARY KEY CLUSTERED (" & _
                         "[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                         ") ON [PRIMARY]"
                cmdCheck = New SqlClient.SqlCommand(strSQL, TaxPro_TDS.cnTPTDS)
                cmdCheck.ExecuteNonQuery()
                cmdCheck = Nothing
            End If
        Else
            ' MySQL equivalent of the settings table, again idempotent through IF NOT EXISTS, with
            ' ComputerName and AdditionalEmail capped at 500.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & TableName & "(" & _
                         "ID bigint NOT NULL AUTO_INCREMENT," & _
                         "SearchDate nvarchar(20) NULL," & _
                         "SettingFlag tinyint NULL," & _
                         "Pop3Host nvarchar(150) NULL," & _
                         "PortNumber bigint NULL," & _
                         "LoginID nvarchar(50) NULL," & _
                         "UserPassword nvarchar(50) NULL," & _
                         "AutoRunText nvarchar(50) NULL," & _
                         "ComputerName nvarchar(500) NULL," & _
                         "UseSSL tinyint NULL," & _
                         "AdditionalEmail nvarchar(500) NULL," & _
                         "UseIMAP tinyint NULL," & _
                         "PrefixFileNo tinyint NULL ," & _
                         "PRIMARY KEY (`ID`)" & _
                         ");"
            Connect.RunSql(strSQL)
        End If
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager: checkMailManagerUtilitySetting " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub PreviewPrintSheeetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheeetToolStripMenuItem.Click
        ' Prints the register grid with an empty first text argument and "TaxPro e-TDS" as the
        ' last argument; btnPreview_Click makes the same call.
        PrintSpreadSheet(sprMailRegister, "", "TaxPro e-TDS")
    End Sub
    ''' <summary>
    ''' Context-menu delete for the active grid row, after a Yes/No confirmation.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo err_Renamed
        Dim strDelete As String
        Dim lngIDNo As Long

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Column 0 holds the database ID. Val turns it into a number: "15" gives 15, and an
            ' empty or non-numeric cell gives 0.
            lngIDNo = Val(sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 0).Value)
            ' A positive ID means the row was stored, so the DELETE runs before the grid row is
            ' removed. Otherwise the row was never saved and only the grid row goes.
            If lngIDNo > 0 Then
                strDelete = "Delete From TDS_TDSMailRegister Where ID =" & lngIDNo.ToString
                Connect.RunSql(strDelete)
                sprMailRegister_Sheet1.RemoveRows(sprMailRegister_Sheet1.ActiveRowIndex, 1)
            Else
                sprMailRegister_Sheet1.RemoveRows(sprMailRegister_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' When the user moves forward past the end of the sheet, one row is added, so entry can keep
    ''' going. For example, 10 rows become 11.
    ''' </summary>
    Private Sub sprMailRegister_Advance(sender As Object, e As AdvanceEventArgs) Handles sprMailRegister.Advance
        If e.AdvanceNext Then
            sprMailRegister_Sheet1.RowCount = sprMailRegister_Sheet1.RowCount + 1
        End If
    End Sub
    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and
    ''' neither its column nor the cell itself is locked. Other keys pass through untouched.
    ''' </summary>
    Private Sub sprMailRegister_KeyDown(sender As Object, e As KeyEventArgs) Handles sprMailRegister.KeyDown
        On Error GoTo err_Renamed
        Dim xRowIndex As Integer
        Dim xColIndex As Integer

        xRowIndex = sprMailRegister_Sheet1.ActiveRowIndex
        xColIndex = sprMailRegister_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' The column lock is tested here and the cell lock on the next line, because a cell
            ' can be locked inside an unlocked column.
            If sprMailRegister_Sheet1.IsSelected(xRowIndex, xColIndex) And sprMailRegister_Sheet1.Columns(xColIndex).Locked = False Then
                If sprMailRegister_Sheet1.Cells(xRowIndex, xColIndex).Locked = False Then
                    sprMailRegister_Sheet1.Cells(xRowIndex, xColIndex).ResetText()
                End If
            End If
        End If
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : sprMailRegister_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Hover handlers show btnImage.Image while the pointer is over a button; the matching
    ''' MouseLeave handler puts back the BackgroundImage set during load. The same pair repeats for
    ''' each toolbar button below.
    ''' </summary>
    Private Sub btnUtilitySetting_MouseHover(sender As Object, e As EventArgs) Handles btnUtilitySetting.MouseHover
        btnUtilitySetting.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnUtilitySetting_MouseLeave(sender As Object, e As EventArgs) Handles btnUtilitySetting.MouseLeave
        btnUtilitySetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnRefreshRegister_MouseHover(sender As Object, e As EventArgs) Handles btnRefreshRegister.MouseHover
        btnRefreshRegister.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnRefreshRegister_MouseLeave(sender As Object, e As EventArgs) Handles btnRefreshRegister.MouseLeave
        btnRefreshRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnExportToExcel_MouseHover(sender As Object, e As EventArgs) Handles btnExportToExcel.MouseHover
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnExportToExcel_MouseLeave(sender As Object, e As EventArgs) Handles btnExportToExcel.MouseLeave
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnDeleteRow_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteRow.MouseHover
        btnDeleteRow.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDeleteRow_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteRow.MouseLeave
        btnDeleteRow.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnDeleteAll_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseHover
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDeleteAll_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseLeave
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnUserGuide_MouseHover(sender As Object, e As EventArgs) Handles btnUserGuide.MouseHover
        btnUserGuide.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnUserGuide_MouseLeave(sender As Object, e As EventArgs) Handles btnUserGuide.MouseLeave
        btnUserGuide.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Toolbar version of the row delete. It follows the same ID rule as the context-menu handler,
    ''' but checks the database connection just before running the DELETE.
    ''' </summary>
    Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click
        On Error GoTo err_Renamed
        Dim strDelete As String
        Dim lngIDNo As Long

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            lngIDNo = Val(sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 0).Value)
            ' Example: column 0 reads "42", so the row with ID 42 is deleted from
            ' TDS_TDSMailRegister and then row 42's grid line is removed. A blank cell only
            ' removes the grid line.
            If lngIDNo > 0 Then
                DataGateway.CheckDatabaseConnection()
                strDelete = "Delete From TDS_TDSMailRegister Where ID =" & lngIDNo.ToString
                Connect.RunSql(strDelete)
                sprMailRegister_Sheet1.RemoveRows(sprMailRegister_Sheet1.ActiveRowIndex, 1)
            Else
                sprMailRegister_Sheet1.RemoveRows(sprMailRegister_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Brings the utility-setting group to the front and reloads its values each time it opens, so
    ''' they reflect what is stored. The group is then placed at (7, 44) and sized 842 by 426.
    ''' </summary>
    Private Sub btnUtilitySetting_Click(sender As Object, e As EventArgs) Handles btnUtilitySetting.Click
        On Error GoTo err_Renamed
        grpUtilitySetting.Visible = True
        grpUtilitySetting.BringToFront()
        LoadMailManagerUtilitySetting()
        grpUtilitySetting.Left = 7
        grpUtilitySetting.Top = 44
        grpUtilitySetting.Width = 842
        grpUtilitySetting.Height = 426
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : btnUtilitySetting_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Same print call as the context-menu preview item.
        PrintSpreadSheet(sprMailRegister, "", "TaxPro e-TDS")
    End Sub
    ''' <summary>
    ''' After confirmation, deletes every row in TDS_TDSMailRegister with no WHERE clause.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        On Error GoTo err_Renamed
        Dim strDelete As String
        If MsgBox("Do you want to delete all rows?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strDelete = "Delete From TDS_TDSMailRegister"
            Connect.RunSql(strDelete)
            ' Setting RowCount to 0 drops all grid rows and their contents. Setting it to 10 then
            ' leaves ten empty rows ready for new entries.
            sprMailRegister_Sheet1.RowCount = 0
            sprMailRegister_Sheet1.RowCount = 10
        End If
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Saving is done entirely by SaveMailManagerRegister. Any error it raises that it does not
    ''' trap itself ends up in this handler's message box.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo err_Renamed
        SaveMailManagerRegister()
        Exit Sub
err_Renamed:
        MsgBox("Error at frmTDSMailManager : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
End Class
