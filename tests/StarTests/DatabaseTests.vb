''' <summary>
''' Each test gets a database file of its own in a fresh temporary folder. The file is built from a
''' copy of starbase.sql by make_database and then brought up to date by test_structure, and the
''' tests call the program's globals and DORLERABase directly, with no form involved. fill reads a
''' query into a table and update runs a statement, each through a new DORLERABase that is disposed
''' afterwards. Dispose deletes the folder and the database in it.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable
    'Jet through the OleDb stand-in, on a database made from the shipped starbase.sql and upgraded by test_structure.
    Private ReadOnly sFolder As String = Path.Combine(Path.GetTempPath(), "startest" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(sFolder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "starbase.sql"), Path.Combine(sFolder, "starbase.sql"))
        ' Both globals are set before make_database, so the build and every later call use this
        ' folder and this file.
        Star.sApppath = sFolder
        Star.dbname = sFolder & "\star2030.mdb"
        Star.make_database(Star.dbname)
        Star.test_structure(Star.dbname)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(sFolder, True)
    End Sub

    Private Function fill(ByVal sSql As String) As System.Data.DataTable
        Dim dba As New Star.DORLERABase, dt As New System.Data.DataTable
        dba.SQL = sSql
        dba.FillDataTable(dt)
        dba.Dispose()
        Return dt
    End Function

    Private Sub update(ByVal sSql As String)
        Dim dba As New Star.DORLERABase
        dba.update(sSql)
        dba.Dispose()
    End Sub

    <Fact>
    Public Sub Test_structure_upgrades_the_base_database_and_runs_again_without_harm()
        ' The constructor already ran test_structure once, so this is a second run; the counts
        ' checked below must not grow.
        Star.test_structure(Star.dbname)
        Assert.Equal(2, fill("Select * from [UDLists] order by [Title]").Rows.Count)
        Dim dt = fill("Select * from [Documents] Order by [Title]")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Course Document", dt.Rows(0)(1))
        Assert.Equal(695, dt.Rows(0)(6))
        Assert.Equal(7, fill("Select * from [Units]").Columns.Count)
        Assert.Equal("Category", fill("Select * from [Courses]").Columns(49).ColumnName)
        ' Four rows with ID 999 are expected after both runs, not eight.
        Assert.Equal(4, fill("Select * from [Structests] where [ID] = 999").Rows.Count)
    End Sub

    <Fact>
    Public Sub Defaults_round_trip_with_keys_compared_without_case()
        Assert.Equal("Selbetor Demonstration", Star.get_default("Sitename"))
        Assert.Equal("", Star.get_default("School email"))
        ' The first value holds a quote mark, so saving it has to get through SQL intact.
        Star.save_default("School email", "it's@school.nz")
        Star.save_default("School Email", "office@school.nz")
        ' The second save, with a differently cased key, replaces the first value; lookups match
        ' whatever case the key has.
        Assert.Equal("office@school.nz", Star.get_default("school email"))
        ' One row only: the differently cased key updated the existing row instead of adding a
        ' second, and Jet's text comparison matches the upper-case query.
        Assert.Equal(1, fill("Select [Value] from [Defaults] where [Description] = 'SCHOOL EMAIL'").Rows.Count)
    End Sub

    <Fact>
    Public Sub A_course_saved_with_save_course_reads_back()
        Star.sYear = "2030"
        ' The sDetails indexes line up with the column positions read back below: 1, 2 and 3, then
        ' 22 and 49.
        ReDim Star.sDetails(100)
        Star.sDetails(1) = "MAT101"
        Star.sDetails(2) = "Maths"
        Star.sDetails(3) = "0"
        Star.sDetails(22) = "True"
        Star.sDetails(49) = "Core"
        ' A negative record number makes a new course; save_course writes the new ID back through
        ' lRec.
        Dim lRec As Long = -999, dba As New Star.DORLERABase
        dba.save_course(lRec, "[Title],[Code],[Type],[Start],[End],[RecResults],[Category]")
        Assert.True(lRec > 0)
        Star.sDetails(2) = "Mathematics"
        Star.sDetails(22) = "False"
        dba = New Star.DORLERABase
        ' A second save with the same ID writes only the fields named in the list, so the code and
        ' category stay as they were.
        dba.save_course(lRec, "[Title],[RecResults]")
        Dim r = fill("Select * from [Courses] WHERE [ID] = " & lRec).Rows(0)
        Assert.Equal("MAT101", r(1))
        Assert.Equal("Mathematics", r(2))
        Assert.Equal(0, r(3))
        ' End was never given, yet it is expected to read back as the last day of sYear.
        Assert.Equal(New Date(2030, 12, 31), r(5))
        Assert.Equal(False, r(22))
        Assert.Equal("Core", r(49))
    End Sub

    <Fact>
    Public Sub The_Jet_forms_the_code_sends_run()
        update("Insert into [Courses] ([Code],[Title],[Type],[Admin],[Capital]) Values ('B1','beta',0,'12 pens','0')")
        update("Insert into [Courses] ([Code],[Title],[Type],[Admin]) Values ('A1','Alpha',0,'')")
        ' Jet accepts double-quoted string literals, so this form of update runs as written.
        update("Update [Courses] SET [Budget] = ""0"", [CMClasses] = "" "" WHERE [Code] <> ''")
        update("Update [Courses] SET [RecResults] = False, [Invoiced] = True WHERE [Code] <> ''")
        ' The date goes in as #...# text built from the current culture, and 'b1' still finds B1
        ' because Jet compares text without case.
        update("Update [Courses] SET [Start] = #" & CDate("2031-01-20") & "# WHERE [Code] = 'b1'")
        Dim dt = fill("Select * from [Courses] order by [Title], [Code]")
        Assert.Equal("Alpha", dt.Rows(0)(2))
        Assert.Equal("0", dt.Rows(1)(8))
        Assert.Equal(True, dt.Rows(1)(31))
        Assert.Equal(New Date(2031, 1, 20), dt.Rows(1)(4))
        ' Adding '' turns a Null Admin into text, and val reads the leading number: '12 pens'
        ' gives 12 and '' gives 0, so only beta passes.
        dt = fill("Select [Title], [Admin], [Details admin] from [Courses] where val('' & [Admin]) <> 0 order by [Title], [Code]")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("beta", dt.Rows(0)(0))
        update("Insert into [Student courses] ([Student ID],[Course ID],[Family name],[Year]) Values (7,'B1','Smith','9')")
        dt = fill("Select Distinct [Student ID],[Family name], [First names], right(' ' & [Year],2), [Gender], [Ethncity],[NSID],[Comment] from [Student courses] ORDER BY right(' ' & [Year],2),[Family name],[First names]")
        ' Padding a single-digit year and keeping the last two characters makes '9' into ' 9', so
        ' years sort correctly as text.
        Assert.Equal(" 9", dt.Rows(0)(3))
        Star.save_default("Income 0", "5.00")
        ' Jet's like uses * as its wildcard.
        update("Delete * from [Defaults] where [Description] like 'Income*'")
        Assert.Equal("", Star.get_default("Income 0"))
        update("Delete * from [Courses] where [Code] = 'A1'")
        Assert.Equal(1, fill("Select * from [Courses]").Rows.Count)
    End Sub

    <Fact>
    Public Sub A_failing_statement_or_missing_file_is_an_OleDbException_caught_by_the_code()
        ' Assert.Throws needs the exact type, so the failure has to arrive as a plain Exception
        ' whose message names the missing table.
        Dim ex = Assert.Throws(Of Exception)(Sub() fill("Select * from [Nosuch]"))
        Assert.Contains("Nosuch", ex.Message)
        ' Points the program at a file that does not exist; the error message is expected to name
        ' that file.
        Star.dbname = sFolder & "\star1999.mdb"
        ex = Assert.Throws(Of Exception)(Sub() Star.get_default("Sitename"))
        Assert.Contains("star1999.mdb", ex.Message)
    End Sub
End Class
