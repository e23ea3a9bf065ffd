' Written from its callers (001 and 006 call it; no part holds it): the report being built for
' preview/print (ReportToView), the text fields set on it, and the print margins each form keeps
' in the table TDS_Margin (FormName, LeftMargin, TopMargin, in millimetres).
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient

Public Module Report

    Public ReportToView As ReportDocument

    ''' <summary>Sets the text of the report's text field of that name.</summary>
    Public Sub SetCrText(ByVal rpt As ReportDocument, ByVal strFieldName As String, ByVal strText As String)
        CType(rpt.ReportDefinition.ReportObjects(strFieldName), TextObject).Text = strText
    End Sub

    ''' <summary>Reads the form's stored margins; leaves them as they are when none are stored.</summary>
    Public Sub GetMargin(ByVal strFormName As String, ByRef dblLeft As Double, ByRef dblTop As Double)
        Dim dt As New DataTable
        Const strSql As String = "Select LeftMargin, TopMargin from TDS_Margin where FormName=@FormName"
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql Then
            Dim cmd As New MySqlCommand(strSql, cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FormName", strFormName)
            Call New MySqlDataAdapter(cmd).Fill(dt)
        Else
            Dim cmd As New SqlCommand(strSql, cnTPTDS)
            cmd.Parameters.AddWithValue("@FormName", strFormName)
            Call New SqlDataAdapter(cmd).Fill(dt)
        End If
        If dt.Rows.Count > 0 Then
            dblLeft = Val(dt.Rows(0)("LeftMargin").ToString)
            dblTop = Val(dt.Rows(0)("TopMargin").ToString)
        End If
    End Sub

    ''' <summary>Stores the form's margins, replacing those stored before.</summary>
    Public Sub AddUpdateMargin(ByVal strFormName As String, ByVal dblLeft As Double, ByVal dblTop As Double)
        Dim strSqls() As String = {"Delete from TDS_Margin where FormName=@FormName",
                                   "Insert into TDS_Margin (FormName, LeftMargin, TopMargin) values (@FormName, @LeftMargin, @TopMargin)"}
        DataGateway.CheckDatabaseConnection()
        For Each strSql As String In strSqls
            If blnIsMySql Then
                Dim cmd As New MySqlCommand(strSql, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@FormName", strFormName)
                cmd.Parameters.AddWithValue("@LeftMargin", dblLeft)
                cmd.Parameters.AddWithValue("@TopMargin", dblTop)
                cmd.ExecuteNonQuery()
            Else
                Dim cmd As New SqlCommand(strSql, cnTPTDS)
                cmd.Parameters.AddWithValue("@FormName", strFormName)
                cmd.Parameters.AddWithValue("@LeftMargin", dblLeft)
                cmd.Parameters.AddWithValue("@TopMargin", dblTop)
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub

End Module
