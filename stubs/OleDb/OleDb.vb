' Stands in for System.Data.OleDb with the Jet 4.0 provider: each database is an SQLite file
' (Mono.Data.Sqlite) at the connection string's Data Source, and the Jet SQL sent is turned
' into SQLite SQL by JetSql below. Every statement opens and closes its own SQLite connection,
' so no file stays open or locked between statements.
Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarWChar = 202
    End Enum

    Public Class OleDbException
        Inherits System.Data.Common.DbException
        ''' <summary>
        ''' This stub gives OleDbException a public constructor so that it can raise the exception
        ''' itself, while the OleDb exception of the same name has no public constructor and is
        ''' created only by the provider.
        ''' </summary>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbParameter
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)
        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Items.Add(p)
            Return p
        End Function
        ''' <summary>
        ''' The name, type and size are ignored here, while OleDb stores them on the parameter. The
        ''' value starts as Nothing and is sent as Null unless the caller sets it.
        ''' </summary>
        Public Function Add(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer) As OleDbParameter
            Return AddWithValue(name, Nothing)
        End Function
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Public ConnectionString As String
        Friend ReadOnly File As String
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
            For Each sPart As String In connectionString.Split(";"c)
                Dim i As Integer = sPart.IndexOf("="c)
                If i > 0 AndAlso sPart.Substring(0, i).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    File = sPart.Substring(i + 1).Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Unlike OleDb, which keeps the connection open until Close or Dispose, this stub only
        ''' checks that the file exists and can be opened, then shuts it again at once.
        ''' </summary>
        Public Sub Open()
            JetSql.Connect(File).Dispose()
        End Sub
        Public Sub Close()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public CommandText As String
        Public Connection As OleDbConnection
        ''' <summary>
        ''' CommandType is never read in this stub, so CommandText is always run as SQL text. OleDb
        ''' also honours StoredProcedure and TableDirect.
        ''' </summary>
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
        Public Function ExecuteNonQuery() As Integer
            Return JetSql.Run(Me, Nothing)
        End Function
        Public Function ExecuteScalar() As Object
            Dim dt As New DataTable
            JetSql.Run(Me, dt)
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0), Nothing)
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public SelectCommand As OleDbCommand
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return JetSql.Run(SelectCommand, dataTable)
        End Function
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Close does nothing here, while OleDb closes the reader. No instance can be made here
        ''' anyway, because the only constructor is private.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Friend Module JetSql
        Private ReadOnly Invariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Private bFunctions As Boolean
        Private Const NoColumns As String = "jet_nocolumns"

        <Mono.Data.Sqlite.SqliteFunction(Name:="val", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class JetVal
            Inherits Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return Conversion.Val(Convert.ToString(args(0), Invariant))
            End Function
        End Class

        <Mono.Data.Sqlite.SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class JetRight
            Inherits Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                If args(0) Is DBNull.Value Then Return DBNull.Value
                Return Strings.Right(Convert.ToString(args(0), Invariant), Convert.ToInt32(args(1)))
            End Function
        End Class

        Friend Function Connect(ByVal sFile As String) As Mono.Data.Sqlite.SqliteConnection
            If Not IO.File.Exists(sFile) Then Throw New OleDbException("Could not find file '" & sFile & "'.", Nothing)
            If Not bFunctions Then
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(JetVal))
                Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(JetRight))
                bFunctions = True
            End If
            Dim cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & sFile & ";Pooling=False")
            Try
                cn.Open()
            Catch ex As Exception
                cn.Dispose()
                Throw New OleDbException(ex.Message, ex)
            End Try
            Return cn
        End Function

        ' Runs one statement: fills dt when given, else returns the rows changed (-1 for a SELECT).
        Friend Function Run(ByVal cmd As OleDbCommand, ByVal dt As DataTable) As Integer
            Using cn As Mono.Data.Sqlite.SqliteConnection = Connect(cmd.Connection.File), cm As Mono.Data.Sqlite.SqliteCommand = cn.CreateCommand()
                Try
                    Dim sSql As String = Translate(cmd.CommandText)
                    cm.CommandText = sSql
                    For i As Integer = 0 To cmd.Parameters.Items.Count - 1
                        Dim v As Object = cmd.Parameters.Items(i).Value
                        If TypeOf v Is Double AndAlso CDbl(v) = Math.Floor(CDbl(v)) AndAlso Math.Abs(CDbl(v)) < 1.0E+15 Then v = CLng(v)
                        cm.Parameters.AddWithValue("@p" & i, If(v, DBNull.Value))
                    Next
                    If dt IsNot Nothing Then Return Fill(cm, dt)
                    Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(sSql, "^\s*ALTER\s+TABLE\s+(\[[^\]]+\]|\S+)\s+ADD\s+(?:COLUMN\s+)?(.*)$", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
                    If m.Success Then
                        ' the first column added to a table made without columns replaces the placeholder
                        cm.CommandText = "SELECT count(*) FROM pragma_table_info('" & m.Groups(1).Value.Trim("["c, "]"c).Replace("'", "''") & "') WHERE name <> '" & NoColumns & "'"
                        If Convert.ToInt64(cm.ExecuteScalar()) = 0 Then
                            cm.CommandText = "DROP TABLE " & m.Groups(1).Value
                            cm.ExecuteNonQuery()
                            cm.CommandText = "CREATE TABLE " & m.Groups(1).Value & " (" & m.Groups(2).Value & ")"
                        Else
                            cm.CommandText = sSql
                        End If
                    End If
                    If sSql.TrimStart.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                        cm.ExecuteReader().Dispose()
                        Return -1
                    End If
                    Return cm.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End Using
        End Function

        Private Function Fill(ByVal cm As Mono.Data.Sqlite.SqliteCommand, ByVal dt As DataTable) As Integer
            Dim rows As New List(Of Object())
            Using rd As Mono.Data.Sqlite.SqliteDataReader = cm.ExecuteReader()
                Dim n As Integer = rd.FieldCount, types(n - 1) As Type, cols(n - 1) As DataColumn
                While rd.Read()
                    Dim a(n - 1) As Object
                    rd.GetValues(a)
                    rows.Add(a)
                End While
                For i As Integer = 0 To n - 1
                    Select Case rd.GetDataTypeName(i).ToUpperInvariant
                        Case "JETTEXT" : types(i) = GetType(String)
                        Case "JETLONG", "INTEGER" : types(i) = GetType(Integer)
                        Case "JETYESNO" : types(i) = GetType(Boolean)
                        Case "JETDATE" : types(i) = GetType(DateTime)
                        Case Else
                            types(i) = GetType(String)
                            For Each a As Object() In rows
                                If a(i) IsNot DBNull.Value Then types(i) = a(i).GetType() : Exit For
                            Next
                    End Select
                    Dim sName As String = rd.GetName(i), k As Integer = 0
                    While dt.Columns.Contains(sName) AndAlso Array.IndexOf(cols, dt.Columns(sName)) >= 0
                        k += 1
                        sName = rd.GetName(i) & k
                    End While
                    cols(i) = If(dt.Columns.Contains(sName), dt.Columns(sName), dt.Columns.Add(sName, types(i)))
                Next
                For Each a As Object() In rows
                    Dim r As DataRow = dt.NewRow()
                    For i As Integer = 0 To n - 1
                        r(cols(i)) = ToJet(a(i), types(i))
                    Next
                    dt.Rows.Add(r)
                Next
            End Using
            Return rows.Count
        End Function

        ' A stored value as Jet returns it for the column's type (a Yes/No is never Null); what can't be read so is Null.
        Private Function ToJet(ByVal v As Object, ByVal t As Type) As Object
            If v Is DBNull.Value Then Return If(t Is GetType(Boolean), CObj(False), v)
            Dim s As String = Convert.ToString(v, Invariant), d As DateTime
            If t Is GetType(String) Then Return s
            If t Is GetType(Boolean) Then Return s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse Conversion.Val(s) <> 0
            If t Is GetType(Integer) Then Return If(IsNumeric(s), CObj(CInt(Conversion.Val(s))), DBNull.Value)
            If t Is GetType(DateTime) Then
                If DateTime.TryParseExact(s, {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd"}, Invariant, Globalization.DateTimeStyles.None, d) OrElse
                   DateTime.TryParse(s, d) OrElse DateTime.TryParse(s, Globalization.CultureInfo.GetCultureInfo("en-GB"), Globalization.DateTimeStyles.None, d) Then Return d
                Return DBNull.Value
            End If
            Return v
        End Function

        ' Jet SQL to SQLite SQL, outside string literals and [names] only.
        Friend Function Translate(ByVal sSql As String) As String
            Dim RX As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
            Dim bDDL As Boolean = Text.RegularExpressions.Regex.IsMatch(sSql, "^\s*(CREATE|ALTER)\s", RX)
            Dim iParam As Integer = 0, sb As New Text.StringBuilder
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(sSql, "'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[[^\]]*\]|#[^#]*#|[^'""\[#]+|.")
                Dim s As String = m.Value
                Select Case s(0)
                    Case "'"c
                        If Text.RegularExpressions.Regex.IsMatch(sb.ToString, "\bLIKE\s*$", RX) Then s = s.Replace("*", "%").Replace("?", "_")
                    Case "["c
                    Case """"c
                        s = "'" & s.Substring(1, s.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
                    Case "#"c
                        Dim d As DateTime
                        If Not DateTime.TryParse(s.Trim("#"c), Invariant, Globalization.DateTimeStyles.None, d) Then d = DateTime.Parse(s.Trim("#"c))
                        s = "'" & d.ToString("yyyy-MM-dd HH:mm:ss", Invariant) & "'"
                    Case Else
                        s = Text.RegularExpressions.Regex.Replace(s, "^(\s*DELETE)\s+\*\s+(FROM\b)", "$1 $2", RX)
                        s = Text.RegularExpressions.Regex.Replace(s, "\bright\s*\(", "jet_right(", RX)
                        s = Text.RegularExpressions.Regex.Replace(s, "\bTrue\b", "1", RX)
                        s = Text.RegularExpressions.Regex.Replace(s, "\bFalse\b", "0", RX)
                        s = s.Replace("&", "||")
                        s = Text.RegularExpressions.Regex.Replace(s, "\?", Function(x)
                                                                                  iParam += 1
                                                                                  Return "@p" & (iParam - 1)
                                                                              End Function)
                        If bDDL Then
                            s = Text.RegularExpressions.Regex.Replace(s, "^(\s*CREATE\s+TABLE\s+\w+)\s*$", "$1 ([" & NoColumns & "] INTEGER)", RX)
                            s = Text.RegularExpressions.Regex.Replace(s, "\b(?:(COUNTER)|(N?VARCHAR|TEXT|N?CHAR|MEMO)|(LONG|INTEGER|INT|SMALLINT|SHORT|BYTE)|(YESNO|BIT)|(DATETIME))\b(?:\s*\(\s*\d+\s*\))?",
                                Function(x) If(x.Groups(1).Success, "INTEGER PRIMARY KEY AUTOINCREMENT", If(x.Groups(2).Success, "JetText COLLATE NOCASE",
                                    If(x.Groups(3).Success, "JetLong", If(x.Groups(4).Success, "JetYesNo", "JetDate")))), RX)
                        End If
                End Select
                sb.Append(s)
            Next
            Return sb.ToString
        End Function
    End Module

End Namespace
