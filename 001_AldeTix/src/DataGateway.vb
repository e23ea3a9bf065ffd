' Wraps one shared database connection for plain SQL text, stored procedures and DataTable
' updates, and returns either DataTables or affected-row counts. Most methods first call
' CheckDatabaseConnection, which replaces the shared SqlConnection or MySqlConnection when it is
' not usable, so callers never open connections themselves. Only ExecuteQueryMaster branches on
' blnIsMySql; the other query methods go through the SQL Server connection cnTPTDS. The reader
' methods differ in what they leave open: GetDataFromReaderMaster closes the shared connection,
' and the next CheckDatabaseConnection call then builds a new one. Two instance helpers build
' year-range labels for selection lists.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports TPITTDSTools

Public Class DataGateway
    ''' <summary>
    ''' Returns strRegConnectionString as it stands, the same string CheckDatabaseConnection uses to
    ''' build new connections; the empty assignment before it is immediately overwritten.
    ''' </summary>
    Public Shared ReadOnly Property ConnectionStringMaster() As String
        Get
            Dim connString As String
            connString = ""
            connString = TaxPro_TDS.strRegConnectionString
            Return connString
        End Get
    End Property

    ''' <summary>
    ''' Creates a new connection rather than reopening the old one. The SQL Server branch acts only
    ''' on Closed or Broken and leaves Connecting or Executing alone, while the MySQL branch
    ''' replaces the connection for any state other than Open. Both use strRegConnectionString, so a
    ''' change to it takes effect at the next replacement.
    ''' </summary>
    Public Shared Sub CheckDatabaseConnection()
        If Not TaxPro_TDS.blnIsMySql Then
            If TaxPro_TDS.cnTPTDS.State = ConnectionState.Closed Or TaxPro_TDS.cnTPTDS.State = ConnectionState.Broken Then

                TaxPro_TDS.cnTPTDS = New SqlConnection(TaxPro_TDS.strRegConnectionString)
                TaxPro_TDS.cnTPTDS.Open()
            End If
        Else
            If TaxPro_TDS.cnTPTDSMySql.State <> ConnectionState.Open Then
                TaxPro_TDS.cnTPTDSMySql = New MySqlConnection(TaxPro_TDS.strRegConnectionString)
                TaxPro_TDS.cnTPTDSMySql.Open()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills from SQL text without calling CheckDatabaseConnection, so cnTPTDS must already exist.
    ''' Unlike the TDS and SP variants, it returns the first table even when that table has zero
    ''' rows, so callers keep its columns.
    ''' </summary>
    Public Shared Function GetDataFromDatasetMaster(ByVal queryName As String) As DataTable
        Dim resultTable As New DataTable

        Dim da As New SqlDataAdapter(queryName, TaxPro_TDS.cnTPTDS)
        Dim ds As New DataSet
        da.Fill(ds)

        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                resultTable = ds.Tables(0)
            End If
        End If

        Return resultTable
    End Function

    ''' <summary>
    ''' sp required for this function sp_getData
    ''' </summary>
    ''' <param name="queryName">sp name</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataFromDatasetMasterUsingSP(ByVal queryName As String) As DataTable
        Dim resultTable As New DataTable
        CheckDatabaseConnection()

        Dim da As New SqlDataAdapter(queryName, TaxPro_TDS.cnTPTDS)
        Dim ds As New DataSet
        ' Treats queryName as a procedure name, and no parameters are attached, so the procedure
        ' is called without arguments.
        da.SelectCommand.CommandType = CommandType.StoredProcedure

        da.Fill(ds)

        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                ' An empty result comes back as a new DataTable with no columns, not as the
                ' zero-row table that carries the schema.
                If ds.Tables(0).Rows.Count > 0 Then
                    resultTable = ds.Tables(0)
                End If

            End If
        End If

        Return resultTable
    End Function


    ''' <summary>
    ''' Returns ExecuteNonQuery's count and is the only method here that uses the MySQL connection
    ''' when blnIsMySql is set; the command constructors already set CommandText, so the repeated
    ''' assignment changes nothing.
    ''' </summary>
    Public Shared Function ExecuteQueryMaster(ByVal queryName As String) As Integer
        Dim res As Integer = 0

        CheckDatabaseConnection()
        If Not TaxPro_TDS.blnIsMySql Then
            Dim cmd As New SqlCommand(queryName, TaxPro_TDS.cnTPTDS)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = queryName
            res = cmd.ExecuteNonQuery()
        Else
            Dim cmd As New MySqlCommand(queryName, TaxPro_TDS.cnTPTDSMySql)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = queryName
            res = cmd.ExecuteNonQuery()
        End If


        Return res
    End Function


    Public Shared Function GetDataFromReaderMaster(ByVal queryName As String) As DataTable
        Dim resultTable As New DataTable

        CheckDatabaseConnection()
        Dim cmd As New SqlCommand(queryName, TaxPro_TDS.cnTPTDS)

        cmd.CommandType = CommandType.Text
        ' CloseConnection makes dr.Close also close cnTPTDS, so the shared connection is left
        ' Closed and the next CheckDatabaseConnection call replaces it.
        Dim dr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.HasRows Then
            resultTable.Load(dr)
        End If
        dr.Close()
        Return resultTable
    End Function

    ''' <summary>
    ''' Pushes objDt's pending row changes through an adapter whose select text is "TableData";
    ''' SqlCommandBuilder derives the insert, update and delete commands from that select, so
    ''' objDt's columns must match what it returns. Returns the affected rows, or 0 when GetChanges
    ''' is Nothing.
    ''' </summary>
    Public Shared Function ExecuteTableQueryMaster(ByVal objDt As DataTable) As Integer
        Dim intAffRows As Integer = 0
        CheckDatabaseConnection()
        Dim SqlAdapterTransaction As SqlDataAdapter
        Dim TransactionCommandBuilder As SqlCommandBuilder = New SqlCommandBuilder
        Dim ms As New DataSet
        SqlAdapterTransaction = New SqlDataAdapter("TableData", TaxPro_TDS.cnTPTDS)
        If objDt.GetChanges() IsNot Nothing Then
            TransactionCommandBuilder = New SqlCommandBuilder(SqlAdapterTransaction)
            intAffRows = SqlAdapterTransaction.Update(objDt)
        End If
        Return intAffRows
    End Function

    Public Shared Function GetDataFromDatasetTDS(ByVal queryName As String) As DataTable
        Dim resultTable As New DataTable

        CheckDatabaseConnection()
        Dim da As New SqlDataAdapter(queryName, TaxPro_TDS.cnTPTDS)
        Dim ds As New DataSet
        da.SelectCommand.CommandType = CommandType.Text

        da.Fill(ds)

        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                ' Same zero-row rule as GetDataFromDatasetMasterUsingSP: no rows gives a table
                ' with no columns.
                If ds.Tables(0).Rows.Count > 0 Then
                    resultTable = ds.Tables(0)
                End If

            End If
        End If


        Return resultTable
    End Function

    Public Shared Function ExecuteQueryTDS(ByVal queryName As String) As Integer
        Dim res As Integer = 0

        CheckDatabaseConnection()

        Dim cmd As New SqlCommand(queryName, TaxPro_TDS.cnTPTDS)

        cmd.CommandType = CommandType.Text
        res = cmd.ExecuteNonQuery()

        cmd = Nothing
        Return res
    End Function

    Public Shared Function GetDataFromReaderTDS(ByVal queryName As String) As DataTable
        Dim resultTable As New DataTable
        Dim sdr As SqlDataReader = Nothing

        CheckDatabaseConnection()
        Dim cmd As New SqlCommand(queryName, TaxPro_TDS.cnTPTDS)
        cmd.CommandType = CommandType.Text

        ' Default behaviour leaves cnTPTDS open after sdr.Close, unlike GetDataFromReaderMaster.
        sdr = cmd.ExecuteReader(CommandBehavior.Default)
        If sdr.HasRows Then
            resultTable.Load(sdr)
        End If
        sdr.Close()
        Return resultTable
    End Function

    ''' <summary>
    ''' Labels run upward from twelve years before givenYear to the current year, each as "i - i+1".
    ''' For example, givenYear 2020 with current year 2024 gives "2008 - 2009" through "2024 -
    ''' 2025", 17 entries. A givenYear more than 12 years past the current year yields an empty
    ''' list.
    ''' </summary>
    Public Function GetFinYear(ByVal givenYear As Integer) As List(Of String)
        Dim lstItems As New List(Of String)
        Dim fromYear As Integer = givenYear - 12
        Dim toYear As Integer = Date.Now.Year
        For i As Integer = fromYear To toYear
            lstItems.Add(String.Concat(i.ToString(), " - ", (i + 1).ToString()))
            givenYear = givenYear + 1
        Next
        Return lstItems
    End Function

    ''' <summary>
    ''' Runs one year further than GetFinYear and then reverses the list, so the newest label comes
    ''' first. For example, givenYear 2020 with current year 2024 gives "2025 - 2026" down to "2008
    ''' - 2009", 18 entries.
    ''' </summary>
    Public Function GetAssYear(ByVal givenYear As Integer) As List(Of String)
        Dim lstItems As New List(Of String)
        Dim fromYear As Integer = givenYear - 12
        Dim toYear As Integer = Date.Now.Year + 1
        For i As Integer = fromYear To toYear
            lstItems.Add(String.Concat(i.ToString(), " - ", (i + 1).ToString()))
            givenYear = givenYear + 1
        Next
        lstItems.Reverse()
        Return lstItems
    End Function

End Class
