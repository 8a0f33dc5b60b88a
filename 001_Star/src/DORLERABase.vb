Imports System.Data.OleDb
''' <summary>
''' Each instance owns one OLE DB connection and at most one live command. Every save method follows
''' the same cycle: set SQL, call InitialiseCommand, add values in marker order, then call
''' ExecuteAndRelease, which sets Command back to Nothing. Between operations Command is therefore
''' Nothing. The ID lookups after an insert run on a second instance, so this instance's command and
''' connection are not touched by them.
''' </summary>
Public Class DORLERABase
    Implements IDisposable

    ''' <summary>
    ''' Statement text for the next command. InitialiseCommand reads it only while Command is
    ''' Nothing, so it must be set before that call, and changing it later has no effect until the
    ''' current command has been released.
    ''' </summary>
    Public SQL As String
    ''' <summary>
    ''' Built when the instance is created, from the shared dbname value, so the database path must
    ''' be known before any instance exists. The connection starts closed and belongs to this
    ''' instance alone.
    ''' </summary>
    Public Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";")
    ''' <summary>
    ''' Created by InitialiseCommand. ExecuteAndRelease, FillDataSet and FillDataTable set it back
    ''' to Nothing, which is what allows the next InitialiseCommand to build a fresh command from
    ''' the current SQL.
    ''' </summary>
    Public Command As OleDbCommand
    Public DataAdapter As OleDbDataAdapter
    Public DataReader As OleDbDataReader

    Private disposedValue As Boolean = False    ' To detect redundant calls

#Region "IDisposable Support"
    ''' <summary>
    ''' Public entry point of the dispose pattern. It releases the owned members through the private
    ''' overload and then tells the garbage collector that no finalizer work remains for this
    ''' object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' IDisposable
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Members are released in dependency order: reader, adapter and command before the
                ' connection they use. Each is set to Nothing so that later Nothing checks treat
                ' it as gone.
                If Not DataReader Is Nothing Then
                    DataReader.Close()
                    DataReader = Nothing
                End If
                If Not DataAdapter Is Nothing Then
                    DataAdapter.Dispose()
                    DataAdapter = Nothing
                End If
                If Not Command Is Nothing Then
                    Command.Dispose()
                    Command = Nothing
                End If

                ' Closing before disposing makes sure an open connection is ended even when it is
                ' still in use by a fill that was started with OpenConnection.
                If Not Connection Is Nothing Then
                    Connection.Close()
                    Connection.Dispose()
                    Connection = Nothing
                End If

            End If
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Opens this instance's connection. Both exception kinds are rethrown as a plain
    ''' System.Exception that carries the original message and the original's inner exception, so
    ''' callers must catch System.Exception rather than OleDbException. An InvalidOperationException
    ''' comes, for example, from opening a connection that is already open.
    ''' </summary>
    Public Sub OpenConnection()
        Try
            Connection.Open()
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        Catch e As System.InvalidOperationException
            Throw New System.Exception(e.Message, e.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the connection and discards any error. That lets it be called at any point, including
    ''' on a connection that is already closed or was never opened.
    ''' </summary>
    Public Sub CloseConnection()
        Try
            Connection.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs Command as a non-query and returns the affected row count from ExecuteNonQuery. The
    ''' Finally block always closes the connection, disposes the command and sets Command to
    ''' Nothing, whether or not execution failed. Every caller must therefore build a new command
    ''' with InitialiseCommand before the next statement, and Command must exist when this is
    ''' called.
    ''' </summary>
    Private Function ExecuteAndRelease() As Integer
        Try
            Me.OpenConnection()
            Return Me.Command.ExecuteNonQuery()
        Finally
            Me.CloseConnection()
            Me.Command.Dispose()
            Me.Command = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates a command only when none exists, binding it to SQL and this connection; a command
    ''' left from an earlier step is kept together with its parameters. The command type comes from
    ''' the first word. SQL that starts with SELECT, INSERT, UPDATE or DELETE plus a space, in any
    ''' letter case, is run as text, and anything else is run as a stored procedure name. For
    ''' example, "Select [ID] from [Users]" upper-cases to "SELECT [ID]…" and is text, while a bare
    ''' query name becomes a stored procedure.
    ''' </summary>
    Public Sub InitialiseCommand()
        If Me.Command Is Nothing Then
            Try
                Me.Command = New OleDbCommand(Me.SQL, Me.Connection)
                ' Each check includes the space after the verb. SQL that begins with a blank, or
                ' has a tab or line break after the verb, therefore matches none of the four and
                ' is given the stored-procedure type.
                If Not Me.SQL.ToUpper.StartsWith("SELECT ") And _
                    Not Me.SQL.ToUpper.StartsWith("INSERT ") And _
                    Not Me.SQL.ToUpper.StartsWith("UPDATE ") And _
                    Not Me.SQL.ToUpper.StartsWith("DELETE ") Then
                    Me.Command.CommandType = CommandType.StoredProcedure
                Else
                    Me.Command.CommandType = CommandType.Text
                End If
            Catch e As OleDb.OleDbException
                Throw New System.Exception(e.Message, e.InnerException)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Appends a typed, sized parameter; Add returns the new parameter, so its Value is set in the
    ''' same statement. Command must already exist. With OLE DB, the parameter's position among the
    ''' others, not its name, decides which ? marker it fills.
    ''' </summary>
    Public Sub AddParameter(ByVal Name As String, ByVal Type As OleDbType, ByVal Size As Integer, ByVal Value As Object)
        Try
            Me.Command.Parameters.Add(Name, Type, Size).Value = Value
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new adapter whose SelectCommand is the current Command, so InitialiseCommand must
    ''' run first. An adapter left from an earlier call is replaced by the new one.
    ''' </summary>
    Public Sub InitialiseDataAdapter()
        Try
            Me.DataAdapter = New OleDbDataAdapter
            Me.DataAdapter.SelectCommand = Me.Command
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the table named TableName inside oDataSet from the current SQL. InitialiseCommand
    ''' keeps an existing command, so parameters added beforehand are used. Fill opens a closed
    ''' connection and closes it again afterwards, but leaves an already open connection open. The
    ''' Finally block disposes both the command and the adapter, so each call is one-shot.
    ''' </summary>
    Public Sub FillDataSet(ByRef oDataSet As DataSet, ByVal TableName As String)
        Try
            InitialiseCommand()
            InitialiseDataAdapter()
            Me.DataAdapter.Fill(oDataSet, TableName)
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        Finally
            ' Clearing Command here returns the instance to the state the save methods expect,
            ' where the next InitialiseCommand reads a new SQL.
            Me.Command.Dispose()
            Me.Command = Nothing
            Me.DataAdapter.Dispose()
            Me.DataAdapter = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as FillDataSet but for a single table, which receives the rows Fill adds. The
    ''' lookups in this class call OpenConnection first, so Fill finds the connection open and
    ''' leaves it open until CloseConnection.
    ''' </summary>
    Public Sub FillDataTable(ByRef oDataTable As DataTable)
        Try
            InitialiseCommand()
            InitialiseDataAdapter()
            Me.DataAdapter.Fill(oDataTable)
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        Finally
            Me.Command.Dispose()
            Me.Command = Nothing
            Me.DataAdapter.Dispose()
            Me.DataAdapter = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the connection, runs Command and returns the affected row count, then closes the
    ''' connection. Unlike ExecuteAndRelease it keeps Command, so the same command and parameters
    ''' stay set afterwards, and a later InitialiseCommand reuses that command instead of reading
    ''' new SQL.
    ''' </summary>
    Public Function ExecuteStoredProcedure() As Integer
        Try
            OpenConnection()
            Return Me.Command.ExecuteNonQuery()
        Catch e As OleDb.OleDbException
            Throw New System.Exception(e.Message, e.InnerException)
        Finally
            CloseConnection()
        End Try
    End Function

    ''' <summary>
    ''' Inserts or updates a [Courses] row from the shared sDetails array. sFieldsin is a
    ''' comma-separated list of bracketed column names, which must match the Case labels exactly. An
    ''' lRecid of -999 marks a new record; after an insert it receives the new ID from a follow-up
    ''' query, or stays -999 if that query finds nothing.
    ''' </summary>
    Public Sub save_course(ByRef lRecid As Long, ByVal sFieldsin As String)
        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos As Integer
        Dim sValues, sFields As String
        Dim bNew, bAutoallocate As Boolean
        Dim oValues As New List(Of Object)
        ' Val returns 0 for "0", for empty text and for text that does not start with a number.
        ' Any of these turns automatic code allocation on, while "1" or any other non-zero number
        ' turns it off.
        Dim iallocate As Integer = Val(get_default("Autoallocate"))
        If iallocate = 0 Then
            bAutoallocate = True
        Else
            bAutoallocate = False
        End If
        ' -999 is the new-record marker; any other value is taken as the ID of an existing row to
        ' update.
        If lRecid = -999 Then   'ADDED
            bNew = True
            sSql = sFieldsin
            ' When only the title is being saved and the code is blank, [Code] is added both to
            ' the column list and to sFieldsin, so the insert also stores a code. Without
            ' allocation a single space is stored. The [Code] case below writes that space
            ' unchanged rather than through choppit, because choppit trims and would reduce it to
            ' an empty string.
            If sSql = "[Title]" And sDetails(1) = "" Then   'if title is being saved and code is not set, set it and add it as a field
                sSql = sSql & ",[Code]"
                sFieldsin = sFieldsin & ",[Code]"
                If bAutoallocate Then
                    sDetails(1) = getnewcode()
                Else
                    sDetails(1) = " "
                End If
            ElseIf sDetails(1) = "" And bAutoallocate Then
                sDetails(1) = getnewcode()
            End If
            ' sValues collects one ? per column, and sFields collects the column names with their
            ' commas.
            sValues = "("
            sFields = ""

            'add parameter sign for each field
            iPos = InStr(sSql, ",")
            ' Splits the list at each comma. For "[Title],[Code],[Type]" the loop runs twice,
            ' leaving sFields "[Title],[Code]," and sValues "(?,?,", with "[Type]" remaining in
            ' sSql. The two steps after the loop then give "[Title],[Code],[Type]" and "(?,?,?)".
            ' A list with no comma skips the loop and yields one column with "(?)".
            Do While iPos > 0
                sValues = sValues & "?,"
                sFields = sFields & sLeft(sSql, iPos - 1) & ","
                sSql = sRight(sSql, Len(sSql) - iPos)
                iPos = InStr(sSql, ",")
            Loop
            sValues = sValues & "?)"
            sFields = sFields & sSql

            'then add sql field names
            Me.SQL = "INSERT INTO [Courses] (" & sFields & ") VALUES " & sValues


            ' The command is created before any parameter is added. The loop below must add
            ' exactly one value per marker, in list order, because OLE DB ignores the names given
            ' to AddWithValue and binds values by position.
            Me.InitialiseCommand()
            iInstr = 0
            ' A trailing comma makes the last name end in a comma too, so the same loop picks it
            ' up.
            sFieldsin = sFieldsin & ","
            iPos = InStr(sFieldsin, ",")
            Do While iPos > 0
                ' sLeft and sRight cut the list at the comma position: the name before it is
                ' handled now, and the remainder is kept for the next pass.
                sField = sLeft(sFieldsin, iPos - 1)
                sFieldsin = sRight(sFieldsin, Len(sFieldsin) - iPos)


                ' Each recognised column reads a fixed sDetails slot. Names are compared exactly,
                ' including brackets, spacing and letter case, so a listed name that matches no
                ' Case gets a marker but no value.
                Select Case sField
                    Case "[Title]"
                        ' The title is limited to 50 characters, with double quotes removed by
                        ' choppit.
                        Command.Parameters.AddWithValue(sField, "" & choppit(sDetails(2), 50))
                        If sDetails(1) = "" And bAutoallocate Then
                            sDetails(1) = getnewcode()
                            Command.Parameters.AddWithValue("[Code]", "" & choppit(sDetails(1), 9))
                        End If
                    Case "[Code]"
                        ' The single-space placeholder set above is stored as it is; any other
                        ' code is cut to 9 characters.
                        If sDetails(1) = " " Then
                            Command.Parameters.AddWithValue(sField, " ")
                        Else
                            Command.Parameters.AddWithValue(sField, "" & choppit(sDetails(1), 9))
                        End If

                    Case "[Type]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(3))
                    Case "[Start]"
                        ' Prefixing with "" turns Nothing into an empty string, so the blank test
                        ' works on unset slots. A blank start date defaults to the first day of
                        ' sYear as day/month/year text. The default is written back into sDetails,
                        ' so the caller sees it.
                        If "" & sDetails(4) = "" Then
                            sDetails(4) = "01/01/" & sYear
                        End If
                        Command.Parameters.AddWithValue(sField, "" & sDetails(4))
                    Case "[End]"
                        ' A blank end date likewise defaults to the last day of sYear and is
                        ' written back to sDetails(5).
                        If "" & sDetails(5) = "" Then
                            sDetails(5) = "31/12/" & sYear
                        End If
                        Command.Parameters.AddWithValue(sField, "" & sDetails(5))
                    Case "[Hours]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(6))
                    Case "[Comment]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(7))
                    Case "[Budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(8))
                    Case "[Admin]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(9))
                    Case "[School staff]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(10))
                    Case "[Support staff]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(11))
                    Case "[Course]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(12))
                    Case "[Materials]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(13))
                    Case "[Travel]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(14))
                    Case "[Capital]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(15))
                    Case "[Other]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(16))
                    Case "[Details school staff]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(17))
                    Case "[Details support staff]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(18))
                    Case "[Details materials]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(19))
                    Case "[Details capital]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(20))
                    Case "[Details other]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(21))
                    Case "[RecResults]"
                        ' The yes/no columns compare against exactly "True". Text such as "true",
                        ' "1" or an empty string all store False.
                        If sDetails(22) = "True" Then
                            Command.Parameters.AddWithValue(sField, True)
                        Else
                            Command.Parameters.AddWithValue(sField, False)
                        End If
                    Case "[AttRecord]"
                        If sDetails(23) = "True" Then
                            Command.Parameters.AddWithValue(sField, True)
                        Else
                            Command.Parameters.AddWithValue(sField, False)
                        End If
                    Case "[RecCert]"
                        If sDetails(24) = "True" Then
                            Command.Parameters.AddWithValue(sField, True)
                        Else
                            Command.Parameters.AddWithValue(sField, False)
                        End If
                    Case "[EntResults]"
                        If sDetails(25) = "True" Then
                            Command.Parameters.AddWithValue(sField, True)
                        Else
                            Command.Parameters.AddWithValue(sField, False)
                        End If
                    Case "[Students]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(26))
                    Case "[CMClasses]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(27))
                    Case "[Details admin]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(28))
                    Case "[Details course]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(29))
                    Case "[Details travel]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(30))
                    Case "[Invoiced]"
                        If sDetails(31) = "True" Then
                            Command.Parameters.AddWithValue(sField, True)
                        Else
                            Command.Parameters.AddWithValue(sField, False)
                        End If
                    Case "[Admin budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(32))
                    Case "[Staff school budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(33))
                    Case "[Staff support budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(34))
                    Case "[Course budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(35))
                    Case "[Materials budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(36))
                    Case "[Travel budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(37))
                    Case "[Capital budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(38))
                    Case "[Other budget]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(39))
                    Case "[Other expenditure]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(40))
                    Case "[Admin bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(41))
                    Case "[Staff bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(42))
                    Case "[StaffSupport bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(43))
                    Case "[Course bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(44))
                    Case "[Materials bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(45))
                    Case "[Travel bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(46))
                    Case "[Capital bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(47))
                    Case "[Other bubbles]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(48))
                    Case "[Category]"
                        Command.Parameters.AddWithValue(sField, "" & sDetails(49))
                End Select
                ' The next comma position drives the loop; once sFieldsin is empty, InStr returns
                ' 0 and the loop ends.
                iPos = InStr(sFieldsin, ",")
            Loop
        Else
            ' The update branch builds "column = ?" pairs and gathers the values in oValues in the
            ' same order.
            sFields = ""
            bNew = False
            sFieldsin = sFieldsin & ","
            iPos = InStr(sFieldsin, ",")
            ' Example: "[Title],[RecCert],[Hours]" with sDetails(24) equal to "True" produces
            ' "[Title] = ?,[RecCert] = True,[Hours] = ?," with two values in oValues. The yes/no
            ' columns are written into the SQL as literals, with no marker and no value, so they
            ' do not shift the positions of the others.
            Do While iPos > 0
                sField = sLeft(sFieldsin, iPos - 1)
                sFieldsin = sRight(sFieldsin, Len(sFieldsin) - iPos)

                Select Case sField
                    Case "[Title]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add(choppit(sDetails(2), 50))
                    Case "[Code]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add(choppit(sDetails(1), 9))
                    Case "[Type]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(3))
                    Case "[Start]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(4))
                    Case "[End]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(5))
                    Case "[Hours]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(6))
                    Case "[Comment]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(7))
                    Case "[Budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(8))
                    Case "[Admin]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(9))
                    Case "[School staff]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(10))
                    Case "[Support staff]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(11))
                    Case "[Course]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(12))
                    Case "[Materials]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(13))
                    Case "[Travel]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(14))
                    Case "[Capital]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(15))
                    Case "[Other]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(16))
                    Case "[Details school staff]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(17))
                    Case "[Details support staff]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(18))
                    Case "[Details materials]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(19))
                    Case "[Details capital]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(20))
                    Case "[Details other]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(21))
                    Case "[RecResults]"
                        If sDetails(22) = "True" Then
                            ' The literal True or False is placed straight in the SQL text rather
                            ' than passed as a parameter, which keeps oValues aligned with the ?
                            ' markers.
                            sFields = sFields & sField & " = " & "True" & ","
                        Else
                            sFields = sFields & sField & " = " & "False" & ","
                        End If
                    Case "[AttRecord]"
                        If sDetails(23) = "True" Then
                            sFields = sFields & sField & " = " & "True" & ","
                        Else
                            sFields = sFields & sField & " = " & "False" & ","
                        End If
                    Case "[RecCert]"
                        If sDetails(24) = "True" Then
                            sFields = sFields & sField & " = " & "True" & ","
                        Else
                            sFields = sFields & sField & " = " & "False" & ","
                        End If
                    Case "[EntResults]"
                        If sDetails(25) = "True" Then
                            sFields = sFields & sField & " = " & "True" & ","
                        Else
                            sFields = sFields & sField & " = " & "False" & ","
                        End If
                    Case "[Students]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(26))
                    Case "[CMClasses]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(27))
                    Case "[Details admin]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(28))
                    Case "[Details course]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(29))
                    Case "[Details travel]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(30))
                    Case "[Invoiced]"
                        If sDetails(31) = "True" Then
                            sFields = sFields & sField & " = " & "True" & ","
                        Else
                            sFields = sFields & sField & " = " & "False" & ","
                        End If
                    Case "[Admin budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(32))
                    Case "[Staff school budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(33))
                    Case "[Staff support budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(34))
                    Case "[Course budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(35))
                    Case "[Materials budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(36))
                    Case "[Travel budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(37))
                    Case "[Capital budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(38))
                    Case "[Other budget]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(39))
                    Case "[Other expenditure]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(40))
                    Case "[Admin bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(41))
                    Case "[Staff bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(42))
                    Case "[StaffSupport bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(43))
                    Case "[Course bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(44))
                    Case "[Materials bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(45))
                    Case "[Travel bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(46))
                    Case "[Capital bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(47))
                    Case "[Other bubbles]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(48))
                    Case "[Category]"
                        sFields = sFields & sField & " = ?,"
                        oValues.Add("" & sDetails(49))
                End Select
                iPos = InStr(sFieldsin, ",")
            Loop
            ' Drops the comma that ends the last pair.
            If sRight(sFields, 1) = "," Then
                sFields = sLeft(sFields, Len(sFields) - 1)
            End If
            ' The ID marker comes last in the statement, so its value is added to oValues after
            ' every column value. Val turns sDetails(0) into a number, and text that does not
            ' start with a number gives 0.
            Me.SQL = "UPDATE [Courses] SET " & sFields & " WHERE [Id] = ?"
            oValues.Add(Val("" & sDetails(0)))
            Me.InitialiseCommand()
            ' Every parameter is named "?" because only the order in which they are added matters
            ' to OLE DB.
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Runs the statement and releases the command. The returned row count is not checked, so
        ' an update whose ID matches no row raises no error here.
        Dim iRowsAffected As Integer = ExecuteAndRelease()
        ' After an insert, the new ID is read back by matching the saved title and code on a
        ' separate instance. It is written to lRecid and sDetails(0). The first matching row is
        ' taken; with no match, both keep their previous values.
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            ' Opening the connection first means Fill finds it open and leaves it so;
            ' CloseConnection below then ends it.
            otherconn.OpenConnection()
            otherconn.SQL = "Select [ID] from [Courses] where [Title] = ? and [Code] = ?"
            otherconn.InitialiseCommand()
            otherconn.Command.Parameters.AddWithValue("[Title]", "" & sDetails(2))
            otherconn.Command.Parameters.AddWithValue("[Code]", "" & sDetails(1))
            ' FillDataTable builds its own command-bound adapter again, so this adapter is
            ' replaced there; the parameters added above stay on the kept command.
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lRecid = Val(dt.Rows.Item(0)(0))
                sDetails(0) = lRecid.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Saves a [Course units] row from sUDetails. The columns are chosen by which entries are
    ''' non-empty, not by sFieldsin: the update branch overwrites it, and the insert branch does not
    ''' read it. Clearing an entry therefore leaves the stored value unchanged on update, and slot
    ''' 11 is never written. After an insert, the ID is read back by course ID, code and version.
    ''' </summary>
    Public Sub save_course_unit(ByRef lRecid As Long, ByVal sFieldsin As String)
        Dim sField As String
        Dim sSql As String
        Dim iPos As Integer
        Dim sValues, sFields As String
        Dim bNew As Boolean
        Dim oValues As New List(Of Object)

        sValues = "("
        sFields = ""


        ' Each non-empty slot adds one marker and one column, with a comma placed before every
        ' column after [Course ID]. Example: slots 1, 2 and 6 set give sFields "[Course
        ' ID],[Code],[Title]" and sValues "(?,?,?,".
        If "" & sUDetails(1) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & "[Course ID]"
        End If
        If "" & sUDetails(2) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Code]"
        End If
        If "" & sUDetails(3) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Version]"
        End If
        If "" & sUDetails(4) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Level]"
        End If
        If "" & sUDetails(5) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Credits]"
        End If
        If "" & sUDetails(6) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Title]"
        End If
        If "" & sUDetails(7) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Provider]"
        End If
        If "" & sUDetails(8) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Location]"
        End If
        If "" & sUDetails(9) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Domain]"
        End If
        If "" & sUDetails(10) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Provider name]"
        End If
        If "" & sUDetails(12) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Sort order]"
        End If

        ' Mid used as a statement overwrites the last character in place, turning the trailing
        ' comma into a closing bracket; "(?,?,?," becomes "(?,?,?)".
        Mid(sValues, Len(sValues), 1) = ")"

        If lRecid = -999 Then   'ADDED
            bNew = True
            ' The parameters are added by walking the same sFields list the SQL was built from, so
            ' their order matches the markers.
            Me.SQL = "INSERT INTO [Course units] (" & sFields & ") VALUES " & sValues
            Me.InitialiseCommand()
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Course ID]"
                        ' Lengths applied on insert: course ID 9 characters, code 6, title 140,
                        ' domain 50 and provider name 30; the other slots are passed through as
                        ' text.
                        Command.Parameters.AddWithValue(sField, "" & choppit(sUDetails(1), 9))
                    Case "[Code]"
                        Command.Parameters.AddWithValue(sField, "" & choppit(sUDetails(2), 6))
                    Case "[Version]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(3))
                    Case "[Level]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(4))
                    Case "[Credits]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(5))
                    Case "[Title]"
                        Command.Parameters.AddWithValue(sField, "" & choppit(sUDetails(6), 140))
                    Case "[Provider]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(7))
                    Case "[Location]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(8))
                    Case "[Domain]"
                        Command.Parameters.AddWithValue(sField, "" & choppit(sUDetails(9), 50))
                    Case "[Provider name]"
                        Command.Parameters.AddWithValue(sField, "" & choppit(sUDetails(10), 30))
                    Case "[Sort order]"
                        Command.Parameters.AddWithValue(sField, "" & sUDetails(12))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            Me.InitialiseCommand()
        Else
            sSql = ""
            bNew = False
            ' The update walks the column list built above, so only non-empty slots are set.
            sFieldsin = sFields & ","
            iPos = InStr(sFieldsin, ",")
            Do While iPos > 0
                sField = sLeft(sFieldsin, iPos - 1)
                sFieldsin = sRight(sFieldsin, Len(sFieldsin) - iPos)

                Select Case sField
                    Case "[Course ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(1), 9))
                    Case "[Code]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(2), 6))
                    Case "[Version]"
                        sSql = sSql & sField & " = ?,"
                        ' On update, version and level are also limited to 2 characters and
                        ' credits to 3.
                        oValues.Add(choppit(sUDetails(3), 2))
                    Case "[Level]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(4), 2))
                    Case "[Credits]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(5), 3))
                    Case "[Title]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(6), 140))
                    Case "[Provider]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUDetails(7))
                    Case "[Location]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUDetails(8))
                    Case "[Domain]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(9), 50))
                    Case "[Provider name]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sUDetails(10), 30))
                    Case "[Sort order]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUDetails(12))
                End Select
                iPos = InStr(sFieldsin, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' The ID is joined into the SQL text as digits rather than passed as a parameter, so
            ' oValues holds only the column values for the ? markers.
            Me.SQL = "UPDATE [Course units] SET " & sSql & " WHERE [ID] = " & lRecid
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Runs the insert or update and clears Command.
        Dim iRowsAffected As Integer = ExecuteAndRelease()
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' Version is part of the match, so several versions of the same unit code under one
            ' course each resolve to their own row.
            otherconn.SQL = "Select [ID] from [Course units] where [Course ID] = ? and [Code] = ? and [Version] = ?"
            otherconn.InitialiseCommand()
            otherconn.Command.Parameters.AddWithValue("[Course ID]", "" & sUDetails(1))
            otherconn.Command.Parameters.AddWithValue("[Code]", "" & sUDetails(2))
            otherconn.Command.Parameters.AddWithValue("[Version]", "" & sUDetails(3))
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            ' With no match, lRecid stays -999 and sUDetails(0) keeps its previous value.
            If dt.Rows.Count > 0 Then
                lRecid = Val(dt.Rows.Item(0)(0))
                sUDetails(0) = lRecid.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Fits text to iLen characters and removes double quotes. Padding with iLen spaces gives sLeft
    ''' enough characters even for short or Nothing input; Trim then removes the padding and any
    ''' outer blanks. Quotes are removed after the cut, so the result can be shorter than iLen.
    ''' Example: for the text A"B and an iLen of 5, padding gives A"B followed by five spaces. The
    ''' cut keeps A"B plus two spaces, the trim leaves A"B, and the result is AB.
    ''' </summary>
    Public Function choppit(ByVal stext As String, ByVal iLen As Integer) As String
        Dim iPos As Integer
        Dim Starter As String

        Starter = Trim(sLeft(stext & Space(iLen), iLen))
        iPos = InStr(Starter, Chr(34))
        ' Each pass joins the text before and after the first remaining quote, until none is left.
        Do While iPos > 0
            Starter = sLeft(Starter, iPos - 1) & sRight(Starter, Len(Starter) - iPos)
            iPos = InStr(Starter, Chr(34))
        Loop
        choppit = Starter

    End Function

    ''' <summary>
    ''' Inserts or updates a [Documents] row from sDocDetails, with -999 marking a new record. An
    ''' empty sFieldsin on insert means all eight columns. On insert, Height and Format are stored
    ''' as numbers from Val, and the text columns are cut to fixed lengths by choppit. After an
    ''' insert, the ID is found by title.
    ''' </summary>
    Public Sub save_document(ByRef lIRec As Long, ByVal sFieldsin As String)

        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos, iRowsAffected As Integer
        Dim sValues, sFields As String
        Dim bNew As Boolean
        Dim oValues As New List(Of Object)
        sFields = ""

        If lIRec = -999 Then
            bNew = True

            sSql = sFieldsin
            ' An empty list on insert selects the full default column set with eight matching
            ' markers.
            If sSql = "" Then
                sFields = "[Title],[Type],[Contents],[Logo],[Position],[Width],[Height],[Format]"
                sValues = "(?,?,?,?,?,?,?,?)"
            Else
                ' Otherwise markers are built from the given list exactly as in save_course.
                sValues = "("
                sFields = ""

                'add parameter sign for each field
                iPos = InStr(sSql, ",")
                Do While iPos > 0
                    sValues = sValues & "?,"
                    sFields = sFields & sLeft(sSql, iPos - 1) & ","
                    sSql = sRight(sSql, Len(sSql) - iPos)
                    iPos = InStr(sSql, ",")
                Loop
                sValues = sValues & "?)"
                sFields = sFields & sSql
            End If

            'then add sql field names
            Me.SQL = "INSERT INTO [Documents] (" & sFields & ") VALUES " & sValues

            Me.InitialiseCommand()
            iInstr = 0
            ' The trailing comma lets the last column name be read by the same loop.
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)


                Select Case sField
                    Case "[ID]"
                        ' [ID] is accepted in both branches and takes sDocDetails(0) as a number.
                        Command.Parameters.AddWithValue(sField, Val("" & sDocDetails(0)))
                    Case "[Title]"
                        Command.Parameters.AddWithValue(sField, choppit("" & sDocDetails(1), 50))
                    Case "[Type]"
                        Command.Parameters.AddWithValue(sField, choppit("" & sDocDetails(2), 12))
                    Case "[Contents]"
                        Command.Parameters.AddWithValue(sField, "" & sDocDetails(3))
                    Case "[Logo]"
                        Command.Parameters.AddWithValue(sField, choppit("" & sDocDetails(4), 60))
                    Case "[Position]"
                        Command.Parameters.AddWithValue(sField, choppit("" & sDocDetails(5), 5))
                    Case "[Width]"
                        Command.Parameters.AddWithValue(sField, choppit("" & sDocDetails(6), 5))
                    Case "[Height]"
                        Command.Parameters.AddWithValue(sField, Val("" & sDocDetails(7)))
                    Case "[Format]"
                        Command.Parameters.AddWithValue(sField, Val("" & sDocDetails(8)))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            sFields = ""
            bNew = False

            ' The update uses the caller's list; any name not matched below is skipped without a
            ' marker.
            sFields = sFieldsin & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(Val("" & sDocDetails(0)))
                    Case "[Title]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sDocDetails(1), 50))
                    Case "[Type]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sDocDetails(2))
                    Case "[Contents]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sDocDetails(3))
                    Case "[Logo]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sDocDetails(4))
                    Case "[Position]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sDocDetails(5), 5))
                    Case "[Width]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add(choppit(sDocDetails(6), 5))
                    Case "[Height]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sDocDetails(7))
                    Case "[Format]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sDocDetails(8))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' As in save_course, the ID marker is last, and its value is appended after all column
            ' values.
            Me.SQL = "UPDATE [Documents] SET " & sSql & " WHERE [ID] = ?"
            oValues.Add(Val("" & sDocDetails(0)))
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        iRowsAffected = ExecuteAndRelease()
        ' The new ID is found on a separate instance and written to lIRec and sDocDetails(0). With
        ' no match, both keep their previous values.
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' The title passes through twinapostrophes and is placed inside quotes in the SQL text
            ' rather than bound as a parameter. In Access SQL, '' & [Title] joins an empty string
            ' to the column, so a Null title compares as empty text. Sorting by ID descending puts
            ' the highest ID first, and that row is taken when several documents share a title.
            otherconn.SQL = "Select [ID] from [Documents] where '' & [Title] = '" & twinapostrophes(sDocDetails(1)) & "' order by ID DESC"
            otherconn.InitialiseCommand()
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lIRec = Val(dt.Rows.Item(0)(0))
                sDocDetails(0) = lIRec.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Inserts or updates a [Users] row from sUserdets, with -999 marking a new record. An empty
    ''' list on insert means Logon, Password and Rights. After an insert, the ID is read back by
    ''' logon, highest ID first.
    ''' </summary>
    Public Sub save_user(ByRef lIRec As Long, ByVal sFieldsin As String)

        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos, iRowsAffected As Integer
        Dim sValues, sFields As String
        Dim bNew As Boolean
        Dim oValues As New List(Of Object)
        sFields = ""

        If lIRec = -999 Then
            bNew = True

            sSql = sFieldsin
            ' The default list and its three markers must stay the same length.
            If sSql = "" Then
                sFields = "[Logon],[Password],[Rights]"
                sValues = "(?,?,?)"
            Else
                sValues = "("
                sFields = ""

                'add parameter sign for each field
                iPos = InStr(sSql, ",")
                Do While iPos > 0
                    sValues = sValues & "?,"
                    sFields = sFields & sLeft(sSql, iPos - 1) & ","
                    sSql = sRight(sSql, Len(sSql) - iPos)
                    iPos = InStr(sSql, ",")
                Loop
                sValues = sValues & "?)"
                sFields = sFields & sSql
            End If

            'then add sql field names
            Me.SQL = "INSERT INTO [Users] (" & sFields & ") VALUES " & sValues

            ' Parameters follow the column list order, matching the markers.
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)


                Select Case sField
                    Case "[Logon]"
                        Command.Parameters.AddWithValue(sField, "" & sUserdets(1))
                    Case "[Password]"
                        Command.Parameters.AddWithValue(sField, "" & sUserdets(2))
                    Case "[Rights]"
                        Command.Parameters.AddWithValue(sField, "" & sUserdets(3))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            sFields = ""
            bNew = False

            ' Only [Logon], [Password] and [Rights] are recognised; other names add nothing to the
            ' SET list.
            sFields = sFieldsin & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Logon]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUserdets(1))
                    Case "[Password]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUserdets(2))
                    Case "[Rights]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sUserdets(3))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' The ID is joined into the SQL as digits, so oValues holds only the column values.
            Me.SQL = "UPDATE [Users] SET " & sSql & " WHERE [ID] = " & lIRec
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Runs the statement and clears Command before any lookup.
        iRowsAffected = ExecuteAndRelease()
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' The logon is placed in quotes after twinapostrophes. If several rows share it, the
            ' highest ID is taken.
            otherconn.SQL = "Select [ID] from [Users] where [Logon] = '" & twinapostrophes(sUserdets(1)) & "' order by ID DESC"
            otherconn.InitialiseCommand()
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lIRec = Val(dt.Rows.Item(0)(0))
                sUserdets(0) = lIRec.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Inserts or updates a [Student courses] row from sSDetails, with -999 marking a new record. A
    ''' student ID of "0" is replaced by a newly allocated one first. After an insert, the ID is
    ''' read back by student ID and course ID.
    ''' </summary>
    Public Sub save_enrolment(ByRef lIRec As Long, ByVal sFieldsin As String)

        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos, iRowsAffected As Integer
        Dim sValues, sFields As String
        Dim bNew As Boolean
        Dim lMaxId As Long
        Dim oValues As New List(Of Object)
        sFields = ""
        ' Allocation: IDs below 1000 are read in ascending order, and the last one, the largest,
        ' plus one is used. For IDs 3, 7 and 12 the new ID is 13. With no rows, lMaxId stays 0 and
        ' the new ID is 1. The result goes into sSDetails(1), where both the insert and the lookup
        ' below read it.
        If sSDetails(1) = "0" Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' No OpenConnection call precedes this fill, so Fill opens and closes the connection
            ' itself.
            otherconn.SQL = "Select [Student ID] from [Student courses] where [Student ID] < 1000 order by [Student Id]"
            otherconn.InitialiseCommand()
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                ' The last row of the ascending list holds the largest ID; its value is converted
                ' to Long on assignment.
                lMaxId = dt.Rows(dt.Rows.Count - 1)(0)
            End If
            ' Dispose closes and releases this instance's connection, so no separate
            ' CloseConnection is needed here.
            dt.Dispose()
            otherconn.Dispose()

            ' Because only IDs under 1000 are considered, allocation restarts from the largest
            ' such ID even when higher IDs exist.
            lMaxId = lMaxId + 1
            sSDetails(1) = lMaxId.ToString
        End If
        If lIRec = -999 Then
            bNew = True

            sSql = sFieldsin
            If sSql = "" Then
                ' The default list has nine columns and nine markers; the spelling of [Ethncity]
                ' must match the Case label below.
                sFields = "[Student ID],[Course ID],[Family name],[First names],[Year],[Gender],[Ethncity],[NSID],[DOB]"
                sValues = "(?,?,?,?,?,?,?,?,?)"
            Else
                sValues = "("
                sFields = ""

                'add parameter sign for each field
                iPos = InStr(sSql, ",")
                Do While iPos > 0
                    sValues = sValues & "?,"
                    sFields = sFields & sLeft(sSql, iPos - 1) & ","
                    sSql = sRight(sSql, Len(sSql) - iPos)
                    iPos = InStr(sSql, ",")
                Loop
                sValues = sValues & "?)"
                sFields = sFields & sSql
            End If

            'then add sql field names
            Me.SQL = "INSERT INTO [Student courses] (" & sFields & ") VALUES " & sValues

            ' Values are added in column order so they line up with the markers.
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)

                Select Case sField
                    Case "[Student ID]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(1))
                    Case "[Course ID]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(2))
                    Case "[Family name]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(3))
                    Case "[First names]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(4))
                    Case "[Year]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(5))
                    Case "[Gender]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(6))
                    Case "[Ethncity]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(7))
                    Case "[NSID]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(8))
                    Case "[DOB]"
                        Command.Parameters.AddWithValue(sField, "" & sSDetails(9))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            sFields = ""
            bNew = False

            ' The update accepts the caller's list, including [Comment], which only this branch
            ' recognises.
            sFields = sFieldsin & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Student ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(1))
                    Case "[Course ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(2))
                    Case "[Family name]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(3))
                    Case "[First names]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(4))
                    Case "[Year]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(5))
                    Case "[Gender]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(6))
                    Case "[Ethncity]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(7))
                    Case "[NSID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(8))
                    Case "[DOB]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(9))
                    Case "[Comment]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sSDetails(10))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' The ID is joined into the SQL text rather than bound.
            Me.SQL = "UPDATE [Student courses] SET " & sSql & " WHERE [ID] = " & lIRec
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        iRowsAffected = ExecuteAndRelease()
        ' The lookup binds the student ID as a number from Val and the course ID as text. The
        ' first matching row's ID goes to lIRec and sSDetails(0).
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            otherconn.SQL = "Select [ID] from [Student courses] where [Student ID] = ? and [Course ID] = ?"
            otherconn.InitialiseCommand()
            otherconn.Command.Parameters.AddWithValue("[Student ID]", Val("" & sSDetails(1)))
            otherconn.Command.Parameters.AddWithValue("[Course ID]", "" & sSDetails(2))
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lIRec = Val(dt.Rows.Item(0)(0))
                sSDetails(0) = lIRec.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Saves a [Results] row keyed on student ID and code from sRDetails. It first looks for an
    ''' existing row, updating it if found and inserting otherwise. No ID is returned to the caller.
    ''' </summary>
    Public Sub save_result()
        Dim iRowsAffected As Integer
        Dim isave As Integer
        Dim dt As New DataTable
        Dim bNew As Boolean
        Dim lRec As Long
        Dim oValues As New List(Of Object)

        ' isave stays 0 unless the lookup finds a row.
        isave = 0
        Dim otherconn As New DORLERABase
        otherconn.OpenConnection()
        otherconn.SQL = "Select [ID] from [Results] where [Student ID] = ? and [Code] = ?"
        otherconn.InitialiseCommand()
        ' The student ID is bound as a number, and the code as text.
        otherconn.Command.Parameters.AddWithValue("[Student ID]", Val("" & sRDetails(1)))
        otherconn.Command.Parameters.AddWithValue("[Code]", "" & sRDetails(2))
        otherconn.InitialiseDataAdapter()
        otherconn.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            lRec = Val(dt.Rows.Item(0)(0))
            ' -1 marks that a row exists; lRec keeps its ID for the WHERE clause of the update.
            isave = -1
        End If
        otherconn.CloseConnection()
        otherconn.Dispose()

        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos As Integer
        Dim sValues As String
        Dim sFields As String = ""

        ' Columns are chosen by which slots are non-empty, as in save_course_unit, with commas
        ' placed before every column after [Student ID].
        sValues = "("
        sFields = ""


        If "" & sRDetails(1) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & "[Student ID]"
        End If
        If "" & sRDetails(2) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Code]"
        End If
        ' Version is included only when it is exactly one character; a blank or longer version is
        ' left out of both the insert and the update.
        If "" & sRDetails(3) <> "" And Len("" & sRDetails(3)) = 1 Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Version]"
        End If
        If "" & sRDetails(4) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Result]"
        End If
        ' The date comes from slot 6; slot 5 is not used by this method.
        If "" & sRDetails(6) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Date]"
        End If

        ' Replaces the trailing comma with the closing bracket, as in save_course_unit.
        Mid(sValues, Len(sValues), 1) = ")"

        ' With no existing row, a new one is inserted from the same column list.
        If isave = 0 Then   'ADDED
            Me.SQL = "INSERT INTO [Results] (" & sFields & ") VALUES " & sValues
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Student ID]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(1))
                    Case "[Code]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(2))
                    Case "[Version]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(3))
                    Case "[Result]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(4))
                    Case "[Date]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(6))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            bNew = False
            ' The update reuses the column list, so empty slots leave their stored values
            ' unchanged.
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)

                Select Case sField
                    Case "[Student ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sRDetails(1))
                    Case "[Code]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sRDetails(2))
                    Case "[Version]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sRDetails(3))
                    Case "[Result]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sRDetails(4))
                    Case "[Date]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sRDetails(6))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' lRec comes from the lookup above and is joined into the SQL as digits.
            Me.SQL = "UPDATE [Results] SET " & sSql & " WHERE [ID] = " & lRec
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Both branches end here, so Command is cleared whichever path ran.
        iRowsAffected = ExecuteAndRelease()
    End Sub


    ''' <summary>
    ''' Creates a [Results] row holding only student ID, code and version. It does so only when no
    ''' row exists yet for that student and code, so it never changes an existing result.
    ''' </summary>
    Public Sub create_blank_result()
        Dim iRowsAffected As Integer
        Dim isave As Integer
        Dim dt As New DataTable
        Dim lRec As Long
        Dim sFields As String = ""

        ' The same lookup as save_result decides whether a row already exists.
        isave = 0
        Dim otherconn As New DORLERABase
        otherconn.OpenConnection()
        otherconn.SQL = "Select [ID] from [Results] where [Student ID] = ? and [Code] = ?"
        otherconn.InitialiseCommand()
        otherconn.Command.Parameters.AddWithValue("[Student ID]", Val("" & sRDetails(1)))
        otherconn.Command.Parameters.AddWithValue("[Code]", "" & sRDetails(2))
        otherconn.InitialiseDataAdapter()
        otherconn.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            lRec = Val(dt.Rows.Item(0)(0))
            isave = -1
        End If
        otherconn.CloseConnection()
        otherconn.Dispose()

        Dim sField As String
        Dim iInstr, iPos As Integer
        Dim sValues As String

        ' Only this branch builds and runs a command; when a row exists, the method ends without
        ' touching Command.
        If isave = 0 Then   'ADDED

            ' Fixed three columns with three markers; version is stored as given, without the
            ' one-character check that save_result applies.
            sValues = "(?,?,?)"
            sFields = "[Student ID],[Code],[Version]"
            Me.SQL = "INSERT INTO [Results] (" & sFields & ") VALUES " & sValues
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Student ID]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(1))
                    Case "[Code]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(2))
                    Case "[Version]"
                        Command.Parameters.AddWithValue(sField, "" & sRDetails(3))

                End Select
                iPos = InStr(sFields, ",")
            Loop

            iRowsAffected = ExecuteAndRelease()
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates a [Providers] row from sPDetails, with -999 marking a new record. Columns
    ''' come from the non-empty slots 1 to 4. After an insert, the ID is read back by provider name.
    ''' </summary>
    Public Sub save_provider(ByRef lIRec As Long)
        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos, iRowsAffected As Integer
        Dim sValues, sFields As String
        Dim bNew As Boolean
        Dim oValues As New List(Of Object)

        ' The list is built with a comma before every column after [Provider], and one marker per
        ' non-empty slot.
        sValues = "("
        sFields = ""


        If "" & sPDetails(1) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & "[Provider]"
        End If
        If "" & sPDetails(2) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Provider code]"
        End If
        If "" & sPDetails(3) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Location]"
        End If
        If "" & sPDetails(4) <> "" Then
            sValues = sValues & "?,"
            sFields = sFields & ",[Accredited]"
        End If

        ' Replaces the final comma with a closing bracket, e.g. "(?,?," becomes "(?,?)".
        Mid(sValues, Len(sValues), 1) = ")"

        ' -999 selects the insert; any other value is used as the ID in the update's WHERE clause.
        If lIRec = -999 Then
            bNew = True
            Me.SQL = "INSERT INTO [Providers] (" & sFields & ") VALUES " & sValues
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)

                Select Case sField
                    Case "[Provider]"
                        Command.Parameters.AddWithValue(sField, "" & sPDetails(1))
                    Case "[Provider code]"
                        Command.Parameters.AddWithValue(sField, "" & sPDetails(2))
                    Case "[Location]"
                        Command.Parameters.AddWithValue(sField, "" & sPDetails(3))
                    Case "[Accredited]"
                        Command.Parameters.AddWithValue(sField, "" & sPDetails(4))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            bNew = False
            ' The update reuses the built list, so blank slots leave the stored values unchanged.
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)

                Select Case sField
                    Case "[Provider]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sPDetails(1))
                    Case "[Provider code]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sPDetails(2))
                    Case "[Location]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sPDetails(3))
                    Case "[Accredited]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sPDetails(4))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            Me.SQL = "UPDATE [Providers] SET " & sSql & " WHERE [ID] = " & lIRec
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Runs the statement and clears Command before the lookup uses its own instance.
        iRowsAffected = ExecuteAndRelease()
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' The name is placed in quotes after twinapostrophes. The first matching row is taken,
            ' without ordering.
            otherconn.SQL = "Select [ID] from [Providers] where [Provider] = '" & twinapostrophes(sPDetails(1)) & "'"
            otherconn.InitialiseCommand()
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lIRec = Val(dt.Rows.Item(0)(0))
                sPDetails(0) = lIRec.ToString
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Inserts or updates a [Course Assessments] row from sODetails, with -999 marking a new
    ''' record. Both branches always write all five columns, including empty ones. The incoming lRec
    ''' and, after an insert, the retrieved ID are recorded with saveit.
    ''' </summary>
    Public Sub save_other(ByRef lRec As Long)
        Dim sField As String
        Dim sSql As String
        Dim iInstr, iPos As Integer
        Dim sValues As String
        Dim sFields As String = ""
        Dim bNew As Boolean
        Dim oValues As New List(Of Object)
        ' Logs the incoming record number before any database work.
        saveit("Saving and lrec in = " & lRec.ToString)

        If lRec = -999 Then   'ADDED
            bNew = True
            ' Fixed column list with five markers; the parameters below are added in the same
            ' order.
            sFields = "[Course ID],[Certificate],[Abbreviation],[Provider],[Code]"
            sValues = "(?,?,?,?,?)"
            Me.SQL = "INSERT INTO [Course Assessments] (" & sFields & ") VALUES " & sValues
            Me.InitialiseCommand()
            iInstr = 0
            sFields = sFields & ","
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)
                Select Case sField
                    Case "[Course ID]"
                        Command.Parameters.AddWithValue(sField, "" & sODetails(1))
                    Case "[Certificate]"
                        Command.Parameters.AddWithValue(sField, "" & sODetails(2))
                    Case "[Abbreviation]"
                        Command.Parameters.AddWithValue(sField, "" & sODetails(3))
                    Case "[Provider]"
                        Command.Parameters.AddWithValue(sField, "" & sODetails(4))
                    Case "[Code]"
                        Command.Parameters.AddWithValue(sField, "" & sODetails(5))
                End Select
                iPos = InStr(sFields, ",")
            Loop
        Else
            sSql = ""
            sFields = ""
            bNew = False
            ' The trailing comma is already in the literal, so the loop reads all five names.
            sFields = "[Course ID],[Certificate],[Abbreviation],[Provider],[Code],"
            iPos = InStr(sFields, ",")
            Do While iPos > 0
                sField = sLeft(sFields, iPos - 1)
                sFields = sRight(sFields, Len(sFields) - iPos)

                Select Case sField
                    Case "[Course ID]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sODetails(1))
                    Case "[Certificate]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sODetails(2))
                    Case "[Abbreviation]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sODetails(3))
                    Case "[Provider]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sODetails(4))
                    Case "[Code]"
                        sSql = sSql & sField & " = ?,"
                        oValues.Add("" & sODetails(5))
                End Select
                iPos = InStr(sFields, ",")
            Loop
            If sRight(sSql, 1) = "," Then
                sSql = sLeft(sSql, Len(sSql) - 1)
            End If
            ' The ID is joined into the SQL text as digits, so oValues holds only the five column
            ' values.
            Me.SQL = "UPDATE [Course Assessments] SET " & sSql & " WHERE [ID] = " & lRec
            Me.InitialiseCommand()
            For Each oValue As Object In oValues
                Command.Parameters.AddWithValue("?", oValue)
            Next
        End If
        ' Runs the statement and clears Command.
        Dim iRowsAffected As Integer = ExecuteAndRelease()
        If bNew Then
            Dim otherconn As New DORLERABase
            Dim dt As New DataTable
            otherconn.OpenConnection()
            ' Course ID and certificate are placed in quotes after twinapostrophes. Sorting by ID
            ' descending makes the highest matching ID the one taken.
            otherconn.SQL = "Select [ID] from [Course Assessments] where [Course ID] = '" & twinapostrophes(sODetails(1)) & "' and [Certificate] = '" & twinapostrophes(sODetails(2)) & "' order by [ID] DESC"
            otherconn.InitialiseCommand()
            otherconn.InitialiseDataAdapter()
            otherconn.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                lRec = Val(dt.Rows.Item(0)(0))
                sODetails(0) = lRec.ToString
                ' Logs the ID found, so the log shows both the incoming and the resulting record
                ' numbers.
                saveit("Retrieved lrec = " & sODetails(0))
            End If
            otherconn.CloseConnection()
            otherconn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Appends one entry to a text file in sApppath. FreeFile supplies an unused file number, and
    ''' Append mode creates the file if it does not exist. The file is closed after each write, so
    ''' entries are not held in a buffer between calls.
    ''' </summary>
    Private Sub saveit(ByVal stext As String)
        Dim outnum As Integer = FreeFile()
        FileOpen(outnum, sApppath & "\telmevan.text", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        ' PrintLine already ends the line, so the extra vbCrLf leaves a blank line after each
        ' entry.
        PrintLine(outnum, stext & vbCrLf)
        FileClose(outnum)
    End Sub

    ''' <summary>
    ''' Runs any statement text directly, with no parameters, so all values must already be in sSql.
    ''' Text not starting with SELECT, INSERT, UPDATE or DELETE plus a space runs as a stored
    ''' procedure. If Command is still set from an earlier step, InitialiseCommand keeps that
    ''' command instead of using sSql.
    ''' </summary>
    Public Sub update(ByVal sSql As String)
        Dim iResult As Integer
        SQL = sSql
        InitialiseCommand()
        ' The affected row count is stored but not returned, and Command is cleared for the next
        ' call.
        iResult = ExecuteAndRelease()
    End Sub

End Class
