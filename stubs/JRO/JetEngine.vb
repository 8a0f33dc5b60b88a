' Stands in for JRO (Jet and Replication Objects): JetEngine.CompactDatabase makes a compacted
' copy of a database kept, as by the OleDb stand-in, in an SQLite file at the Data Source path.
Namespace JRO

    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim sSource As String = DataSource(SourceConnection), sDest As String = DataSource(Destconnection)
            If Not IO.File.Exists(sSource) Then Throw New Runtime.InteropServices.COMException("Could not find file '" & sSource & "'.")
            Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & sSource & ";Pooling=False"), cm As New Mono.Data.Sqlite.SqliteCommand("VACUUM INTO '" & sDest.Replace("'", "''") & "'", cn)
                cn.Open()
                cm.ExecuteNonQuery()
            End Using
        End Sub

        Private Function DataSource(ByVal sConnection As String) As String
            For Each sPart As String In sConnection.Split(";"c)
                Dim i As Integer = sPart.IndexOf("="c)
                If i > 0 AndAlso sPart.Substring(0, i).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then Return sPart.Substring(i + 1).Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Next
            Return ""
        End Function
    End Class

End Namespace
