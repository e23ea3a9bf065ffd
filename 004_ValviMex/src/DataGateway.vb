' Shared helpers that run SQL text or stored procedures over one shared SqlConnection, cnTPTDS,
' and return DataTables or affected-row counts. Every data method first calls
' CheckDatabaseConnection, so the connection is opened lazily and replaced whenever it is found
' closed or broken. Errors are shown in a message box and the method returns its default value,
' such as an empty table or 0, instead of throwing. Two instance methods build lists of year-range
' labels.
Imports System.Data.SqlClient

Public Class DataGateway

    Public Shared ReadOnly Property ConnectionStringMaster() As String
        Get
            On Error GoTo L1

            Dim conStr As String = ""

            ' The value is read on each access, so a change to strRegConnectionString takes effect
            ' without restarting.
            conStr = strRegConnectionString

L0:
            Return conStr
L1:
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Resume L0
        End Get
    End Property

    ''' <summary>
    ''' Callers rely on this before every command: it replaces the connection when there is none or
    ''' its state is Closed or Broken, and leaves an open connection for reuse. If Open fails, the
    ''' message is shown and cnTPTDS may still be unopened, so the caller's command then fails in
    ''' its own handler.
    ''' </summary>
    Public Shared Sub CheckDatabaseConnection()
        On Error GoTo L1

        'First Time Open the Connection
        If cnTPTDS Is Nothing Then
            cnTPTDS = New SqlConnection(strRegConnectionString)
            cnTPTDS.Open()
        ElseIf cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
            cnTPTDS = New SqlConnection(strRegConnectionString)
            cnTPTDS.Open()
        End If

L0:
        Exit Sub
L1:
        MsgBox("CheckDatabaseConnection : " & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Returns the first result table only when it has rows; no rows or any error both yield a new
    ''' empty DataTable, so callers cannot tell the two apart.
    ''' </summary>
    Public Shared Function GetDataFromDatasetMaster(ByVal queryName As String) As DataTable
        On Error GoTo L1

        Dim dtData As New DataTable
        Call CheckDatabaseConnection()
        Dim da As New SqlDataAdapter(queryName, cnTPTDS)
        Dim ds As New DataSet

        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(ds)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dtData = ds.Tables(0)
                End If
            End If
        End If

L0:
        Return dtData
L1:
        MsgBox("Error : DataGateway - GetDataFromDatasetMaster :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

    ''' <summary>
    ''' Same flow as GetDataFromDatasetMaster, but queryName is taken as a stored procedure name
    ''' with no parameters.
    ''' </summary>
    Public Shared Function GetDataFromDatasetMasterUsingSP(ByVal queryName As String) As DataTable
        On Error GoTo L1

        Dim dtData As New DataTable
        Call CheckDatabaseConnection()
        Dim da As New SqlDataAdapter(queryName, cnTPTDS)
        Dim ds As New DataSet

        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.Fill(ds)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dtData = ds.Tables(0)
                End If
            End If
        End If

L0:
        Return dtData
L1:
        MsgBox("Error at DataGeteway : GetDataFromDatasetMasterUsingSP -> " & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function

    ''' <summary>
    ''' Returns the ExecuteNonQuery count, or 0 when an error occurs before it is assigned.
    ''' </summary>
    Public Shared Function ExecuteQueryMaster(ByVal queryName As String) As Integer
        Dim noOfRows As Integer = 0

        On Error GoTo L1

        Call CheckDatabaseConnection()
        Dim cmd As New SqlCommand(queryName, cnTPTDS)

        cmd.CommandType = CommandType.Text
        cmd.CommandText = queryName
        noOfRows = cmd.ExecuteNonQuery()

L0:
        Return noOfRows
L1:
        MsgBox("Error : DataGateway - ExecuteQueryMaster :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

    Public Shared Function GetDataFromReaderMaster(ByVal queryName As String) As DataTable
        On Error GoTo L1

        Dim dtData As New DataTable
        Call CheckDatabaseConnection()
        Dim cmd As New SqlCommand(queryName, cnTPTDS)
        cmd.CommandType = CommandType.Text

        ' CloseConnection makes dr.Close also close cnTPTDS; the next CheckDatabaseConnection sees
        ' the Closed state and opens a new connection.
        Dim dr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        If dr.HasRows Then
            dtData.Load(dr)
        End If
        dr.Close()
L0:
        Return dtData
L1:
        MsgBox("Error : DataGateway - GetDataFromReaderMaster :- " & vbNewLine & Err.Description)
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        Resume L0
    End Function

    ''' <summary>
    ''' SqlCommandBuilder derives insert, update and delete commands from the adapter's select text,
    ''' and da.Update applies only the rows that GetChanges reports. With no pending changes,
    ''' nothing is sent and 0 is returned.
    ''' </summary>
    Public Shared Function ExecuteTableQueryMaster(ByVal objDt As DataTable) As Integer
        Dim noOfRows As Integer = 0

        On Error GoTo L1

        Call CheckDatabaseConnection()
        Dim scb As New SqlCommandBuilder()
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter("TableData", cnTPTDS)

        ' GetChanges returns Nothing when no row is added, modified or deleted.
        If objDt.GetChanges() IsNot Nothing Then
            scb = New SqlCommandBuilder(da)
            noOfRows = da.Update(objDt)
        End If

L0:
        Return noOfRows
L1:
        MsgBox("Error : DataGateway - ExecuteTableQueryMaster :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

    Public Shared Function GetDataFromDatasetTDS(ByVal queryName As String) As DataTable
        On Error GoTo L1

        Dim dt As New DataTable

        CheckDatabaseConnection()

        Dim da As New SqlDataAdapter(queryName, cnTPTDS)
        Dim ds As New DataSet

        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(ds)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dt = ds.Tables(0)
                End If
            End If
        End If

L0:
        Return dt
L1:
        MsgBox("Error : DataGateway - GetDataFromDatasetTDS :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

    Public Shared Function ExecuteQueryTDS(ByVal queryName As String) As Integer
        Dim rowsAffected As Integer = 0

        ' On error, control reaches L0, shows the message and leaves the function, so the result
        ' is the Integer default 0.
        On Error GoTo L0

        CheckDatabaseConnection()
        Dim cmd As New SqlCommand(queryName, cnTPTDS)
        cmd.CommandType = CommandType.Text
        rowsAffected = cmd.ExecuteNonQuery()
        cmd = Nothing

        Return rowsAffected
L0:
        MsgBox("Error : DataGateway - ExecuteQueryTDS :- " & vbNewLine & Err.Description)
    End Function

    Public Shared Function GetDataFromReaderTDS(ByVal queryName As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader = Nothing

        On Error GoTo L1

        CheckDatabaseConnection()

        cmd = New SqlCommand(queryName, cnTPTDS)
        cmd.CommandType = CommandType.Text
        ' Unlike GetDataFromReaderMaster, Default leaves the shared connection open after the
        ' reader closes.
        dr = cmd.ExecuteReader(CommandBehavior.Default)
        If dr.HasRows Then
            dt.Load(dr)
        End If
        dr.Close()
L0:
        Return dt
L1:
        MsgBox("Error : DataGateway - GetDataFromReaderTDS :- " & vbNewLine & Err.Description)
        ' Closing here frees the connection for later commands, because an open reader blocks
        ' other commands on it.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        Resume L0
    End Function

    ''' <summary>
    ''' Produces labels "i - i+1" from givenYear - 12 up to the current year; the loop bounds are
    ''' fixed once on entry, so changing givenYear inside the loop doesn't alter them. With
    ''' givenYear equal to the current year this gives 13 entries, oldest first.
    ''' </summary>
    Public Function GetFinYear(ByVal givenYear As Integer) As List(Of String)
        Dim listOfFin As New List(Of String)

        On Error GoTo L1

        For i As Integer = givenYear - 12 To DateTime.Now.Year
            listOfFin.Add(i.ToString() & " - " & (i + 1).ToString())
            givenYear += 1
        Next

L0:
        Return listOfFin
L1:
        MsgBox("Error : DataGateway - GetFinYear :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

    Public Function GetAssYear(ByVal givenYear As Integer) As List(Of String)
        Dim listOfAss As New List(Of String)

        On Error GoTo L1

        ' The range runs one year past the current year, so with givenYear equal to the current
        ' year there are 14 entries.
        For i As Integer = givenYear - 12 To (DateTime.Now.Year) + 1
            listOfAss.Add(i.ToString() & " - " & (i + 1).ToString())
            givenYear += 1
        Next

        ' Reversing puts the latest range first.
        listOfAss.Reverse()

L0:
        Return listOfAss
L1:
        MsgBox("Error : DataGateway - GetAssYear :- " & vbNewLine & Err.Description)
        Resume L0
    End Function

End Class
