Module Star
Public sSitename As String, sApppath As String, sYear As String, dbname As String, sDefault_year As String
Public bFirst_entry As Boolean
Public sLogon As String, sUsername As String, lteacherID As Long, staropen As Integer
Public bKamar As Boolean, sCMPath As String, sRights As String, sSchoolnumber As String
Public sAppDesktop As String, bLoadnewstandards As Boolean
Public sMUSACSQL As String, MUSACConnection As System.Data.OleDb.OleDbConnection,  MUSACCommand As System.Data.OleDb.OleDbCommand, MUSACDataAdapter As System.Data.OleDb.OleDbDataAdapter
Public sMainfile As String
Public sSQL2 As String,  MUSACConnection2 As System.Data.OleDb.OleDbConnection,  MUSACCommand2 As System.Data.OleDb.OleDbCommand, MUSACDataAdapter2 As System.Data.OleDb.OleDbDataAdapter
Public sSQL3 As String, MUSACConnection3 As System.Data.OleDb.OleDbConnection,  MUSACCommand3 As System.Data.OleDb.OleDbCommand, MUSACDataAdapter3 As System.Data.OleDb.OleDbDataAdapter
Public sMainfile2 As String, sStudentyear As String
Public sRTFs() As String, iRtfcount As Integer, printbits As Long
Public sDetails(100) As String
Public iCoursedetails As Integer = 48, sDocDetails(10) As String, sUDetails(12) As String, sSDetails(12) As String
Public sRDetails(6) As String, sPDetails(4) As String, sODetails(5) As String, sUserdets(5) As String
Public lButtonfore As System.Drawing.Color, lButtonback As System.Drawing.Color

Public Function sRight(ByVal sTemp As String, ByVal iLen As Integer) As String
    If iLen <= 0 Then
        sRight = ""
        Exit Function
    End If
    If Len(sTemp) <= iLen Then
        sRight = sTemp
        Exit Function
    End If
    sRight = Mid(sTemp, Len(sTemp) - iLen + 1, iLen)
End Function
Public Function sLeft(ByVal sTemp As String, ByVal iLen As Integer) As String
    If iLen <= 0 Then
        sLeft = ""
        Exit Function
    End If
    If Len(sTemp) <= iLen Then
        sLeft = sTemp
        Exit Function
    End If
    sLeft = Mid(sTemp, 1, iLen)
End Function
Public Function decode_password(ByVal passin As String) As String
    'Given an ASCII string (passin) less than length 11 made up of printable
    '   characters (Chr$ 32-127, no control characters, up to 10 characters)
    'This function returns a string (result) containing the printable
    '   'decoded' version by reversing the injective function.

    Dim Result As String, i As Integer, x As String, y As Integer
    Dim j As Integer, w As Integer

    'trim passin to first 10 characters: truncate...
    Dim passin_len As Integer
    passin_len = Len(passin)      'find length of passin
    If passin_len > 10 Then passin_len = 10  'truncate

    Dim result_chr As Integer
    Dim binstr As String
    Dim bitnum As Integer
    Dim temp As Integer

    Result = ""
    For i = 1 To passin_len
        result_chr = Asc(Mid$(passin, i, 1))
        'convert ascii character code to unsigned byte
        If result_chr = 32 Then
            Result = Result & " "
        Else

            'convert unsigned byte into 8-bit array bin(8)
            'reverse the binary bitstring !!
            binstr = ""
            For bitnum = 1 To 8
                temp = result_chr \ 2
                w = 1 - (result_chr - 2 * temp)
                binstr = binstr & RTrim(LTrim(Str$(w)))
                result_chr = temp
            Next bitnum

            '& reconstruct unsigned binary byte:
            result_chr = 0
            For bitnum = 1 To 8
                result_chr = result_chr + _
                            Val(Mid$(binstr, bitnum, 1)) * 2 ^ (8 - bitnum)
            Next bitnum

            'offset result_chr by a factor which is dependent upon
            'the position of the character.
            Result = Result & Chr(result_chr - 3 * i)
        End If
    Next i

    For i = 1 To 10
        If Mid(Result, i, 1) = "_" Then
            Mid(Result, i, 1) = " "
        End If
    Next i
    decode_password = Trim(Result)

End Function
Public Sub test_structure(ByVal dname As String)
    'subroutine to test the new structural requirements for the install
    Dim sOldname As String = dbname
    dbname = dname
    Try
        'check for [Structests] table and, if it does not exist create it
        test_for_structests_table()
    Catch

    End Try
    If check_done("add_UDLists") = False Then
        add_UDLists()
        add_check("add_UDLists")
    End If
    If check_done("add_Documents") = False Then
        add_Documents()
        add_check("add_Documents")
    End If
    If check_done("add_units_table") = False Then
        add_units_table()
        add_check("add_units_table")
    End If
    If check_done("add_course_type") = False Then
        add_course_type()
        add_check("add_course_type")
    End If
    dbname = sOldname

End Sub
Public Function check_done(sTest As String) As Boolean
    check_done = False
    Dim dba As New DORLERABase
    Try
        dba.OpenConnection()
        dba.SQL = "Select * from [Structests] where [Title] = '" & twinapostrophes(sTest) & "'"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            check_done = True
        End If
        dba.Dispose()
    Catch
        dba.Dispose()
    End Try
End Function
Public Sub add_check(sTest As String)
    Dim dba As New DORLERABase, iOK As Integer
    dba.OpenConnection()
    dba.SQL = "Select Count(*) from [Structests] where [Title] = '" & twinapostrophes(sTest) & "'"
    dba.InitialiseCommand()
    iOK = dba.Command.ExecuteScalar()
    dba.Dispose()
    If iOK = 0 Then
        Try
            dba = New DORLERABase
            dba.OpenConnection()
            dba.SQL = "Insert Into [Structests] ([ID], [Title], [Date]) Values ('999' , '" & twinapostrophes(sTest) & "',?)"
            dba.InitialiseCommand()
            dba.Command.Parameters.AddWithValue("?", Today)
            iOK = dba.Command.ExecuteNonQuery()
            dba.Dispose()
        Catch ex As System.Data.OleDb.OleDbException
            Throw New System.Exception(ex.Message, ex.InnerException)
        End Try
    End If
End Sub
Public Sub test_for_structests_table()
    Dim dba As New DORLERABase, btest As Boolean
    'return False if all is ok...
    btest = False
    Try
        dba.OpenConnection()    'if table missing this will throw an error
        dba.SQL = "Select * from [Structests]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count = 0 Then   'table but no entries
            btest = True
        End If
        dt.Dispose()
        dba.Dispose()
    Catch                  'no table
        dba.Dispose()
        btest = True
    End Try

    If btest Then
        Try
            Dim sSQL As String = "CREATE TABLE Structests " & _
                                "(ID int NOT NULL," & _
                                "Title nvarchar(50))"
            Dim cn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            cn.Open()
            Dim cm As New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        Catch

        End Try
    End If

    Try
        Using cn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        cn.Open()
        Dim sSql As String = "Alter Table [Structests] ADD COLUMN [Date] DateTime"
        Dim cm As New System.Data.OleDb.OleDbCommand(sSql, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        End Using
    Catch

    End Try


End Sub
Public Sub add_UDLists()
    'To test for the existance of the UDLists table and, if it dos not exist, create it
    ' to store User Defined lists
    Dim sSQL As String, cn As System.Data.OleDb.OleDbConnection, cm As System.Data.OleDb.OleDbCommand
    Dim dba As New DORLERABase, btest As Boolean

    Dim bMissing As Boolean = False
    btest = False
    Try
        dba.OpenConnection()    'if table missing this will throw an error
        dba.SQL = "Select [ID] from [UDLists]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count = 0 Then   'table but no entries
            btest = True
        End If
        dba.Dispose()
    Catch                  'no table
        dba.Dispose()
        btest = True
        bMissing = True
    End Try

    If btest Then
        sSQL = "CREATE TABLE UDLists"
        cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        cn.Open()
        If bMissing Then
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        'add columns
        sSQL = "Alter Table [UDLists] ADD COLUMN [ID] COUNTER"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [UDLists] ADD COLUMN [Title] nvarchar(50)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [UDLists] ADD COLUMN [Details] Memo"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        End If
        sSQL = "Insert Into [UDLIsts] ([Title], [Details]) Values ('Course Sample','0LandTitle~<~~101~185|Code~<~~102~80|Students~>~Total~111~57|Units taken~>~Total~112~64|Units passed~>~Total~113~69|% passed~>~~114~80|')"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Insert Into [UDLIsts] ([Title], [Details]) Values ('Student Sample','1LandFamily name~<~~201~80|First names~<~~202~80|Year~>~~203~80|No of Courses~>~Total~209~80|Units taken~>~Total~210~80|Units gained~>~Total~211~80|% success~>~~214~80|')"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
    End If
End Sub
Public Sub add_Documents()
    'to add the Documents table if it is missing
    Dim sSQL As String, cn As System.Data.OleDb.OleDbConnection, cm As System.Data.OleDb.OleDbCommand
    Dim dba As New DORLERABase, btest As Boolean
    Dim sRTF As String
    Dim bMissing As Boolean = False
    btest = False
    Try
        dba.OpenConnection()    'if table missing this will throw an error
        dba.SQL = "Select [ID] from [Documents]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count = 0 Then   'table but no entries
            btest = True
        End If
        dba.Dispose()
    Catch                  'no table
        dba.Dispose()
        btest = True
        bMissing = True
    End Try

    If btest Then
        sSQL = "CREATE TABLE Documents"
        cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        cn.Open()
        If bMissing Then
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        'add columns
        sSQL = "Alter Table [Documents] ADD COLUMN [ID] COUNTER"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Title] nvarchar(50)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Type] nvarchar(12)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Contents] Memo"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Logo] nvarchar(60)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Position] Integer"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Width] Integer"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Height] Integer"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sSQL = "Alter Table [Documents] ADD COLUMN [Format] Integer"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        End If
        sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Width], [Height], [Format]) Values ('Course Document','Course','sample logo.jpg','1','695','200',0)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sRTF = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}{\colortbl ;\red0\green255\blue0;}\viewkind4\uc1\pard\fs20 Date : \{Spec.col(90)\} \par\par\par This is a document concerning the course : \{Spec.col(101)\} \par\par Code : \{Spec.col(102)\} \par\par The course budget is \{Spec.col(108)\}  and sofar we have spent \{Spec.col(109)\} \par\par There are \{Spec.col(111)\} students taking the course and they are taking a total of \{Spec.col(112)\} \par They have, do date, passed \{Spec.col(113)\} of these\par\par They are also taking \{Spec.col(115)\} other outcomes and have passed \{Spec.col(116)\} \par\par Unit standards in this course :\par\par\{Spec.table(101)\} \par\par and their results\par\par\{Spec.table(102)\} \par\par\{Spec.table(93)\}            \cf1\b Tick here if you have got this far\b0 ....\cf0\par\par\par\par\par}"
        sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sRTF) & "' where [Title] = 'Course Document'"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()

        sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Width], [Height], [Format]) Values ('Student Document','Student','sample logo.jpg','1','700','200',0)"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()
        sRTF = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\fs20 This is a document about \{Spec.col(202)\} \{Spec.col(201)\}  of year \{Spec.col(203)\} \par\par This student has taken \{Spec.col(209)\} courses this year, including \{Spec.col(210)\} unit standards of which\par\{Spec.col(211)\} have been gained, giving a total of \{Spec.col(213)\} earned.\par\par The unit standards taken are :\par\par\{Spec.table(201)\} \par\par and Other Outcomes taken are :\par\par\{Spec.table(202)\}\par\par \{Spec.table(98)\} \par\par      This text should appear in a 1/5th page frame.\par}"
        sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sRTF) & "' where [Title] = 'Student Document'"
        cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
        cm.ExecuteNonQuery()
        cm.Dispose()

        cn.Close()
        cn.Dispose()
    End If

End Sub
Public Sub add_units_table()
    'To test for the existance of the Units table which was spun off from the UDLists table into its own table completely
    Dim sSQL As String, cn As System.Data.OleDb.OleDbConnection, cm As System.Data.OleDb.OleDbCommand
    Dim dba As New DORLERABase, btest As Boolean

    Dim bMissing As Boolean = False
    btest = False
    Try
        dba.OpenConnection()    'if table missing this will throw an error
        dba.SQL = "Select [ID] from [Units]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count = 0 Then   'table but no entries
            btest = True
        End If
        dba.Dispose()
    Catch                  'no table
        dba.Dispose()
        btest = True
        bMissing = True
    End Try

    If bMissing Then
        Try
            sSQL = "CREATE TABLE Units"
            cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            cn.Open()
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            'add columns
            sSQL = "Alter Table [Units] ADD COLUMN [ID] COUNTER"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Code] nvarchar(5)"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Version] Integer"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Level] Integer"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Credits] Integer"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Title] nvarchar(140)"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            sSQL = "Alter Table [Units] ADD COLUMN [Domain] nvarchar(60)"
            cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        Catch

        End Try
    End If
End Sub
Public Function get_default(ByVal sWhich As String) As String
    Dim Sqltext As String
    Dim dba As New DORLERABase
    get_default = ""

    Try
        dba.OpenConnection()
        Sqltext = "Select [Value] from [Defaults] where [Description] = '" & twinapostrophes(sWhich) & "'"
        dba.SQL = Sqltext
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        Dim dt As New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            Dim rowData As System.Data.DataRow
            rowData = dt.Rows(0)
            get_default = rowData(0)
        End If
        dba.Dispose()
    Catch ex As System.Data.OleDb.OleDbException
        Throw New System.Exception(ex.Message, ex.InnerException)
    End Try
End Function
Public Sub save_default(ByVal sWhich As String, ByVal sOput As String)
    Dim Sqltext As String, iOK As Integer
    Dim dba As New DORLERABase
    dba.OpenConnection()

    dba.SQL = "Update [Defaults] Set [Value] = '" & twinapostrophes(sOput) & "' where [Description] = '" & twinapostrophes(sWhich) & "'"
    dba.InitialiseCommand()
    iOK = dba.Command.ExecuteNonQuery()
    dba.Dispose()
    If iOK = 0 Then
        Try
            dba = New DORLERABase
            dba.OpenConnection()
            dba.SQL = "Insert Into [Defaults] ([Description], [Value]) Values ('" & twinapostrophes(sWhich) & "' , '" & twinapostrophes(sOput) & "')"
            dba.InitialiseCommand()
            iOK = dba.Command.ExecuteNonQuery()
            dba.Dispose()
        Catch ex As System.Data.OleDb.OleDbException
            Throw New System.Exception(ex.Message, ex.InnerException)

        End Try
    End If
End Sub
Public Sub Delete_row(ByVal sTablename As String, ByVal sFieldname As String, ByVal sFieldentry As String)
    Dim Sqltext As String, iOK As Integer
    Dim dba As New DORLERABase
    dba.OpenConnection()

    dba.SQL = "Delete * from [" & sTablename & "] where [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "'"
    dba.InitialiseCommand()
    iOK = dba.Command.ExecuteNonQuery()
    dba.Dispose()
    If iOK = 0 Then
        Try
            dba = New DORLERABase
            dba.OpenConnection()
            dba.SQL = "Delete * from [" & sTablename & "] where [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "'"
            dba.InitialiseCommand()
            iOK = dba.Command.ExecuteNonQuery()
            dba.Dispose()
        Catch ex As System.Data.OleDb.OleDbException
            Throw New System.Exception(ex.Message, ex.InnerException)
        End Try
    End If
End Sub
Public Sub save_field(ByVal sTablename As String, ByVal sTestfield As String, ByVal sTestvalue As String, ByVal sFieldname As String, ByVal sFieldentry As String)
    Dim Sqltext As String, iOK As Integer
    Dim dba As New DORLERABase
    dba.OpenConnection()

    dba.SQL = "Update [" & sTablename & "] set [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "' where [" & sTestfield & "] = '" & twinapostrophes(sTestvalue) & "'"
    dba.InitialiseCommand()
    iOK = dba.Command.ExecuteNonQuery()
    dba.Dispose()
    If iOK = 0 Then
        Try
            dba = New DORLERABase
            dba.OpenConnection()
            dba.SQL = "Insert Into [" & sTablename & "] ([" & sTestfield & "], [" & sFieldname & "]) Values (? , ?)"
            dba.InitialiseCommand()
            dba.Command.Parameters.AddWithValue("?", sTestvalue)
            dba.Command.Parameters.AddWithValue("?", sFieldentry)
            iOK = dba.Command.ExecuteNonQuery()
            dba.Dispose()
        Catch ex As System.Data.OleDb.OleDbException
            Throw New System.Exception(ex.Message, ex.InnerException)
        End Try
    End If
End Sub
Public Function retrieve_field(ByVal sTablename As String, ByVal sFieldtoget As String, ByVal sTestfield As String, ByVal sTestentry As String) As String
    'function to return any field as a string from any table
    Dim Sqltext As String, dt As System.Data.DataTable, dba As DORLERABase
    Dim rowData As System.Data.DataRow
    retrieve_field = ""

    Try
        dba = New DORLERABase
        dba.OpenConnection()
        If sTestfield = "ID" Then
            dba.SQL = "Select [" & sFieldtoget & "] from [" & sTablename & "] where [" & sTestfield & "] = " & CLng(sTestentry).ToString
        Else
            dba.SQL = "Select [" & sFieldtoget & "] from [" & sTablename & "] where [" & sTestfield & "] = '" & twinapostrophes(sTestentry) & "'"
        End If

        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dt = New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            rowData = dt.Rows(0)
            retrieve_field = "" & rowData(0)
        End If
        dba.Dispose()
    Catch ex As System.Data.OleDb.OleDbException
        Throw New System.Exception(ex.Message, ex.InnerException)
    End Try
End Function
Public Function twinapostrophes(ByVal sText As String) As String
    'routine to deal with apostrophes before storing strings in database
    twinapostrophes = Replace(sText, "'", "''")
End Function
Public Function get_ethnicity(ByVal sTest As String) As String
    'return a known ethnicity from any other
    Dim sTemp As String
    get_ethnicity = ""

    sTemp = Trim(sTest)
    Select Case sTemp
        Case "Māori", "New Zealand Māori"
            get_ethnicity = "Māori"
        Case "European", "NZ European", "NZ European/Pakeha", "Australian", "British/Irish", "German", "Dutch", "Greek", "Other European", "Italian", "Polish", "South Slav Gps", "South Slav"
            get_ethnicity = "European"
        Case "Pasifika", "Niue", "Niuean", "Tongan", "Tokelauan", "Samoan", "Fijian", "Pacific Isl.", "Other Pacific Island Groups", "Cook Isl Māori", "Cook Island Māori", "Other Pacific Peoples", "Other Pasifika", "Other Pacific"
            get_ethnicity = "Pasifika"
        Case "Asian", "Chinese", "Indian", "Japanese", "SE Asian Other", "Other South East Asian", "Sri Lankan", "Vietnamese", "Taiwanese", "Other Asian", "Filipino", "Khymer", "Khymer/Kampuchean/Cambodian", "Korean", "Sth East Asian", "Khmer,Kamp/Cam", "Cambodian"
            get_ethnicity = "Asian"
        Case "Other", "Middle Eastern", "Latin American/Hispanic", "African/African origins", "Other groups", "African origin", "Latin Am/Hisp.", "Latin American", "African", "Other Ethnicity", "Other Ethnic.", "Not Stated"
            get_ethnicity = "Other"
        Case Else
            get_ethnicity = "Other"
    End Select
End Function
Public Sub load_ethnicities(ByVal cmbeth As System.Windows.Forms.ComboBox)
    'routine to load the ethnicites from the database - or if they are not present then use defaults
    Dim sList As String, iLoc As Integer
    sList = get_default("Ethnicities")
    If sList = "" Then
        '' drop in a set of Defaults
        sList = "Māori|New Zealand Māori|NZ European|NZ European/Pakeha|Australian|British/Irish|German|Dutch|Greek|Other European|Italian|Polish|South Slav Gps|South Slav|Niuean|Tongan|Tokelauan|Samoan|Fijian|Pacific Isl.|Other Pacific Island Groups|Cook Isl Māori|Cook Island Māori|Other Pacific Peoples|Other Pasifika|Pacific Peoples|Other Pacific|Chinese|Indian|Japanese|SE Asian Other|Other South East Asian|Other Southeast Asian|Sri Lankan|Vietnamese|Taiwanese|Other Asian|Filipino|Khymer|Khymer/Kampuchean/Cambodian|Korean|Sth East Asian|Khmer|Cambodian|Middle Eastern|Latin American/Hispanic|African/African origins|Other groups|African origin|Latin Am/Hisp.|Latin American|African|Other|Unknown|"
    End If

    cmbeth.Items.Clear()
    Dim iOput As Integer
    iOput = InStr(sList, "|")
    While iOput > 0
        cmbeth.Items.Add(sLeft(sList, iOput - 1))
        sList = sRight(sList, Len(sList) - iOput)
        iOput = InStr(sList, "|")
    End While
End Sub
Public Function check_date(ByVal sText As String) As String
    Dim sTemp As String
    Dim sEntry As String
    sTemp = ""
    check_date = ""
    If sText <> "" Then
        If IsDate(sText) Then
            sTemp = nodots(sText)
            sTemp = Format(CDate(sTemp), "dd/MM/yyyy")
        Else
            MsgBox("Invalid date format - please use dd/mm/yyyy")
            sTemp = ""
        End If
        check_date = sTemp
    End If
End Function
Public Function nodots(ByVal sText As String) As String
    'routine to return string without dots due to inadequacy of date recognition on computers outside NZ and Aus
    Dim i As Integer

    If sText <> "" Then
        For i = 1 To Len(sText)
            If Mid(sText, i, 1) = "." Then
                Mid(sText, i, 1) = "/"
            End If
        Next
    End If

    nodots = sText
End Function
Public Sub encode_password(ByVal passin As String, ByRef encoded As String, ByRef bBad As Boolean)
    'Given an ASCII string (passin) less than length 11 made up of printable
    '   characters (Chr$ 32-127, no control characters, up to 10 characters)
    'This function returns a string (encoded) containing a printable
    '   'encoded' version by using an injective function.
    ' Changed to return bBad = True if there is a ctrl character in the returned string

    Dim i As Integer, x As String, y As Integer
    Dim j As Integer, w As Integer

    'truncate passin to 10 characters or pad it with underscores until 10 characters...
    passin = sLeft(passin + "__________", 10)

    'eliminating spaces from the string
    For i = 1 To 10
        If Mid(passin, i, 1) = " " Then
            Mid(passin, i, 1) = "_"
        End If
    Next i

    Dim result_chr As Integer
    Dim binstr As String
    Dim bitnum As Integer
    Dim temp As Integer, encoded_char As Integer

    encoded = ""
    For i = 1 To 10
        'offset result_chr by a factor which is dependent upon
        'the position of the character.
        result_chr = Asc(Mid$(passin, i, 1)) + 3 * i

        'reverse the binary bitstring !!
        binstr = ""
        For bitnum = 1 To 8
            temp = result_chr \ 2
            w = result_chr - 2 * temp
            binstr = binstr & RTrim(LTrim(Str(w)))
            result_chr = temp
        Next bitnum

        'then reverse AGAIN (1 became 0 and 0 became 1)
        x = ""
        For bitnum = 8 To 1 Step -1
            encoded_char = Val(Mid$(binstr, bitnum, 1))
            encoded_char = 1 - encoded_char    '1 becomes 0, 0 becomes 1
            x = RTrim(LTrim(Str(encoded_char))) & x
        Next bitnum

        'convert x to an unsigned Byte
        j = 0
        For bitnum = 1 To 8
            y = Val(Mid(x, bitnum, 1))
            j = 2 * j + y
        Next bitnum

        encoded = encoded & Chr(j)

    Next i
    bBad = False    'initialise flag
    For bitnum = 1 To 6
        result_chr = Asc(Mid(encoded, bitnum, 1))
        If result_chr = 10 Or result_chr = 13 Or result_chr = 0 Then
            encoded = ""
            bBad = True
            Exit Sub
        End If
    Next
End Sub
Public Function sChop(ByRef sTemp As String) As String
    'This routine chops up a string containing * (as enteredo on the BNI graphs) and returns I and J - x=0 for np response
    Dim sOput As String
    sOput = ""
    If Trim(sTemp) <> "" Then
        If InStr(sTemp, "*") > 0 Then
            sOput = sLeft(sTemp, InStr(sTemp, "*") - 1)
            sTemp = sRight(sTemp, Len(sTemp) - InStr(sTemp, "*"))
        End If
    End If
    sChop = sOput
End Function
Public Function choppit(ByVal stext As String, ByVal iLen As Integer) As String
    '' choppit is a routine to chop a string to a defined length, strip out any unwanted doulbe quotes and return it trimmed

    Dim sinput As String, iOcc As Integer
    sinput = Trim(sLeft(stext + Space(iLen), iLen))

    iOcc = InStr(sinput, """")
    Do While iOcc > 0
        sinput = sLeft(sinput, iOcc - 1) & sRight(sinput, Len(sinput) - iOcc)
        iOcc = InStr(sinput, """")
    Loop

    choppit = sinput

End Function
Public Function SplitandMerge(ByVal raw As String, ByVal lRec As Long) As String
    'to split up the input into sections that need to be deealt with and those that simply need to be "stuck" together with \par_s
    Dim s As Long, e As Long, iTemp As Integer, i As Integer, j As Integer
    Dim bNowt As Boolean, iNest As Integer, lLast As Long, lToget As Long
    Dim sTemp As String, sOput As String, sTemp2 As String

    iRtfcount = 0
    ReDim sRTFs(0)

    Dim baser As New Spec   ''for future extraction of course details etc...
    baser.setID(lRec)

    lLast = 1             ' the first char
    e = Len(raw)          ' the last char
    iNest = InStr(raw, "\par")  ' to catch the end of the header (usually the first \par
    If iNest > 0 Then
        sTemp = sLeft(raw, iNest - 1)
    Else
        sTemp = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind4\uc1\pard\lang1033\f0\fs17 "
    End If

    '' we need to search for "\{" from the left  and, if found, look for its closure "\}" and extract the enclosed the contents and see whether
    ''   data is required
    i = InStr(raw, "\{")
    If i > 0 Then
        Do
            j = InStr(i + 1, raw, "\}")
            If j > 0 Then
                s = i - 1

                If bNowt = False Then
                    sOput = sOput & Mid(raw, lLast, (s - lLast + 1))

                End If
                Dim iloop As Integer, sBracket As String

                sBracket = Mid(raw, i + 2, j - i - 2)   ' get the inside of the brackets
                iloop = 1
                Do
                    iloop = InStr(iloop, sBracket, "\")
                    If iloop > 0 Then
                        iTemp = InStr(iloop, sBracket, " ")
                        If iTemp = 0 Then iTemp = Len(sBracket)
                        sBracket = sLeft(sBracket, iloop - 1) & sRight(sBracket, Len(sBracket) - iTemp)
                    End If
                Loop While iloop <> 0

                If Left(sBracket, 10) = "Spec.table" Then
                    ''it contains a place that needs to be split so here we do it
                    If sBracket = "Spec.table(999)" Then           ''special page break
                        iRtfcount = iRtfcount + 1
                        If iRtfcount = 1 Then
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = sOput & "}"
                        Else
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = Join(sTemp, sOput) & "}"
                        End If
                        sOput = ""
                        iRtfcount = iRtfcount + 1
                        ReDim Preserve sRTFs(iRtfcount)
                        sRTFs(iRtfcount) = "Page break"
                    Else                               ''not a page break
                        iRtfcount = iRtfcount + 1
                        If iRtfcount = 1 Then
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = sOput & "}"
                        Else
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = Join(sTemp, sOput) & "}"
                        End If
                        sOput = ""
                        iRtfcount = iRtfcount + 1
                        ReDim Preserve sRTFs(iRtfcount)
                        sRTFs(iRtfcount) = sBracket
                    End If
                Else
                    iTemp = InStr(sBracket, "(")

                    Dim oTemp As Object
                    If iTemp > 0 Then    ''contains a column reference so extract it
                        sBracket = sRight(sBracket, Len(sBracket) - iTemp)
                        lToget = Val(sLeft(sBracket, Len(sBracket) - 1))
                        oTemp = baser.sOput(CInt(lToget))
                        '' to extract the info from the appropriate record and do date field and carrage returns - not sure about commas etc...
                        iTemp = InStr(oTemp, vbCr)
                        Do While iTemp > 0
                            oTemp = sLeft(oTemp, iTemp - 1) & ", " & sRight(oTemp, Len(oTemp) - iTemp)
                            iTemp = InStr(oTemp, vbCr)
                        Loop
                        ''Now replace the col(n) part with the oTemp
                    Else
                        oTemp = sBracket
                    End If
                    sOput = Join(sOput, oTemp)
                End If
            End If
            lLast = j + 2 ' to find the next starting point take 2 off to get it past the slash
            e = Len(raw)          ' the last char
            i = InStr(i + 1, raw, "\{")
        Loop While Not i = 0
    End If

    sOput = sOput & Mid(raw, lLast, (e - lLast + 1))

    If sOput <> "" Then
        iRtfcount = iRtfcount + 1
        ReDim Preserve sRTFs(iRtfcount)
        If raw = sOput Then
            sRTFs(iRtfcount) = sOput
        Else
            If iRtfcount = 1 Then
                sRTFs(iRtfcount) = sOput
            Else
                sRTFs(iRtfcount) = Join(sTemp, sOput)
            End If
        End If
    End If
    sTemp2 = sOput
    SplitandMerge = sTemp2

    baser = Nothing
End Function
Public Function Join(ByVal s1 As String, ByVal s2 As String) As String
    Dim s As Integer, sTemp As String
    Dim e1 As Long, l1 As Integer, i1 As Long
    Dim e2 As Long, l2 As Integer, i2 As Long
    Dim bmatch As Boolean, Arr2() As String
    Dim Cross() As Integer, Arr1() As String
    Dim j1 As Integer, j2 As Integer
    Dim CrossNoftables As Long
    Dim iBrkt As Integer, iBrkt2 As Integer, iTstart As Integer, iTstart2 As Integer

    If InStr(s1, "{\rtf1") > 0 And InStr(s2, "{\rtf1") = 0 Then
        '' if second section contains no rft heading it will cause problems (allready had one) so only do join if s1 contains the rtf
        Join = s1 & " " & s2
        Exit Function
    Else
        If InStr(s1, "{\rtf1") = 0 And InStr(s2, "{\rtf1") > 0 Then
            '' if the first section has no rtf heading it will cause problems (just a couple were found) so find one in the second if it is present
            Join = s1 & vbCrLf & s2
            Exit Function
        Else
            If InStr(s1, "{\rtf1") = 0 And InStr(s2, "{\rtf1") = 0 Then
                '' the rtf header is missing from both places so just join them togeter and return
                If sRight("    " & s1, 4) = "\tab" Then
                    Join = s1 & " " & s2
                Else
                    Join = s1 & s2
                End If
                Exit Function
            End If
        End If
    End If

    '' here we find the two tables and read them into arrays
    '' in the process we note the start and end bits for later
    'Arr1 is from s1, Arr2 is from s2 and Cross is the mapping array
    s = InStr(s1, "{\fonttbl")
    If s > 0 Then
        e1 = s
        l1 = -1
        i1 = TableToArray(s1, l1, Arr1)
    End If

    s = InStr(s2, "{\fonttbl")
    If s > 0 Then
        e2 = s
        l2 = -1
        i2 = TableToArray(s2, l2, Arr2)
    End If

    '' here we build the Cross array to convert s2 coding to the new s1 coding
    '' Arr2 will be added to Arr1 unless its contents are already in Arr1 - in which case
    '' the Cross(x) value will point to the index in Arr1
    ReDim Cross(l2)


    For j1 = 0 To l2  ''step through each of the items in Arr2
        bmatch = False
        For j2 = 0 To l1     ''step through Arr1 checking for matches
            If Arr1(j2) = Arr2(j1) Then
                bmatch = True
                Exit For
            End If
        Next

        If bmatch = True Then
            Cross(j1) = j2
        Else
            ''no match, so add it to the end of Arr1 and give its index to Cross(x)
            l1 = l1 + 1
            ReDim Preserve Arr1(l1)
            Arr1(l1) = Arr2(j1)
            Cross(j1) = l1
        End If

    Next

    '' now Arr1 contays the joined tables and Cross contains the mapping index array
    '' Arr1 must b built into sTemp with a modified header so that l1 is saved as a string with the original s1 leading etc
    sTemp = "\fonttbl"
    For j2 = 0 To l1
        sTemp = sTemp & "{\f" & j2 & "\" & Arr1(j2) & "}"
    Next

    '' build the new s1 from its existing content and the new table enclosed between left(e1) and right(l1)
    s1 = Left(s1, e1) & sTemp & Right(s1, Len(s1) - i1)

    s2 = Right(s2, Len(s2) - i2 - 1)   '' removeing the table and dropping the trailing "}"
    '' note. We take out the colortbl if it is present as Contents and Details have the same colours listed but in different orders
    s = InStr(s2, "{\colortbl")
    If s > 0 Then
        j1 = InStr(s + 1, s2, "}")
        If j1 > 0 Then
            s2 = Left(s2, s - 1) & Right(s2, Len(s2) - j1)
        End If
    End If
    '' and take off the trailing "}"
    j1 = InStrRev(s2, "}")
    If j1 > 0 Then
        s2 = Left(s2, j1 - 1)
    End If

    ''then remap s2 through the cross array
    For s = l2 To 0 Step -1
        s2 = Replace(s2, "\f" & s, "\f" & Cross(s))
    Next

    '' here we can remap all of s1 unconditionally to get rid of any conflicts
    '' note that modified s2 is APPENDED to the fixed s1, usually also containing a modified table so that s2 will always benefit
    '' from safe re-mapping !!
    Join = s1 & s2

End Function
Public Function TableToArray(ByVal Src As String, ByRef n As Integer, ByRef Arr() As String) As Long
    'routine to extract the tables from the RTF of two documents so they can be joined
    'Src is the full RTF string, n is the table index and Arr() (carry left} is the array to be built
    Static p As Integer, s As Integer
    p = InStr(Src, "\f" & n + 1)
    If p > 0 Then
        n = n + 1
        ReDim Preserve Arr(n)
        p = p + Len("{\f" & n)
        s = InStr(p + 1, Src, "}")
        Arr(n) = Mid(Src, p, s - p)
        p = TableToArray(Src, n, Arr)
    End If

    TableToArray = s
End Function
Public Function sTidy(ByVal sTest As String) As String
    'to turn doubled quotes into apostrophes and strip out single quotes, blanking a comma that falls inside a quoted section
    Dim i As Integer
    i = InStr(sTest, Chr(34) & Chr(34))
    While i > 0
        sTest = sLeft(sTest, i - 1) & "'" & sRight(sTest, Len(sTest) - i - 1)
        i = InStr(sTest, Chr(34) & Chr(34))
    End While


    i = InStr(sTest, Chr(34))
    While i > 0
        Dim iEnd As Integer
        Dim iComma As Integer

        If i > 0 Then
            iEnd = InStr(i + 1, sTest, Chr(34))
            iComma = InStr(i + 1, sTest, ",")
            If iComma > 0 And iComma < iEnd Then
                Mid(sTest, iComma, 1) = " "
            End If

            sTest = sLeft(sTest, i - 1) & sRight(sTest, Len(sTest) - i)
            i = InStr(sTest, Chr(34))
            sTest = sLeft(sTest, i - 1) & sRight(sTest, Len(sTest) - i)

        End If
        i = InStr(sTest, Chr(34))
    End While

    sTidy = sTest
End Function
Public Function retrieve_from_MUSAC(ByVal sSql As String, ByVal sDbase As String) As String
    'to retrieve a field from the MUSAC database and return it as a string
    Dim dt As System.Data.DataTable
    retrieve_from_MUSAC = ""
    sMainfile = sCMPath & "\" & sDbase
    MUSACConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_MUSAC_PASSWORD")
    sMUSACSQL = sSql
    Try
        MUSACCommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, MUSACConnection)
        MUSACCommand.CommandType = System.Data.CommandType.Text
    Catch ex As System.Data.OleDb.OleDbException
        Throw New System.Exception(ex.Message, ex.InnerException)
    End Try
    Try
        MUSACDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        MUSACDataAdapter.SelectCommand = MUSACCommand
    Catch ex As System.Data.OleDb.OleDbException
        Throw New System.Exception(ex.Message, ex.InnerException)
    End Try
    dt = New System.Data.DataTable
    MUSACDataAdapter.Fill(dt)
    If dt.Rows.Count > 0 Then
        retrieve_from_MUSAC = "" & dt.Rows(0)(0)
    End If
    dt.Dispose()
    MUSACDataAdapter.Dispose()
    MUSACCommand.Dispose()

    MUSACConnection.Close()
End Function
Public Function retrievexMUSAC(ByVal lCol As Long, ByVal iWhich As Integer, ByVal lRecid As Long, ByVal sDbase As String) As String
    Dim dt As System.Data.DataTable, dba As System.Data.OleDb.OleDbDataAdapter, dbc As System.Data.OleDb.OleDbCommand, cn As System.Data.OleDb.OleDbConnection, sSql As String
    sMainfile = sCMPath & "\" & sDbase
    cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_MUSAC_PASSWORD")
    retrievexMUSAC = ""
    '' build SQL string selecting the Data from 'Cells??' where Col = lCol and Row = lRecid
    If iWhich <> 4 Then
        sSql = "SELECT Data FROM [Cells" & iWhich.ToString & "] where [Col] = " & lCol.ToString & " and [Row] = " & lRecid.ToString
    Else
        sSql = "SELECT Enumerated.Data FROM Cells4 INNER JOIN Enumerated ON Cells4.Data = Enumerated.EnumID WHERE (((Cells4.Col)=" & lCol.ToString & ") AND ((Cells4.Row)=" & lRecid.ToString & "))"
    End If
    dbc = New System.Data.OleDb.OleDbCommand(sSql, cn)
    dbc.CommandType = System.Data.CommandType.Text
    dba = New System.Data.OleDb.OleDbDataAdapter
    dba.SelectCommand = dbc
    dt = New System.Data.DataTable
    dba.Fill(dt)
    If dt.Rows.Count > 0 Then
        retrievexMUSAC = "" & dt.Rows(0)(0)
    End If
    dt.Dispose()
    dba.Dispose()
    dbc.Dispose()

    cn.Close()
    cn.Dispose()
End Function
Public Function eth(ByVal Ethin As String) As String
    '' Routine to turn Ethnicities to the required types
    If InStr(Ethin, "Maori") > 0 Then
        eth = "Māori"
    ElseIf InStr(Ethin, "Māori") > 0 Then
        eth = "Māori"
    ElseIf InStr(Ethin, "MÄori") > 0 Then
        eth = "Māori"
    ElseIf InStr(Ethin, "MÄ" & ChrW(129) & "ori") > 0 Then
        eth = "Māori"
    ElseIf InStr(Ethin, "NZ") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "European") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Australian") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "British") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Irish") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "German") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Dutch") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Greek") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Italian") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Polish") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Slav") > 0 Then
        eth = "European"
    ElseIf InStr(Ethin, "Chinese") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Indian") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Japanese") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Asian") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Lankan") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Vietnamese") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Taiwanese") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Filipino") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Khymer") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Korean") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Cambodian") > 0 Then
        eth = "Asian"
    ElseIf InStr(Ethin, "Polynesian") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Pasifika") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Niue") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Tongan") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Tokelauan") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Samoan") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Fijian") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Pacific") > 0 Then
        eth = "Polynesian"
    ElseIf InStr(Ethin, "Cook") > 0 Then
        eth = "Polynesian"
    ElseIf sLeft(Ethin, 5) = "Other" Then
        eth = "Other"
    ElseIf sLeft(Ethin, 6) = "Middle" Then
        eth = "Other"
    ElseIf sLeft(Ethin, 5) = "Latin" Then
        eth = "Other"
    ElseIf sLeft(Ethin, 7) = "African" Then
        eth = "Other"
    ElseIf sLeft(Ethin, 10) = "Not stated" Then
        eth = "Other"
    End If
End Function
Public Function getnewcode() As Object
    Dim bUnique As Boolean, sTitle As String, Course_code As String, iLoop As Integer, iTemp As Integer, Code As Object

    Dim dba As DORLERABase, dt As System.Data.DataTable, bFlag As Boolean
    bUnique = False
    iTemp = 0
    Code = ""
    '' re-arrange the name to make a suitable code
    sTitle = Trim(sDetails(2))
    Course_code = ""
    For iLoop = 1 To Len(sTitle)
        If Mid(sTitle, iLoop, 1) <> " " Then
            Course_code = Course_code & Mid(sTitle, iLoop, 1)
        End If
    Next
    sTitle = Trim(sLeft(Course_code & "   ", 3))
    Course_code = UCase(sTitle)
    sTitle = Course_code & "01"
    iTemp = 1
    Do Until bUnique = True
        bFlag = False   'initialising the flag
        dba = New DORLERABase
        dba.OpenConnection()
        dba.SQL = "Select [Code] from [Courses] where [Code] = '" & twinapostrophes(sTitle) & "'"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dt = New System.Data.DataTable
        dba.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            bFlag = True      '  raise a flag if the code is already present
        End If
        dt.Dispose()
        dba.Dispose()
        If bFlag = False Then
            '' if the code is not present save it and signal 'all done'
            Code = sTitle
            bUnique = True
        Else
            '' if the code is present then increment its last 2 chars and loop back
            '' once the count passes 9 both digits are replaced
            iTemp = iTemp + 1
            If iTemp < 10 Then
                sTitle = sLeft(sTitle, Len(sTitle) - 1) & iTemp.ToString
            Else
                sTitle = sLeft(sTitle, Len(sTitle) - 2) & iTemp.ToString
            End If
        End If
    Loop
    getnewcode = Code
End Function
Public Sub download(ByVal bNewstar As Boolean, ByVal bNewstandards As Boolean)
    '' routine to collect records and write them to the temp text file and then launch the FTP
    '' so long as the bit of software is available

    ''check for presence of autoupdater.exe
    If Dir(sApppath & "\StarUpdater.exe") = "" Then   ' is autopdater.exe not present (in sApppath as it doesn't travel)
        '' give a message and abort the procedure
        MsgBox("Unable to find the program " & sApppath & "\StarUpdater.exe" & vbCr & "Please seek assistance from Selbetor Software Ltd")
    Else
        '' then put the basic stuff in a file and launch the external utility
        Dim f1 As Integer
        f1 = FreeFile()
        FileOpen(f1, sApppath & "\usertemp.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Print(f1, sUsername & vbCrLf)
        Print(f1, sRights & vbCrLf)
        Print(f1, sLogon & vbCrLf)
        Print(f1, sSitename & vbCrLf)
        If bNewstar Then
            Print(f1, "Update Star.exe" & vbCrLf)
        End If
        If bNewstandards Then
            Print(f1, "Update standards.txt" & vbCrLf)
        End If
        FileClose(f1)
        Shell(sApppath & "\StarUpdater.exe")
        End

    End If
End Sub
Public Sub add_course_type()
    Dim dt As OleDb.OleDbCommand, cn As OleDb.OleDbConnection, sSQL As String, iOK As Integer
    'add the category column to the Courses table used later to handle foundation, new learners units and SAC's
    cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname &
                ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
    cn.Open()
    On Error GoTo L0    'test of preesnce of Category column by selecting it
    sSQL = "Select [Category] from [Courses]"
    dt = New OleDb.OleDbCommand(sSQL, cn)
    iOK = dt.ExecuteNonQuery
    dt.Dispose()
    cn.Close()
    cn.Dispose()
    Exit Sub

L0:
    sSQL = "ALTER TABLE [Courses] ADD [Category] varchar(40) DEFAULT ''"
    dt = New OleDb.OleDbCommand(sSQL, cn)
    dt.ExecuteNonQuery()
    dt.Dispose()
    cn.Close()
    cn.Dispose()
End Sub
Public Sub make_database(ByVal sFile As String)
    'make a new database from the schema starbase.sql kept beside star.exe
    Dim cn As OleDb.OleDbConnection, cm As OleDb.OleDbCommand, sSQL As String
    IO.File.WriteAllBytes(sFile, New Byte() {})
    cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sFile & ";")
    cn.Open()
    For Each sSQL In Split(IO.File.ReadAllText(sApppath & "\starbase.sql"), ";")
        If sSQL.Trim <> "" Then
            cm = New OleDb.OleDbCommand(sSQL, cn)
            cm.ExecuteNonQuery()
            cm.Dispose()
        End If
    Next
    cn.Close()
    cn.Dispose()
End Sub

End Module
