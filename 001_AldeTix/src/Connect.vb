' Shared helpers that run SQL text on one of two shared connections, cnTPTDS for SQL Server or
' cnTPTDSMySql for MySQL, most of them choosing by the blnIsMySql flag. Results come back as
' DataTables, open readers, single strings or bound combo lists. Most database routines trap
' errors with On Error, show or log a message and carry on, so callers get Nothing or False rather
' than an exception. Connections are opened on demand: some calls close them afterwards, while
' GetTable, the readers and UpdateDataSet leave them open for the next call. The other routines
' fill a bank-code dictionary, keep a one-line note file in a shared folder, set a day-first date
' culture and adjust form titles, key input and control heights.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports System.Globalization


Public Class Connect

    Shared server, pw As String
    Shared cn As SqlConnection
    Shared user As String = "sa"
    Public sprSpreadSheet As SheetView
    ''' <summary>
    ''' Keyed by four-character codes and filled only by GetBankName; lookups use the default
    ''' case-sensitive comparer.
    ''' </summary>
    Public Shared dicBankIFS As New Dictionary(Of String, String)
    ''' <summary>
    ''' Binds cb to the rows of sql. The table is stored in a new DataSet under the name Ttbl, and
    ''' Tvalue becomes the shown column and TMember the value column, so both must be column names
    ''' returned by sql. Only cnTPTDS is used here, whatever blnIsMySql says.
    ''' </summary>
    Public Shared Sub Combofill(ByVal sql As String, ByVal cb As ComboBox, ByVal Ttbl As String, ByVal Tvalue As String, ByVal TMember As String)
        On Error GoTo L1
        ' Only the Closed and Broken states trigger CheckDatabaseConnection. The adapter's Fill
        ' opens a closed connection itself and closes it again, while an already open one stays
        ' open until L0.
        If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
            CheckDatabaseConnection()
        End If
        Dim da As New SqlDataAdapter(sql, cnTPTDS)
        Dim ds As New DataSet
        da.Fill(ds, Ttbl)
        cb.DataSource = ds.Tables(Ttbl).DefaultView
        cb.DisplayMember = Tvalue
        cb.ValueMember = TMember
' Reached after success and, through Resume L0, after an error, so the shared SQL Server
' connection is closed on every way out of this routine.
L0:
        cnTPTDS.Close()

        Exit Sub
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Gives every cell of column col a drop-down that lists the first column of each row returned
    ''' by query, in row order. The query runs through GetTable, so it follows blnIsMySql.
    ''' </summary>
    Public Shared Sub SprComboFill(ByRef spr As SheetView, ByVal col As Integer, ByVal query As String)
        On Error GoTo L1

        Dim dt As DataTable = GetTable(query)


        ' With no rows the upper bound is -1, which Visual Basic takes as an empty array, so the
        ' column gets a combo with no items instead of an error.
        Dim lstData(dt.Rows.Count - 1) As String
        Dim cell As ComboBoxCellType

        For i As Integer = 0 To dt.Rows.Count - 1
            lstData(i) = dt.Rows(i)(0).ToString()
        Next

        cell = New ComboBoxCellType
        cell.Items = lstData
        spr.Columns(col).CellType = cell

L0:
        ' Closes cnTPTDS on success and after an error; a MySQL connection that GetTable opened is
        ' left as it is.
        cnTPTDS.Close()


        Exit Sub
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    '---replace Single Qoute with Double
    Public Shared Function sqlString(ByVal s As String) As String
        s = s.Replace("'", "''")

        Return "'" & s & "'"
    End Function

    ''' <summary>
    ''' Walks only the direct child controls of f, reached late-bound through f.controls, so
    ''' controls inside panels or group boxes keep their values.
    ''' </summary>
    Public Shared Sub ClearFrom(ByVal f As Object)
        Dim ctrl As Control
        For Each ctrl In f.controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is System.Windows.Forms.ComboBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is System.Windows.Forms.DateTimePicker Then
                ' Date.Today is turned into text with the current culture, so the picker must be
                ' able to parse that text back. ChangeDateFormat sets that culture for the thread.
                ctrl.Text = Date.Today
            End If
        Next
    End Sub
    '---To Fill the Manual Query---added on 22589
    Public Shared Function GetTable(ByVal sql As String) As DataTable
        ' An error shows a message and falls through to L0, so the function then returns Nothing;
        ' callers must check for that before reading Rows.
        On Error GoTo L1
        If blnIsMySql = False Then

            ' The connection is opened here but not closed in this function, so it stays open for
            ' the next call on either engine.
            If cnTPTDS.State <> ConnectionState.Open Then
                cnTPTDS.Open()
            End If
            Dim adp As New SqlDataAdapter(sql, cnTPTDS)
            ' The command timeout is 120 seconds here and 200 seconds on the MySQL branch.
            adp.SelectCommand.CommandTimeout = 120
            Dim dt As New DataTable
            adp.Fill(dt)

            Return dt
        Else
            If cnTPTDSMySql.State <> ConnectionState.Open Then
                cnTPTDSMySql.Open()
            End If
            Dim adp As New MySqlDataAdapter(sql, cnTPTDSMySql)
            adp.SelectCommand.CommandTimeout = 200
            Dim dt As New DataTable
            adp.Fill(dt)
            Return dt

        End If

L0:
        Exit Function
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Function

    '----Get the DataReader from the database for the SQL---
    Public Shared Function GetReader(ByVal StrSql As String) As SqlDataReader
        On Error GoTo L1
        ' Any state other than Closed or Broken, Open included, goes straight on to the command.
        If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
            CheckDatabaseConnection()
        End If
        Dim cmd As New SqlCommand(StrSql, cnTPTDS)
        cmd.CommandTimeout = 120
        Dim rdr As SqlDataReader = cmd.ExecuteReader

        Return rdr
L0:
        cnTPTDS.Close()
        Exit Function
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function

    '----Get the DataReader from the database for the My SQL---
    Public Shared Function GetReaderMysql(ByVal sql As String) As MySqlDataReader
        On Error GoTo L1
        If cnTPTDSMySql.State <> ConnectionState.Open Then
            ' When the shared MySQL connection is not Open, it is replaced by a new one built from
            ' strRegConnectionString instead of being reopened.
            cnTPTDSMySql = New MySqlConnection(strRegConnectionString)
            cnTPTDSMySql.Open()
        End If

        Dim cmd As New MySqlCommand(sql, cnTPTDSMySql)
        cmd.CommandTimeout = 120
        Dim rdr As MySqlDataReader = cmd.ExecuteReader
        ' A normal return leaves the connection open under the caller's reader. L0 closes it only
        ' after an error, when Nothing is returned.
        Return rdr
L0:
        cnTPTDSMySql.Close()
        Exit Function
L1:
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function
    '----If for the SQL we need only the first Row and first Col Value---Returns String---
    Public Shared Function Getsqlvalue(ByVal sql As String, Optional ByVal t As SqlTransaction = Nothing) As String
        On Error GoTo L1
        Dim strvalue As String = ""
        ' Holds whichever reader was opened, so the error handler can close it before leaving.
        Dim rdrOpen As IDataReader = Nothing
        If blnIsMySql = False Then
            Dim cmd As New SqlCommand

            If cnTPTDS.State <> ConnectionState.Open Then
                cnTPTDS.Open()
            End If
            If t Is Nothing Then
                cmd = New SqlCommand(sql, cnTPTDS)
            Else
                cmd = New SqlCommand(sql, cnTPTDS, t)
            End If

            Dim rdr As SqlDataReader = cmd.ExecuteReader
            rdrOpen = rdr

            If rdr.Read Then
                strvalue = rdr(0).ToString
            Else
                strvalue = ""
            End If
            cmd.Dispose()
            cmd = Nothing

            rdr.Close()
            If t Is Nothing Then cnTPTDS.Close()
        Else
            Dim cmd As New MySqlCommand

            If cnTPTDSMySql.State <> ConnectionState.Open Then
                cnTPTDSMySql.Open()
            End If
            cmd = New MySqlCommand(sql, cnTPTDSMySql)
            Dim rdr As MySqlDataReader = cmd.ExecuteReader
            rdrOpen = rdr

            If rdr.Read Then
                strvalue = rdr(0).ToString
            Else
                strvalue = ""
            End If
            cmd.Dispose()
            cmd = Nothing

            rdr.Close()
            cnTPTDSMySql.Close()
        End If

        Return IIf(IsDBNull(strvalue), "", strvalue)

L0:

        Exit Function
L1:
        ' Without this, a failure after ExecuteReader would leave the reader open on the shared
        ' connection for later calls.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function

    '----To Run the Query----such as Insert,Update,Delete---
    ''' <summary>Reports its own error, and returns True only when the statement ran.</summary>
    Public Shared Function RunSql(ByVal sql As String) As Boolean
        On Error GoTo L1
        If blnIsMySql = False Then
            Dim cmd As New SqlCommand
            ' Only a Closed or Broken connection is handed to CheckDatabaseConnection; any other
            ' state goes straight to ExecuteNonQuery.
            If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
                CheckDatabaseConnection()
            End If
            cmd = New SqlCommand(sql, cnTPTDS)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cnTPTDS.Close()
        Else
            ' This branch calls the same CheckDatabaseConnection as the SQL Server branch, and
            ' tests the MySQL connection's state to decide.
            If cnTPTDSMySql.State = ConnectionState.Closed Or cnTPTDSMySql.State = ConnectionState.Broken Then
                CheckDatabaseConnection()
            End If
            Dim cmd As New MySqlCommand(sql, cnTPTDSMySql)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cnTPTDSMySql.Close()
        End If
        ' Set only after the statement and Close have succeeded; the error path leaves the result
        ' False and does not close the connection.
        RunSql = True
L0:
        Exit Function
L1:
        ' Error text starting with "Duplicate column name" is dropped without a message.
        ' Re-running a statement that adds an existing column therefore shows nothing, though the
        ' result is still False.
        If Microsoft.VisualBasic.Err.Description.StartsWith("Duplicate column name") Then

        Else
            MsgBox("Error at Connect Function " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        End If

        Resume L0
    End Function

    '----To Run the Query----such as Insert,Update,Delete---
    Public Shared Sub RunSqlResumeNext(ByVal sql As String)
        On Error Resume Next
        If blnIsMySql = False Then
            Dim cmd As New SqlCommand
            If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
                CheckDatabaseConnection()
            End If
            cmd = New SqlCommand(sql, cnTPTDS)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cnTPTDS.Close()
        Else
            If cnTPTDSMySql.State = ConnectionState.Closed Or cnTPTDSMySql.State = ConnectionState.Broken Then
                CheckDatabaseConnection()
            End If
            Dim cmd As New MySqlCommand(sql, cnTPTDSMySql)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cnTPTDSMySql.Close()
        End If
    End Sub

    '----To Center in the window title---
    Public Shared Sub CenterForm(ByVal f As System.Windows.Forms.Form)
        Dim g As Graphics
        g = f.CreateGraphics
        Dim dblHalfWidth As Double = f.Width / 2 - g.MeasureString(f.Text.Trim(), f.Font).Width / 2
        Dim dblSpaceW As Double = g.MeasureString(" ", f.Font).Width
        Dim strSpaces As String = " "
        Dim intTotal As Integer = 0
        Do
            strSpaces += " "
            ' intTotal is an Integer, so each sum is rounded back to a whole number of pixels.
            intTotal += dblSpaceW
        Loop Until dblSpaceW + intTotal >= dblHalfWidth
        g.Dispose()
        ' The width was measured on the trimmed title, but the spaces go before the current title,
        ' so calling this again on the same form adds another run of spaces.
        f.Text = strSpaces & f.Text

    End Sub

    '---If in the Txtbox Any Character is Typed then it not be acceptable other than the Number and Decimal Point
    Public Shared Sub OnlyNumber(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If e.KeyChar = vbBack Or e.KeyChar = "." Then
            Exit Sub
        End If
        If Char.IsDigit(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>Marks every row of the table as new and writes it through UpdateDataSet, so rows
    ''' read before a delete can be put back.</summary>
    Public Shared Function RestoreRows(ByVal strsql As String, ByVal dtRows As DataTable) As Boolean
        For Each drRow As DataRow In dtRows.Rows
            drRow.SetAdded()
        Next
        Return UpdateDataSet(strsql, dtRows)
    End Function

    '----When for the Grid Using the Datatable and to save that-----
    ''' <summary>Reports its own error, and returns True only when the table was written.</summary>
    Public Shared Function UpdateDataSet(ByVal strsql As String, ByVal dtDataTable As DataTable) As Boolean
        On Error GoTo L1

        If blnIsMySql = False Then
            ' A closed or broken SQL Server connection is replaced by a new one from
            ' strRegConnectionString, which is left open afterwards. The MySQL branch replaces its
            ' connection whenever it is not Open.
            If cnTPTDS.State = ConnectionState.Closed Or cnTPTDS.State = ConnectionState.Broken Then
                cnTPTDS = New SqlClient.SqlConnection(strRegConnectionString)
                cnTPTDS.Open()
            End If
            Dim cbuild As New SqlClient.SqlCommandBuilder
            Dim adp As New SqlClient.SqlDataAdapter(strsql, cnTPTDS)
            ' The builder derives INSERT, UPDATE and DELETE from strsql, so that SELECT must read
            ' a single table, and updated or deleted rows need a primary key or unique column in
            ' it. Update then sends each row according to its RowState.
            cbuild = New SqlCommandBuilder(adp)
            adp.Update(dtDataTable)
        Else
            If cnTPTDSMySql.State <> ConnectionState.Open Then
                cnTPTDSMySql = New MySqlConnection(strRegConnectionString)
                cnTPTDSMySql.Open()
            End If
            Dim cbuild As New MySqlCommandBuilder
            Dim adp As New MySqlDataAdapter(strsql, cnTPTDSMySql)
            cbuild = New MySqlCommandBuilder(adp)
            adp.Update(dtDataTable)
        End If
        UpdateDataSet = True

L0:
        Exit Function
L1:
        ' Errors go through LogError and ReportErrors instead of a message box, and the result
        ' stays False.
        Call LogError("Error at Connect Function ")
        Call ReportErrors()
        Resume L0
    End Function
    ''' <summary>
    ''' Copies the current culture by name and sets both the short and long date patterns to
    ''' two-digit day, two-digit month and four-digit year with '/' separators. The copy applies to
    ''' the calling thread only; other threads keep their culture. Dates shown or parsed afterwards
    ''' on this thread, as in ClearFrom, use this day-first order.
    ''' </summary>
    Public Shared Sub ChangeDateFormat()
        Dim ci As New CultureInfo(CultureInfo.CurrentCulture.Name)
        ci.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        ci.DateTimeFormat.DateSeparator = "/"
        ci.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = ci
    End Sub
    ''' <summary>
    ''' Fills dicBankIFS with four-character codes mapped to bank names. Dictionary.Add raises on a
    ''' key already present, and there is no handler, so a second call on the same dictionary fails
    ''' at its first entry.
    ''' </summary>
    Public Shared Sub GetBankName()
        dicBankIFS.Add("ABHY", "Abhyudaya Cooperative Bank")
        dicBankIFS.Add("ADCB", "Abu Dhabi Commercial Bank")
        dicBankIFS.Add("AMCB", "Ahmedabad Mercantile Cooperative Bank")
        dicBankIFS.Add("AKJB", "Akola Janata Commercial Cooperative Bank")
        dicBankIFS.Add("ALLA", "Allahabad Bank")
        dicBankIFS.Add("AUCB", "Almora Urban Co-Operative Bank ltd")
        ' "DICG " further down has a trailing space, so a trimmed "DICG" lookup will not reach
        ' that entry.
        dicBankIFS.Add("ANDB", " Andhra Bank")
        ' This value and the one above start with a space, so names shown to users may need
        ' trimming.
        dicBankIFS.Add("APGB", " Andhra Pragathi Grameena Bank")
        dicBankIFS.Add("ASBL", "Apna Sahakari Bank Ltd")
        dicBankIFS.Add("ANZB", "Australia and New Zealand Banking Group Ltd")
        dicBankIFS.Add("UTIB", "Axis Bank")
        dicBankIFS.Add("IBBK", "Bank International Indonesia")
        dicBankIFS.Add("BOFA", "Bank of America")
        dicBankIFS.Add("BBKM", "Bank of Bahrein and Kuwait")
        dicBankIFS.Add("BARB", "Bank of Baroda")
        dicBankIFS.Add("BCEY", "Bank of Ceylon")
        dicBankIFS.Add("BKID", "Bank of India")
        dicBankIFS.Add("MAHB", "Bank of Maharashtra")
        dicBankIFS.Add("BOTM", "Bank of Tokyo Mitsubishi Ltd")
        dicBankIFS.Add("BARC", "Barclays Bank")
        dicBankIFS.Add("BACB", "Bassein Catholic Co-Op Bank Ltd")
        dicBankIFS.Add("BCBM", "Bharat Cooperative Bank Mumbai Ltd")
        dicBankIFS.Add("BMBL", "Bharatiya Mahila Bank Ltd")
        dicBankIFS.Add("BNPA", "BNP Paribas Bank")
        dicBankIFS.Add("CNRB", "Canara Bank")
        dicBankIFS.Add("CLBL", "Capital Small Finance Bank Limited")
        dicBankIFS.Add("CSBK", "Catholic Syrian Bank")
        dicBankIFS.Add("CBIN", "Central Bank of India")
        dicBankIFS.Add("CTCB", "Chinatrust Commercial Bank")
        dicBankIFS.Add("CITI", "CITI Bank")
        dicBankIFS.Add("CCBL", "Citizen Credit Cooperative Bank")
        dicBankIFS.Add("CIUB", "City Union Bank Ltd")
        dicBankIFS.Add("CTBA", "Commonwealth Bank of Australia")
        dicBankIFS.Add("CORP", "Corporation Bank")
        dicBankIFS.Add("CRLY", "Credit Agricole Corporate and Investment Bank")
        dicBankIFS.Add("CRES", "Credit Suisse AG")
        dicBankIFS.Add("DBSS", "DBS Bank Ltd")
        dicBankIFS.Add("DCBL", "DCB Bank Ltd")
        dicBankIFS.Add("BKDN", "Dena Bank")
        dicBankIFS.Add("DICG", "Deposit Insurance and Credit Guarantee Corporation")
        dicBankIFS.Add("DEUT", "Deutsche Bank")
        dicBankIFS.Add("DLXB", "Dhanlaxmi Bank Ltd")
        dicBankIFS.Add("DICG ", " DICGC")
        dicBankIFS.Add("DOHB", "Doha Bank QSC")
        dicBankIFS.Add("DNSB", "Dombivli Nagari Sahakari Bank Ltd")
        dicBankIFS.Add("EIBI", "Export Import Bank of India")
        dicBankIFS.Add("FDRL", "Federal Bank Ltd")
        dicBankIFS.Add("FIRN", "Firstrand Bank Ltd")
        dicBankIFS.Add("PJSB", "G P Parsik Bank")
        dicBankIFS.Add("GGBK", "Gurgaon Gramin Bank Ltd")
        dicBankIFS.Add("HDFC", "HDFC Bank Ltd")
        dicBankIFS.Add("HSBC", "HSBC")
        dicBankIFS.Add("ICIC", "ICICI Bank Ltd")
        dicBankIFS.Add("IBKL", "IDBI Ltd")
        dicBankIFS.Add("IDIB", "Indian Bank")
        dicBankIFS.Add("IOBA", "Indian Overseas Bank")
        dicBankIFS.Add("INDB", "Indusind Bank Ltd")
        dicBankIFS.Add("ICBK", "Industrial and Commercial Bank of China Ltd")
        dicBankIFS.Add("VYSA", "ING Vysya Bank Ltd")
        dicBankIFS.Add("JJSB", "Jalgaon Janata Sahkari Bank Ltd")
        dicBankIFS.Add("JSBL", "Janakalyan Sahakari Bank Ltd")
        dicBankIFS.Add("JASB", "Janaseva Sahakari Bank (Borivli) Ltd")
        dicBankIFS.Add("JANA", "Janaseva Sahakari Bank Ltd")
        dicBankIFS.Add("JSBP", "Janata Sahakari Bank Ltd (Pune)")
        dicBankIFS.Add("CHAS", "JP Morgan Chase Bank NA")
        dicBankIFS.Add("KAIJ", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd")
        dicBankIFS.Add("KCCB", "Kalupur Commercial Cooperative Bank")
        dicBankIFS.Add("KCBL", "Kapol Cooperative Bank")
        dicBankIFS.Add("KARB", "Karnataka Bank Ltd")
        dicBankIFS.Add("KVGB", "Karnataka Vikas Grameena Bank")
        dicBankIFS.Add("KVBL", "Karur Vysya Bank")
        dicBankIFS.Add("KLGB", "Kerala Gramin Bank")
        dicBankIFS.Add("KKBK", "Kotak Mahindra Bank")
        dicBankIFS.Add("LAVB", "Laxmi Vilas Bank")
        dicBankIFS.Add("MCBL", "Mahanagar Cooperative Bank Ltd")
        dicBankIFS.Add("MSCI", "Maharastra State Cooperative Bank")
        dicBankIFS.Add("MSHQ", "Mashreq Bank")
        dicBankIFS.Add("MHCB", "Mizuho Corporate Bank Ltd")
        dicBankIFS.Add("NUCB", "Nagar Urban Co-Operative Bank")
        dicBankIFS.Add("NGSB", "Nagpur Nagrik Sahakari Bank Ltd")
        dicBankIFS.Add("NATA", "National Australia Bank")
        dicBankIFS.Add("NICB", "New India Cooperative Ban Ltd")
        dicBankIFS.Add("NKGS", "NKGSB Cooperative Bank Ltd")
        dicBankIFS.Add("NMGB", "North Malabar Gramin Bank")
        dicBankIFS.Add("NNSB", "Nutan Nagarik Sahakari Bank Ltd")
        dicBankIFS.Add("OIBA", "Oman International Bank")
        dicBankIFS.Add("ORBC", "Oriental Bank of Commerce")
        dicBankIFS.Add("PKGB", "Pragathi Krishna Gramin Bank")
        dicBankIFS.Add("PRTH", "Prathama Bank")
        dicBankIFS.Add("PMEC", "Prime Co-Operative Bank Ltd")
        dicBankIFS.Add("PMCB", "Punjab and Maharashtra Cooperative Bank Ltd")
        dicBankIFS.Add("PSIB", "Punjab and Sind Bank")
        dicBankIFS.Add("PUNB", "Punjab National Bank")
        dicBankIFS.Add("RABO", "Rabobank International")
        dicBankIFS.Add("RSBL", "Rajgurunagar Sahakari Bank Ltd")
        dicBankIFS.Add("RNSB", "Rajkot Nagarik Sahakari Bank Ltd")
        dicBankIFS.Add("RBIS", "Reserve Bank of India")
        dicBankIFS.Add("SAHE", "Sahebrao Deshmukh Co-Op. Bank Ltd")
        dicBankIFS.Add("SABR", "SBER Bank")
        dicBankIFS.Add("SHBK", "Shinhan Bank")
        dicBankIFS.Add("SKSB", "Shikshak Sahakari Bank Ltd")
        dicBankIFS.Add("CRUB", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd")
        dicBankIFS.Add("SOGE", "Societe Generale")
        dicBankIFS.Add("SJSB", "Solapur Janata Sahkari Bank Ltd")
        dicBankIFS.Add("SIBL", "South Indian Bank")
        dicBankIFS.Add("SCBL", "Standard Chartered Bank")
        dicBankIFS.Add("SBBJ", "State Bank of Bikaner and Jaipur")
        dicBankIFS.Add("SBHY", "State Bank of Hyderabad")
        dicBankIFS.Add("SBIN", "State Bank of India")
        dicBankIFS.Add("STCB", "State Bank of Mauritius Ltd")
        dicBankIFS.Add("SBMY", "State Bank of Mysore")
        dicBankIFS.Add("STBP", "State Bank of Patiala")
        dicBankIFS.Add("SBTR", "State Bank of Travancore")
        dicBankIFS.Add("SMBC", "Sumitomo Mitsui Banking Corporation")
        dicBankIFS.Add("SUTB", "Sutex Cooperative Bank Ltd")
        dicBankIFS.Add("SYNB", "Syndicate Bank")
        dicBankIFS.Add("TMBL", "Tamil Nadu Mercantile Bank")
        dicBankIFS.Add("APMC", "The A.P. Mahesh Co-Op Urban Bank Ltd")
        dicBankIFS.Add("ADCC", "The Akola District Central Co-Operative Bank")
        dicBankIFS.Add("APBL", "The Andhra Pradesh State Coop Bank Ltd")
        dicBankIFS.Add("NOSC", "The Bank of Nova Scotia")
        dicBankIFS.Add("COSB", "The Cosmos Cooperative Bank Ltd")
        dicBankIFS.Add("DLSC", "The Delhi State Cooperative Bank Ltd")
        dicBankIFS.Add("GDCB", "The Gadchiroli District Central Cooperative Bank Ltd")
        dicBankIFS.Add("GBCB", "The Greater Bombay Co-operative Bank Ltd")
        dicBankIFS.Add("GSCB", "The Gujarat State Co-Operative Bank Ltd")
        dicBankIFS.Add("JPCB", "The Jalgaon Peoples Co-Op Bank")
        dicBankIFS.Add("JAKA", "The Jammu and Kashmir Bank")
        dicBankIFS.Add("KJSB", "The Kalyan Janata Sahakari Bank Ltd")
        dicBankIFS.Add("KACE", "The Kangra Central Cooperative Bank Ltd")
        dicBankIFS.Add("KANG", "The Kangra Cooperative Bank Ltd")
        dicBankIFS.Add("KUCB", "The Karad Urban Co-op Bank Ltd")
        dicBankIFS.Add("KSCB", "The Karnataka State Apex Cooperative Bank Ltd")
        dicBankIFS.Add("KNSB", "The Kurmanchal Nagar Sahkari Bank Ltd")
        dicBankIFS.Add("MSNU", "The Mehsana Urban Cooperative Bank Ltd")
        dicBankIFS.Add("MDCB", "The Mumbai District Central Co-Op Bank Ltd")
        dicBankIFS.Add("MUBL", "The Municipal Co Operative Bank Ltd, Mumbai")
        dicBankIFS.Add("NTBL", "The Nainital Bank Ltd")
        dicBankIFS.Add("NMCB", "The Nasik Merchants Co-Op Bank Ltd")
        dicBankIFS.Add("RSCB", "The Rajasthan State Cooperative Bank Ltd")
        dicBankIFS.Add("ABNA", "The Royal Bank of Scotland N.V.")
        dicBankIFS.Add("SRCB", "The Saraswat Cooperative Bank Ltd")
        dicBankIFS.Add("SVBL", "The Seva Vikas Co-Operative Bank Ltd")
        dicBankIFS.Add("SVCB", "The Shamrao Vithal Cooperative Bank Ltd")
        dicBankIFS.Add("SDCB", "The Surat District Co Operative Bank Ltd")
        dicBankIFS.Add("SPCB", "The Surat Peoples Co-Op Bank Ltd")
        dicBankIFS.Add("TNSC", "The Tamilnadu State Apex Cooperative Bank")
        dicBankIFS.Add("TBSB", "The Thane Bharat Sahakari Bank Ltd")
        dicBankIFS.Add("TDCB", "The Thane District Central Co-Op Bank Ltd")
        dicBankIFS.Add("VARA", "The Varachha Co-Op. Bank Ltd")
        dicBankIFS.Add("VSBL", "The Vishweshwar Sahakari Bank Ltd")
        dicBankIFS.Add("WBSC", "The West Bengal State Cooperative Bank Ltd")
        dicBankIFS.Add("ZCBL", "The Zoroastrian Cooperative Bank Limited")
        dicBankIFS.Add("TJSB", "TJSB Sahakari Bank Ltd")
        dicBankIFS.Add("TGMB", "Tumkur Grain Merchants Cooperative Bank Ltd")
        dicBankIFS.Add("UCBA", "UCO Bank")
        dicBankIFS.Add("UBIN", "Union Bank of India")
        dicBankIFS.Add("UTBI", "United Bank of India")
        dicBankIFS.Add("UOVB", "United Overseas Bank")
        dicBankIFS.Add("VVSB", "Vasai Vikas Sahakari Bank Ltd")
        dicBankIFS.Add("VIJB", "Vijaya Bank")
        dicBankIFS.Add("WPAC", "Westpac Banking Corporation")
        dicBankIFS.Add("HVBK", "Woori Bank")
        dicBankIFS.Add("YESB", "Yes Bank Ltd")
        dicBankIFS.Add("ZSBL", "Zila Sahkari Bank Ltd Ghaziabad")
        dicBankIFS.Add("HCBL", "The HASTI Co-Operative Bank Ltd")
        dicBankIFS.Add("BDBL", "BANDHAN BANK LIMITED")
        dicBankIFS.Add("IDFB", "IDFC BANK LIMITED")
        dicBankIFS.Add("IBKO", "INDUSTRIAL BANK OF KOREA")
        dicBankIFS.Add("NBAD", "NATIONAL BANK OF ABU DHABI PJSC")
        dicBankIFS.Add("SUNB", "SURAT NATIONAL COOPERATIVE BANK LIMITED")
        dicBankIFS.Add("KOEX", "KEB Hana Bank")
        dicBankIFS.Add("RATN", "RBL Bank Limited")
        dicBankIFS.Add("PUCB", "The Pandharpur Urban Co Op. Bank Ltd. Pandharpur")
        dicBankIFS.Add("SBLS", "Samarth Sahakari Bank Ltd")
        dicBankIFS.Add("SMCB", "Shivalik Mercantile Co Operative Bank Ltd")
        dicBankIFS.Add("DEOB", "DEOGIRI NAGARI SAHAKARI BANK LTD. AURANGABAD")
        dicBankIFS.Add("HPSC", "HIMACHAL PRADESH STATE COOPERATIVE BANK LTD")
        dicBankIFS.Add("AIRP", "AIRTEL PAYMENTS BANK LIMITED")
        dicBankIFS.Add("ESFB", "EQUITAS SMALL FINANCE BANK LIMITED")
        dicBankIFS.Add("IDUK", "IDUKKI DISTRICT CO OPERATIVE BANK LTD")
        dicBankIFS.Add("MAHG", "Maharashtra Gramin Bank")
        dicBankIFS.Add("TSAB", "TELANGANA STATE COOP APEX BANK")
        dicBankIFS.Add("NVNM", "THE NAVNIRMAN CO-OPERATIVE BANK LIMITED")
        dicBankIFS.Add("UJVN", "Ujjivan Small Finance Bank Limited")
        dicBankIFS.Add("AUBL", "AU SMALL FINANCE BANK LIMITED")
        dicBankIFS.Add("ESMF", "ESAF SMALL FINANCE BANK LIMITED")
        dicBankIFS.Add("PYTM", "PAYTM PAYMENTS BANK LTD")
        dicBankIFS.Add("SURY", "SURYODAY SMALL FINANCE BANK LIMITED")
        dicBankIFS.Add("TTCB", "TEXTILE TRADERS CO OPERATIVE BANK LTD")
        dicBankIFS.Add("BARA", "THE BARAMATI SAHAKARI BANK LTD")
        dicBankIFS.Add("SIDC", "THE SINDHUDURG DISTRICT CENTRAL COOP BANK LTD")
        dicBankIFS.Add("UTKS", "UTKARSH SMALL FINANCE BANK")
        dicBankIFS.Add("FINO", "FINO PAYMENTS BANK")
        dicBankIFS.Add("FSFB", "FINCARE SMALL FINANCE BANK LTD")
        dicBankIFS.Add("KDCB", "KOZHIKODE DISTRICT COOPERATIAVE BANK LTD")
    End Sub
    ''' <summary>
    ''' Overwrites TPStickyNote.txt in strSharedFolderPath with strText, or does nothing when that
    ''' folder is missing. The default empty text blanks the note.
    ''' </summary>
    Public Shared Sub WriteNotePad(Optional ByVal strText As String = "")
        If Not IO.Directory.Exists(strSharedFolderPath) Then
            Return
        End If

        Dim strFilePath As String = strSharedFolderPath & "\TPStickyNote.txt"
        Dim fs As IO.FileStream = Nothing

        If Not IO.File.Exists(strFilePath) Then
            ' File.Create returns an open stream. The empty Using block disposes it at once;
            ' without that, the handle would stay open and the write below could not open the
            ' file.
            fs = IO.File.Create(strFilePath)
            Using fs
            End Using
        End If

        My.Computer.FileSystem.WriteAllText(strFilePath, strText, False)
    End Sub
    ''' <summary>
    ''' Returns only the first line of the note, so a multi-line text saved by WriteNotePad comes
    ''' back cut at its first line break. An empty file gives Nothing from ReadLine, while a missing
    ''' folder or file gives "".
    ''' </summary>
    Public Shared Function ReadNotePad() As String
        If Not IO.Directory.Exists(strSharedFolderPath) Then
            Return ""
        End If

        Dim strFilePath As String = strSharedFolderPath & "\TPStickyNote.txt"
        Dim strText As String = ""

        If IO.File.Exists(strFilePath) Then
            Using tr As IO.TextReader = New IO.StreamReader(strFilePath)
                strText = tr.ReadLine
            End Using
        End If

        Return strText
    End Function
    ''' <summary>
    ''' Triples the control's height and raises it above its siblings. Val turns the height into a
    ''' Double, and the product is converted back on assignment. Docking, anchoring or MaximumSize
    ''' can limit the new height.
    ''' </summary>
    Public Shared Sub MaximiseSpread(ByVal sprActiveCintrol As Control)
        sprActiveCintrol.Height = Val(sprActiveCintrol.Height) * 3
        sprActiveCintrol.BringToFront()

    End Sub
    ''' <summary>
    ''' Divides the height by 3 with rounding, so the original size comes back exactly only after
    ''' MaximiseSpread: 100 becomes 300 and then 100 again. On a control that was never enlarged,
    ''' 100 gives 33, and tripling that later gives 99.
    ''' </summary>
    Public Shared Sub MinimisedSprad(ByVal sprActiveCintrol As Control)
        sprActiveCintrol.Height = Val(sprActiveCintrol.Height) / 3
    End Sub
End Class
