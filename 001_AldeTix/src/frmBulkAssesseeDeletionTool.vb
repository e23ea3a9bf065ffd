''' <summary>
''' Lets the user tick assessees in a grid and permanently delete every row belonging to them from
''' all database tables except a fixed few. On load, LoadAssesseeList fills the sheet with each
''' assessee's number, an empty mark column and the name, limited by group permission when password
''' security is on. The delete button checks the security flag, delete permission and an optional
''' delete password before calling DeleteAllAssessee. That method builds the marked numbers into a
''' comma list, asks for confirmation, runs a delete on every qualifying table and refreshes
''' frmAssesseeIndex's list.
''' </summary>
Public Class frmBulkAssesseeDeletionTool

    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo L1
        ' With security off, deletion goes ahead with no permission or password check; with it on,
        ' an empty delete password also skips the prompt.
        If blnEnablePasswordSecurity = True Then
            If blnDeletePermission = True Then
                If strDeletePassword = "" Then
                    Call DeleteAllAssessee()
                Else
                    Dim strDeleteAct As String = InputBox("Enter Password for Deletion :", "GalreRen e-TDS - Assessee Deletion")
                    If strDeleteAct = strDeletePassword Then
                        Call DeleteAllAssessee()
                    Else
                        MsgBox("Password for Assessee Deletion not match. Assessee Deletion Cancel")
                    End If
                End If
            Else
                MsgBox("You don't have permission to delete the Assessee. Contact the Admin User of GalreRen e-TDS")
                Exit Sub
            End If
        Else
            Call DeleteAllAssessee()
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmBulkAssesseeDeletionTool -btnDeleteAll_Click : " & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteAllAssessee()
        On Error GoTo L1
        Dim Ctr As Integer
        Dim AssesseeNo As String = ""
        ' Column 0 holds AssesseeNo and column 1 is the mark column, whose ticked value reads as
        ' "1" or "True"; marking numbers 3 and 7 builds the list "3, 7".
        For Ctr = 0 To (sprAssessee_Sheet1.NonEmptyRowCount - 1)
            If sprAssessee_Sheet1.Cells(Ctr, 1).Value = "1" Then
                If AssesseeNo = "" Then
                    AssesseeNo = Val(sprAssessee_Sheet1.Cells(Ctr, 0).Value)
                Else
                    AssesseeNo = AssesseeNo & ", " & Val(sprAssessee_Sheet1.Cells(Ctr, 0).Value)
                End If
            ElseIf sprAssessee_Sheet1.Cells(Ctr, 1).Value = "True" Then
                If AssesseeNo = "" Then
                    AssesseeNo = Val(sprAssessee_Sheet1.Cells(Ctr, 0).Value)
                Else
                    AssesseeNo = AssesseeNo & ", " & Val(sprAssessee_Sheet1.Cells(Ctr, 0).Value)
                End If
            End If
        Next
        ' The question is asked even when nothing is marked; answering Yes then deletes nothing.
        If MsgBox("Do you want to Delete All Mark Assessee ? Once Deleted it will be permenently deleted. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Bulk Assessee Deletion Tool") = MsgBoxResult.Yes Then
            If AssesseeNo = "" Then
            Else
                ' Every table name in the database except these five is returned, so each gets its
                ' own delete.
                Dim strSQL As String = "Select Name From sys.tables Where name" & _
                                                         " not  in(" & _
                                                         "'TDS_DatabaseVersion'," & _
                                                         "'ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
                Dim tableTables As DataTable = Connect.GetTable(strSQL)
                For Ctr = 0 To (tableTables.Rows.Count - 1)
                    ' From here on, errors no longer jump to L1; a table whose delete fails, such
                    ' as one with no AssesseeNo column, is passed over and the loop moves on.
                    On Error Resume Next
                    strSQL = "Delete From " & tableTables.Rows(Ctr).Item("Name") & " Where AssesseeNo IN (" & AssesseeNo & ")"
                    Connect.RunSql(strSQL)
                Next
                MsgBox("Deleted Successfully")
                ' Refreshes the main list so the deleted assessees disappear there too.
                frmAssesseeIndex.LoadAssesseeList()
                tableTables.Dispose()
            End If
        End If
        ' The form closes after Yes or No alike.
        Me.Close()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmBulkAssesseeDeletionTool : DeleteAllAssessee " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub frmBulkAssesseeDeletionTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L1
        ' Takes its background image and colour from frmAssesseeIndex so both forms look the same.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor
        LoadAssesseeList()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmBulkAssesseeDeletionTool : frmBulkAssesseeDeletionTool_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub LoadAssesseeList()
        On Error GoTo L1
        Dim strState As String
        Dim strPermission As String = ""
        If blnEnablePasswordSecurity = True Then strPermission = GetGroupPermission()
        If blnEnablePasswordSecurity = True Then
            ' An empty or "All" group permission shows every assessee; any other value is placed
            ' as given inside the IN list to filter by Assessee_Group.
            If strPermission = "" Or strPermission = "All" Then
                ' The '' column lands in sheet column 1 and serves as the mark column read by
                ' DeleteAllAssessee.
                strState = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo "
            Else
                strState = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where Isnull(Assessee_Group,'') IN (" & strPermission & ") "
            End If
        Else
            strState = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo "
        End If

        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim Dt As New DataTable

        ' Runs before cnTPTDS is handed to the adapter.
        Call CheckDatabaseConnection()
        da = New SqlClient.SqlDataAdapter(strState, cnTPTDS)
        da.Fill(ds, "AssesseeList")
        Dt = ds.Tables("AssesseeList")
        ' The row count is set to the table's count before binding the sheet to it.
        sprAssessee_Sheet1.RowCount = Dt.Rows.Count
        sprAssessee_Sheet1.DataSource = Dt

L0:
        Exit Sub
L1:
        MsgBox("Error at frmBulkAssesseeDeletionTool : LoadAssesseeList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
