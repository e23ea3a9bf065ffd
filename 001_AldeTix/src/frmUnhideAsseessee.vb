''' <summary>
''' Lets the user tick hidden assessees in a grid and clear their hide flag. On load the form copies
''' its look from frmAssesseeIndex, then LoadHiddenList fills sprAssessee_Sheet1 with rows whose
''' HideFlag is 1. The OK handler collects the ticked assessee numbers into one update that sets
''' HideFlag to 0, refreshes frmAssesseeIndex through its cboGroup_SelectedIndexChanged handler and
''' closes. The load, list and OK routines show a message box on error and then exit.
''' </summary>
Public Class frmUnhideAsseessee
    Private Sub frmUnhideAsseessee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        Me.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = My.Forms.frmAssesseeIndex.BackColor
        btnOk.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        btnCancel.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        Call LoadHiddenList()

L0:     Exit Sub
L1:     MsgBox("Error at frmUnhideAsseessee : frmUnhideAsseessee_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub LoadHiddenList()
        On Error GoTo L1
        Dim strMySql As String
        Dim strgroup As String
        strgroup = ""
        ' When password security is on, an empty result or "All" means no group filter, and any
        ' other value is pasted as is into the IN clause, so it must already be a valid SQL list.
        If blnEnablePasswordSecurity Then
            strgroup = GetGroupPermission()
        End If
        If blnEnablePasswordSecurity Then
            If strgroup = "" Or strgroup = "All" Then
                If Not blnIsMySql Then
                    ' The blank middle column becomes grid column 1, which the OK handler reads as
                    ' the tick mark; column 0 holds AssesseeNo.
                    strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where ISNULL(HideFlag,0)=1"
                Else
                    strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where IFNULL(HideFlag,0)=1"
                End If
            Else
                If Not blnIsMySql Then
                    strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where Isnull(Assessee_Group,'') IN (" & strgroup & ") And ISNULL(HideFlag,0)=1"
                Else
                    strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where IFnull(Assessee_Group,'') IN (" & strgroup & ") And IFNULL(HideFlag,0)=1"
                End If
            End If
        Else
            If Not blnIsMySql Then
                strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where ISNULL(HideFlag,0)=1"
            Else
                strMySql = "Select AssesseeNo, '',Assessee_Name From TDS_AssesseeInfo Where IFNULL(HideFlag,0)=1"
            End If
        End If

        Dim db As New DataTable
        db = Connect.GetTable(strMySql)
        sprAssessee_Sheet1.RowCount = db.Rows.Count
        sprAssessee_Sheet1.DataSource = db
L0:     Exit Sub
L1:     MsgBox("Error at frmUnhideAsseessee : LoadHiddenList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        On Error GoTo L1
        Dim Row As Integer
        Dim SelList As String = ""
        ' Only rows up to the last non-empty row are scanned.
        For Row = 0 To sprAssessee_Sheet1.NonEmptyRowCount - 1
            ' A tick may read back as "1" or "True", and both count; for example, ticked rows with
            ' numbers 5 and 9 give SelList "5, 9".
            If sprAssessee_Sheet1.Cells(Row, 1).Value = "1" Then
                If SelList = "" Then
                    ' Val turns the cell text into a number, so the IN list holds numbers only.
                    SelList = Val(sprAssessee_Sheet1.Cells(Row, 0).Value)
                Else
                    SelList = SelList & ", " & Val(sprAssessee_Sheet1.Cells(Row, 0).Value)
                End If
            ElseIf sprAssessee_Sheet1.Cells(Row, 1).Value = "True" Then
                If SelList = "" Then
                    SelList = Val(sprAssessee_Sheet1.Cells(Row, 0).Value)
                Else
                    SelList = SelList & ", " & Val(sprAssessee_Sheet1.Cells(Row, 0).Value)
                End If
            End If
        Next Row

        ' With nothing ticked no update runs, but the form still closes.
        If SelList <> "" Then
            Dim strMysql As String
            strMysql = "Update TDS_AssesseeInfo Set HideFlag = 0 Where AssesseeNo IN( " & SelList & ")"
            Connect.RunSql(strMysql)
            My.Forms.frmAssesseeIndex.cboGroup_SelectedIndexChanged(sender, e)
        End If
        Me.Close()

L0:     Exit Sub
L1:     MsgBox("Error at frmUnhideAsseessee : LoadHiddenList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
