' Helpers for a TDS module. They screen a PAN list into valid and invalid output files, and size
' combo drop-down lists to fit their longest item. They create the user-level, user-group and
' user-management tables on SQL Server or MySQL when absent, and look up permissions for the
' logged-in user. They also start a mail manager process on open or close, and check a TAN against
' an online lookup page. The routines share module state: the connection cnTPTDS, the blnIsMySql
' flag that picks the SQL dialect and reader helpers, strAccessLevel and strAppLoginUserName, and
' strMarkInvalidPANList, which ProcessPANNew rebuilds for other code to read. The permission
' lookups call their table-check routine first, so the SELECT always runs against a table that
' exists.
Imports System.Security.Permissions
Imports System.IO
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports SHDocVw
Imports System.Security.Cryptography
Imports System.Web
Partial Module GalreRen_TDS


    ''' <summary>
    ''' Reads PANList.txt from the per-computer temp folder (computer name plus "-1") line by line
    ''' and sorts each line into the valid or invalid outputs. Returns True only when the whole loop
    ''' and the first set of closes finish. Any error shows a message, and the function returns
    ''' False after the shared cleanup.
    ''' </summary>
    Public Function ProcessPANNew(Optional ByVal blnForm As Boolean = False) As Boolean
        On Error GoTo EH
        ' Rebuilt on every run as a quoted, comma-separated list of invalid PANs, for example
        ' 'AAAAA1111A','BBBBB2222B'.
        strMarkInvalidPANList = ""
        Dim blnAns As Boolean = False
        ' File numbers 5, 6 and 7 are fixed, so they must not be open elsewhere when this runs. If
        ' the temp folder is missing, FileOpen raises and the handler returns False.
        FileOpen(5, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName + "-1\ValidPAN.txt", OpenMode.Output)     'valid pans
        FileOpen(6, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName + "-1\InValidPAN.txt", OpenMode.Output)  'non repeating invalid pans
        FileOpen(7, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName + "-1\InValidPANNAME.txt", OpenMode.Output) '10 character PAN + vbtab + Name


        Dim objSR As StreamReader
        objSR = New StreamReader(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName + "-1\PANList.txt")

        Dim strValidPANList As String = ""
        Dim strInValidPANList As String = ""


        While objSR.EndOfStream = False
            ' Keeps the UI responsive during long files, which also lets other UI events run while
            ' the files are open.
            Windows.Forms.Application.DoEvents()

            Dim strLine As String = objSR.ReadLine
            Dim strPAN As String

            ' The PAN is the first ten characters of the line. A shorter line is used whole, so a
            ' malformed line is still checked and reported.
            If strLine.Length >= 10 Then
                strPAN = strLine.Substring(0, 10)
            Else
                strPAN = strLine
            End If

            Dim blnPanValue As Boolean = False

            If Not strValidPANList.Contains(strPAN) = True Then
                ' A PAN already found invalid is treated as invalid again without calling the
                ' checker, so each distinct invalid PAN is checked only once.
                If strInValidPANList.Contains(strPAN) = True Then
                    blnPanValue = False
                Else
                    ' With blnForm set, the external check is skipped and every PAN counts as
                    ' invalid, so every distinct PAN lands in the invalid outputs.
                    If blnForm = True Then
                        blnPanValue = False
                    Else
                        blnPanValue = PANValidation.CheckPANExist(strPAN)
                    End If
                End If
            End If

            ' Valid lines go to ValidPAN.txt. Only invalid PANs are collected in this loop, so a
            ' valid PAN that repeats is written once per occurrence.
            If blnPanValue = True Then
                If strValidPANList.Contains(strPAN) = False Then
                    PrintLine(5, strLine)
                End If
            Else
                ' Only the first occurrence of an invalid PAN is recorded. For input X, Y, X, all
                ' invalid, InValidPANNAME.txt gets the X and Y lines, and the caret list becomes
                ' "X^Y".
                If strInValidPANList.Contains(strPAN) = False Then
                    PrintLine(7, strLine)
                    If strInValidPANList = "" Then
                        strInValidPANList = strPAN
                    Else
                        strInValidPANList = strInValidPANList & "^" & strPAN
                    End If
                    If strMarkInvalidPANList = "" Then
                        strMarkInvalidPANList = "'" & strPAN & "'"
                    Else
                        strMarkInvalidPANList = strMarkInvalidPANList & ",'" & strPAN & "'"
                    End If

                End If
            End If

        End While
        ' Writes the caret-joined list of distinct invalid PANs as a single line, or an empty line
        ' when none were found.
        PrintLine(6, strInValidPANList)
        FileClose(5)
        FileClose(6)
        FileClose(7)
        blnAns = True
' Cleanup runs on both the success and error paths. Resume Next lets the second close of files 5
' to 7, and a reader that never opened, pass without raising.
EL:     On Error Resume Next
        objSR.Close()
        FileClose(5)
        FileClose(6)
        FileClose(7)
        Return blnAns
EH:
        MsgBox("TaxProTDS - ProcessPANNew " & vbCrLf & Err.Description)
        blnAns = False
        Resume EL
    End Function
    ''' <summary>
    ''' Widens an existing spread combo cell's list to fit its widest item, measured in the spread's
    ''' font. The minimum is 170 and 70 is added as padding: a widest item of 200 gives 270, and all
    ''' items under 170 give 240. A cell that is not a combo is left untouched.
    ''' </summary>
    Public Sub SetExistingComboDropDownWidth(ByVal spread As FarPoint.Win.Spread.FpSpread, ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal row As Integer, ByVal col As Integer)
        Dim cbo As FarPoint.Win.Spread.CellType.ComboBoxCellType = TryCast(sheet.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType)
        If cbo Is Nothing Then Exit Sub
        Dim maxWidth As Integer = 170
        Using g As System.Drawing.Graphics = spread.CreateGraphics()
            For Each item In cbo.Items
                Dim width As Integer = CInt(g.MeasureString(item.ToString, spread.Font).Width)
                If width > maxWidth Then maxWidth = width
            Next
        End Using
        cbo.ListWidth = maxWidth + 70   ' add padding
        ' Reassigns the cell type so the sheet picks up the changed ListWidth.
        sheet.Cells(row, col).CellType = cbo
    End Sub
    ''' <summary>
    ''' Sets the drop-down to the widest of the control's own width and each item's measured text
    ''' width, plus 20. A 120-wide box whose longest item measures 150 gets 170, and one with only
    ''' short items gets 140.
    ''' </summary>
    Public Sub SetComboDropDownWidth(ByVal cbo As ComboBox)
        Dim maxWidth As Integer = cbo.Width
        Using g As System.Drawing.Graphics = cbo.CreateGraphics()
            For Each item In cbo.Items
                Dim width As Integer = CInt(g.MeasureString(item.ToString, cbo.Font).Width)
                If width > maxWidth Then maxWidth = width
            Next
        End Using
        cbo.DropDownWidth = maxWidth + 20   ' add padding so last item isn't clipped
    End Sub
    ''' <summary>
    ''' Creates TDS_UserLevel (level name, module name, permission) when the catalog query finds no
    ''' such table, and returns early when it exists. On MySQL, ModuleName is limited to 500
    ''' characters, while SQL Server allows max.
    ''' </summary>
    Public Sub checkUserLevelTable()
        On Error GoTo EH
        Dim mDBName As String = "TDS_UserLevel"

        ' Called before the catalog query, which runs directly on cnTPTDS.
        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            Dim strSql As String
            Dim rdrUserData As SqlDataReader
            Dim cmdDataUser As SqlCommand
            strSql = "Select * from sys.Tables where name ='" & mDBName & "'"
            cmdDataUser = New SqlCommand(strSql, cnTPTDS)
            rdrUserData = cmdDataUser.ExecuteReader
            ' The reader is closed on both branches before any further command runs on the same
            ' connection.
            If rdrUserData.HasRows Then
                rdrUserData.Close()
                cmdDataUser = Nothing
                Exit Sub
            Else
                rdrUserData.Close()
                cmdDataUser = Nothing
            End If

            strSql = "CREATE TABLE [dbo].[TDS_UserLevel](" & _
              "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
              "	[LevelName] [nvarchar](50) NULL," & _
              "[ModuleName] [nvarchar](max) NULL," & _
              "	[UserPermission] [nvarchar](50) NULL," & _
            " CONSTRAINT [PK_TDS_UserLevel] PRIMARY KEY CLUSTERED " & _
            "(" & _
              "	[ID] ASC" & _
              ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
              ") ON [PRIMARY]"

            cmdDataUser = New SqlCommand(strSql, cnTPTDS)
            cmdDataUser.ExecuteNonQuery()
            cmdDataUser = Nothing

        Else

            Dim strSql As String = "Select * From information_schema.tables Where table_schema = '" & strMySQLDBname & "' AND table_name ='" & mDBName & "'"
            Dim rdrData As MySql.Data.MySqlClient.MySqlDataReader

            rdrData = GetReaderMysql(strSql)

            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
            End If


            ' IF NOT EXISTS plus RunSqlResumeNext keeps a concurrent creation from stopping this
            ' routine.
            strSql = "CREATE TABLE If Not EXISTS TDS_UserLevel( " & _
                "ID bigint Not NULL AUTO_INCREMENT," & _
                "LevelName  nvarchar(50) NULL," & _
                "ModuleName nvarchar (500)," & _
                "UserPermission nvarchar (50)," & _
                "PRIMARY KEY (`ID`))"

            RunSqlResumeNext(strSql)

        End If

EL:     Exit Sub
EH:
        MsgBox("Error at frmUserManagement : checkUserLevelTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EL
    End Sub
    ''' <summary>
    ''' Same check-then-create pattern for TDS_UserGroup, which holds one row per user and group
    ''' pair, but through the GetReader and RunSqlResumeNext helpers rather than raw commands.
    ''' </summary>
    Public Sub checkUserGroupTable()
        On Error GoTo EH
        Dim mDBName As String = "TDS_UserGroup"

        If blnIsMySql = False Then
            Dim strSql As String = "Select * from sys.Tables where name ='" & mDBName & "'"
            Dim rdrData As SqlDataReader

            rdrData = GetReader(strSql)

            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
            End If

            strSql = "CREATE TABLE [dbo].[TDS_UserGroup](" & _
            "	[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
            "	[UserName] [nvarchar](50) NULL," & _
            "	[GroupName] [nvarchar](max) NULL," & _
            "	CONSTRAINT [PK_TDS_UserGroup] PRIMARY KEY CLUSTERED " & _
            "(" & _
            "	[ID] ASC" & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
            ") ON [PRIMARY]"

            ' Runs the CREATE through RunSqlResumeNext rather than its own command.
            RunSqlResumeNext(strSql)
        Else

            Dim strSql As String = "Select * From information_schema.tables Where table_schema = '" & strMySQLDBname & "' AND table_name ='" & mDBName & "'"
            Dim rdrData As MySql.Data.MySqlClient.MySqlDataReader

            rdrData = GetReaderMysql(strSql)

            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
            End If


            strSql = "CREATE TABLE If Not EXISTS TDS_UserGroup( " & _
                "ID bigint Not NULL AUTO_INCREMENT," & _
                "UserName  nvarchar(50) NULL," & _
                "GroupName nvarchar (500)," & _
                "PRIMARY KEY (`ID`))"

            RunSqlResumeNext(strSql)

        End If

EL:     Exit Sub
EH:
        MsgBox("Error at frmUserManagement : checkUserGroupTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EL
    End Sub
    ''' <summary>
    ''' Same pattern for TDS_UserManagement, which holds user name, password, level and the
    ''' assessee-deletion flag and password. Column sizes differ by backend: AssesseeDeletion is 3
    ''' characters on SQL Server and 100 on MySQL.
    ''' </summary>
    Public Sub checkUserManagementTable()
        On Error GoTo EH
        Dim mDBName As String = "TDS_UserManagement"

        If blnIsMySql = False Then
            Dim strSql As String
            Dim rdrData As SqlDataReader
            Dim cmd As SqlCommand
            strSql = "Select * from sys.Tables where name ='" & mDBName & "'"
            cmd = New SqlCommand(strSql, cnTPTDS)
            rdrData = cmd.ExecuteReader
            If rdrData.HasRows Then
                rdrData.Close()
                cmd = Nothing
                Exit Sub
            Else
                rdrData.Close()
                cmd = Nothing
            End If


            strSql = "CREATE TABLE [dbo].[TDS_UserManagement](" & _
            "	[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
            "	[UserName] [nvarchar](50) NULL," & _
            "	[UserPassword] [nvarchar](max) NULL," & _
            "	[UserLevel] [nvarchar](max) NULL," & _
            "	[AssesseeDeletion] [nvarchar](3) NULL," & _
            "	[DeletionPassword] [nvarchar](max) NULL," & _
            " CONSTRAINT [PK_TDS_UserManagement] PRIMARY KEY CLUSTERED " & _
            "(" & _
            "	[ID] ASC" & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
            ") ON [PRIMARY]"

            cmd = New SqlCommand(strSql, cnTPTDS)
            cmd.ExecuteNonQuery()

        Else

            Dim strSql As String = "Select * From information_schema.tables Where table_schema = '" & strMySQLDBname & "' AND table_name ='" & mDBName & "'"
            Dim rdrData As MySql.Data.MySqlClient.MySqlDataReader

            rdrData = GetReaderMysql(strSql)

            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
            End If


            strSql = "CREATE TABLE If Not EXISTS TDS_UserManagement( " & _
                "ID bigint Not NULL AUTO_INCREMENT," & _
                "UserName  nvarchar(50) NULL," & _
                "UserPassword nvarchar (500)," & _
                "UserLevel nvarchar (100)," & _
                "AssesseeDeletion nvarchar (100)," & _
                "DeletionPassword nvarchar (100)," & _
                "PRIMARY KEY (`ID`))"

            RunSqlResumeNext(strSql)

        End If

EL:     Exit Sub
EH:
        MsgBox("Error at frmUserManagement : checkUserManagementTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EL
    End Sub
    ''' <summary>
    ''' Returns the UserPermission text for the current strAccessLevel and the given module. It
    ''' returns "" when either is empty, when no row matches, or when the column is NULL, and reads
    ''' only the first matching row. After an error, control leaves through the Exit Function at the
    ''' label, not the Return.
    ''' </summary>
    Public Function GetModulePermission(ByVal strModuleName As String) As String
        On Error GoTo EH
        If strAccessLevel = "" Or strModuleName = "" Then Return ""
        Dim mUserPermission As String
        checkUserLevelTable()

        ' Escapes quotes per dialect: on SQL Server a level such as O'Neil becomes O''Neil, and on
        ' MySQL MySqlHelper.EscapeString is used.
        Dim strLevelValue As String = If(blnIsMySql, MySql.Data.MySqlClient.MySqlHelper.EscapeString(strAccessLevel), strAccessLevel.Replace("'", "''"))
        Dim strModuleValue As String = If(blnIsMySql, MySql.Data.MySqlClient.MySqlHelper.EscapeString(strModuleName), strModuleName.Replace("'", "''"))

        Dim mstrSql As String = "Select UserPermission from TDS_UserLevel Where LevelName = '" & strLevelValue & "' " & _
        " And ModuleName ='" & strModuleValue & "' "

        If blnIsMySql = False Then
            Dim rdr As SqlDataReader
            rdr = GetReader(mstrSql)
            If rdr.Read Then
                mUserPermission = IIf(IsDBNull(rdr.Item("UserPermission")) = True, "", rdr.Item("UserPermission"))
            Else
                mUserPermission = ""
            End If
            rdr.Close()
        Else
            Dim rdr As MySql.Data.MySqlClient.MySqlDataReader
            rdr = GetReaderMysql(mstrSql)
            If rdr.Read Then
                mUserPermission = IIf(IsDBNull(rdr.Item("UserPermission")) = True, "", rdr.Item("UserPermission"))
            Else
                mUserPermission = ""
            End If
            rdr.Close()


        End If

        Return mUserPermission
EL:     Exit Function
EH:
        MsgBox("Module - TaxPro TDS - GetModulePermission :-" & Err.Description)
        Resume EL
    End Function
    ''' <summary>
    ''' Builds a quoted, comma-separated list of every group the logged-in user belongs to, in table
    ''' order. Two rows, Admin and Audit, give 'Admin', 'Audit'. It returns "" when there is no
    ''' login name or no rows, and the label returns whatever was built before an error.
    ''' </summary>
    Public Function GetGroupPermission() As String
        On Error GoTo EH
        Dim strGroupPermission As String
        Dim mChargeIDNo As Integer

        If strAppLoginUserName = "" Then Return ""

        checkUserGroupTable()
        Dim ds2 As New DataSet
        Dim mStrSql As String
        Dim tb2 As DataTable
        Dim mChargedr2 As DataRow
        mChargeIDNo = 0

        If blnIsMySql = False Then
            mStrSql = "Select GroupName from [TDS_UserGroup] Where UserName = '" & strAppLoginUserName.Replace("'", "''") & "' "
        Else
            mStrSql = "Select GroupName from TDS_UserGroup Where UserName = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strAppLoginUserName) & "' "
        End If

        tb2 = GetTable(mStrSql)
        If tb2.Rows.Count = 0 Then
            strGroupPermission = ""
        Else
            ' The first group is written without a leading separator, and each later one is
            ' prefixed with ", ".
            For mChargeIDNo = 0 To tb2.Rows.Count - 1
                mChargedr2 = tb2.Rows(mChargeIDNo)
                If strGroupPermission = "" Then
                    strGroupPermission = "'" & mChargedr2.Item("GroupName").ToString() & "'"
                Else
                    strGroupPermission = strGroupPermission & ", '" & mChargedr2.Item("GroupName").ToString() & "'"
                End If
            Next
        End If
        tb2.Dispose()
EL:     Return strGroupPermission
EH:
        MsgBox("Module - TaxPro TDS - GetGroupPermission :-" & Err.Description)
        Resume EL
    End Function
    ''' <summary>
    ''' Only "Open" or "Close" does anything. Reads the first AutoRunText row and starts the mail
    ''' manager hidden when the setting matches the event. Resume Next means any failure, such as a
    ''' missing table or executable, is passed over silently.
    ''' </summary>
    Public Sub AutoRunMailManager(ByVal strOpenClose As String)
        On Error Resume Next
        If strOpenClose = "Open" Or strOpenClose = "Close" Then
            If CheckTableExist("TDS_TDSMailManager") = True Then
                Dim mAutoRunText As String
                Dim CmdMailManager As New SqlClient.SqlCommand
                Dim mstrSql As String
                Dim rdrMailManager As SqlClient.SqlDataReader

                mstrSql = "Select AutoRunText From [TDS_TDSMailManager]"
                CmdMailManager = New SqlClient.SqlCommand(mstrSql, cnTPTDS)
                rdrMailManager = CmdMailManager.ExecuteReader
                If rdrMailManager.Read = True Then
                    ' The running-process check comes before the setting is read, so a second
                    ' instance is never started on this machine.
                    If Process.GetProcessesByName("ValviMex2016", My.Computer.Name).Length > 0 Then
                        rdrMailManager.Close()
                        CmdMailManager = Nothing
                        Exit Sub
                    End If
                    mAutoRunText = rdrMailManager.Item("AutoRunText").ToString()
                    If mAutoRunText = "When s/w is open" And strOpenClose = "Open" Then
                        ' Arguments are the key, "1", the client flag as "1" or "0", and this
                        ' computer's name on a client or an empty argument otherwise. The open and
                        ' close cases pass the same arguments.
                        Shell("""" & Application.StartupPath & "\ValviMex2016.exe"" " & "<MailManagerKey>" & " " & "1" & " " & CStr(IIf(blnClient = True, "1", "0")) & " " & CStr(IIf(blnClient = True, My.Computer.Name, "")), AppWinStyle.Hide)
                    ElseIf mAutoRunText = "When s/w is closed" And strOpenClose = "Close" Then
                        Shell("""" & Application.StartupPath & "\ValviMex2016.exe"" " & "<MailManagerKey>" & " " & "1" & " " & CStr(IIf(blnClient = True, "1", "0")) & " " & CStr(IIf(blnClient = True, My.Computer.Name, "")), AppWinStyle.Hide)
                    End If
                End If
                rdrMailManager.Close()
                CmdMailManager = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drives an off-screen browser window through the online TAN form. It enters the TAN, sets the
    ''' category, reads the element "flag", closes the window, and maps known messages to a result.
    ''' Inactive TANs and TANs reported as already in use count as valid. Any other text falls back
    ''' to the offline CheckTAN.
    ''' </summary>
    Public Function CheckTANOnline(ByVal strTAN As String, ByVal blnShowMessage As Boolean) As Boolean
        ' With Resume Next, a failed page step is skipped instead of aborting, so a broken page
        ' usually ends up in the offline fallback.
        On Error Resume Next
        Dim blnValidTAN As Boolean = False
        Dim retTAN As String
        ' The window is made visible but only 10 by 10 and placed off-screen, so the page can take
        ' focus for the keystrokes below.
        Dim exp1 As New SHDocVw.InternetExplorer
        With exp1
            .Visible = True
            .Width = 10
            .Height = 10
            .Left = -200
            .Top = -200
        End With
        With exp1
            ' The page posts back after each field change, so every step below waits first for
            ' Busy to clear and then for READYSTATE_COMPLETE before touching the document. The
            ' tests sit at the loops' ends, so a closed window, whose reads raise errors, ends them.
            .Navigate("https://onlineservices.tin.egov-nsdl.com/TIN/inputPageForOrgDetails.do;jsessionid=2CC4204A963FCD6519CF9AB649FA25AC.tomcat4")
            Do
                Windows.Forms.Application.DoEvents()
            Loop While .Busy
            Do
                Windows.Forms.Application.DoEvents()
            Loop Until .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            .Document.Forms("organisationDetailsForm").elements("tanOfOrg").Value = strTAN
            ' The field is focused before SendKeys because the TAB goes to whichever window is
            ' active.
            .Document.Forms("organisationDetailsForm").elements("tanOfOrg").focus() 'enters tan
            .Document.Forms("organisationDetailsForm").elements("tanOfOrg").LostFocus() 'enters tan
            SendKeys.Send("{TAB}")
            ' The short pause gives the post-back time to start, so the Busy loop below has
            ' something to wait for.
            Sleep(100)

            Do
                Windows.Forms.Application.DoEvents()
            Loop While .Busy
            Do
                Windows.Forms.Application.DoEvents()
            Loop Until .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            ' Setting the category triggers another post-back, hence the waits before and after
            ' focusing it.
            .Document.Forms("organisationDetailsForm").elements("category").Value = "K"
            Do
                Windows.Forms.Application.DoEvents()
            Loop While .Busy
            Do
                Windows.Forms.Application.DoEvents()
            Loop Until .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE

            .Document.Forms("organisationDetailsForm").elements("category").focus()
            Sleep(100)
            Do
                Windows.Forms.Application.DoEvents()
            Loop While .Busy
            Do
                Windows.Forms.Application.DoEvents()
            Loop Until .ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            ' Cleared first so a failed read leaves an empty string, which falls to the offline
            ' check.
            retTAN = ""
            retTAN = .Document.GetElementById("flag").innertext
            .Quit()
            .Stop()
            ' Asterisks and padding are stripped before the exact comparison, so "* Message : Tan
            ' is Valid *" becomes "Message : Tan is Valid".
            retTAN = retTAN.Replace("*", "").Trim
            ' Matching is exact and case-sensitive. Any change in the page's wording falls through
            ' to Case Else.
            Select Case retTAN
                Case "Message : TAN is not present in DATABASE."
                    blnValidTAN = False
                    If blnShowMessage = True Then MsgBox("TAN is not present in Income Tax Department DATABASE.")
                Case "Message : Status of TAN is Inactive as per Income Tax Department. Kindly contact your Assessing officer."
                    blnValidTAN = True
                    If blnShowMessage = True Then MsgBox("Status of TAN is Inactive as per Income Tax Department. Kindly contact your Assessing officer.")
                Case "Message : TAN IS INVALID."
                    blnValidTAN = False
                    If blnShowMessage = True Then MsgBox("TAN IS INVALID.")
                Case "Message : TAN already in use"
                    blnValidTAN = True
                    If blnShowMessage = True Then MsgBox("TAN IS VALID.")
                Case "Message : Tan is Valid"
                    blnValidTAN = True
                    If blnShowMessage = True Then MsgBox("TAN IS VALID.")
                Case Else
                    If CheckTAN(strTAN) = True Then
                        blnValidTAN = True
                        If blnShowMessage = True Then MsgBox("TAN IS VALID.")
                    Else
                        blnValidTAN = False
                        If blnShowMessage = True Then MsgBox("TAN IS INVALID.")
                    End If
            End Select
        End With
        Return blnValidTAN
    End Function

End Module
