' Replacement for the vendor library MySqlDBBackup (class clsMysqlBackup): writes a dump of the
' programs' MySQL database into the chosen backup folder through MySqlBackup.NET.
Namespace MySqlDBBackup

    Public Class clsMysqlBackup
        ' True when <BackupPath>\<database>_<yyyyMMdd_HHmmss>.sql was written.
        Public Function MysqlTakeBackup(ByVal BackupPath As String, ByVal ConnectionString As String) As Boolean
            Try
                Dim strDB As String = New MySqlConnector.MySqlConnectionStringBuilder(ConnectionString).Database
                Dim strFile As String = IO.Path.Combine(BackupPath, strDB & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".sql")
                Using cn As New MySqlConnector.MySqlConnection(ConnectionString), cmd As MySqlConnector.MySqlCommand = cn.CreateCommand(), mb As New MySqlConnector.MySqlBackup(cmd)
                    cn.Open()
                    mb.ExportToFile(strFile)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

End Namespace
