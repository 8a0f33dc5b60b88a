''' <summary>
''' Drives frmStarUtilities through its buttons against a 2030 database that the constructor seeds,
''' then checks the outcomes by querying the year files with fill. xUnit makes a new instance for
''' each test, so every test gets a fresh folder, defaults and rows, and Dispose deletes the folder
''' afterwards. Star globals such as dbname and the saved defaults are shared with the form, so fill
''' changes dbname only for its own query.
''' </summary>
Public Class UtilitiesTests
    Implements IDisposable
    'The utilities' rules through frmStarUtilities' own buttons, on a year's database and files the test makes.
    'Every message box is answered Yes (or OK).
    Private ReadOnly sFolder As String = start_folder("utiltest", "2030")
    Private ReadOnly tAnswer As Timer = answer_yes()
    Private ReadOnly f As Star.frmStarUtilities

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(sFolder, "backup"))
        Star.My.MyProject.Forms.frmStarMain.lblYear.Text = "Year 2030"
        Star.bKamar = True
        Star.save_default("CMPath", "KAMAR")
        ' Seed rows are chosen for the assertions. C2's End lies before its Start, and only C1 has
        ' a Budget. Course unit 12345 is version 2 while [Units] holds version 5, and student 1002
        ' already has an X for 12345.
        For Each s As String In {"Insert into [Courses] ([Code],[Title],[Type],[Start],[End],[Budget]) values ('C1','Carpentry',0,#2030-02-04#,#2030-11-29#,'500')",
                "Insert into [Courses] ([Code],[Title],[Type],[Start],[End]) values ('C2','Hospitality',0,#2030-02-09#,#2028-02-29#)",
                "Insert into [Course units] ([Course ID],[Code],[Version],[Title],[Domain]) values ('C1','12345',2,'Make joints','Carpentry')",
                "Insert into [Course units] ([Course ID],[Code],[Version],[Title],[Domain]) values ('C2','90001',1,'Solve equations','Algebra')",
                "Insert into [Units] ([Code],[Version],[Domain]) values ('12345',5,'Carpentry')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[NSID]) values (1001,'C1','Smith','Jane','111')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[NSID]) values (1002,'C1','Brown','Tom','222')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1001,'12345','2','N')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1002,'12345','2','X')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1002,'90001','1','A')"}
            Dim dba As New Star.DORLERABase
            dba.update(s)
        Next
        f = New Star.frmStarUtilities
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tAnswer.Dispose()
        f.Dispose()
        Directory.Delete(sFolder, True)
    End Sub

    ''' <summary>
    ''' Points Star.dbname at the chosen year's file for one query and then restores it, so the form
    ''' keeps its own database. Pass "2031" to read the rollover's output.
    ''' </summary>
    Private Function fill(ByVal sSql As String, Optional ByVal sYear As String = "2030") As System.Data.DataTable
        Dim sKeep As String = Star.dbname, dt As New System.Data.DataTable
        Star.dbname = sFolder & "\star" & sYear & ".mdb"
        Dim dba As New Star.DORLERABase
        dba.SQL = sSql
        dba.FillDataTable(dt)
        Star.dbname = sKeep
        Return dt
    End Function

    <Theory>
    <InlineData(0, 2, 2)>
    <InlineData(1, 2, 0)>
    <InlineData(2, 0, 0)>
    Public Sub The_rollover_makes_next_years_database_keeping_what_the_option_says(ByVal iOption As Integer, ByVal iCourses As Integer, ByVal iUnits As Integer)
        ' Option 0 keeps both courses and course units, option 1 keeps courses but drops their
        ' units, and option 2 drops both. In every case the enrolments are left out of 2031 and
        ' stay whole in 2030.
        f.cmdEOY.PerformClick()
        Dim opts = {f.optRetainall, f.optDeletestandards, f.optRemoveall}
        opts(iOption).Checked = True
        f.cmdRollover.PerformClick()
        Assert.Equal(iCourses, fill("Select * from [Courses]", "2031").Rows.Count)
        Assert.Equal(iUnits, fill("Select * from [Course units]", "2031").Rows.Count)
        Assert.Equal(0, fill("Select * from [Student courses]", "2031").Rows.Count)
        Assert.Equal("2031", fill("Select [Value] from [Defaults] where [Description] = 'Year'", "2031").Rows(0)(0))
        Assert.Equal(2, fill("Select * from [Student courses]").Rows.Count)
        ' C1's start and end each move forward 364 days, keeping their weekdays. C2's End, earlier
        ' than its Start, is expected 21 days after its new Start. The budget resets to "0", and
        ' unit 12345 takes version 5 from [Units].
        If iUnits > 0 Then
            Dim r = fill("Select [Start],[End],[Budget] from [Courses] where [Code] = 'C1'", "2031").Rows(0)
            Assert.Equal(New Date(2031, 2, 3), r(0))
            Assert.Equal(New Date(2031, 11, 28), r(1))
            Assert.Equal({New Date(2031, 2, 8), New Date(2031, 3, 1)}, fill("Select [Start],[End] from [Courses] where [Code] = 'C2'", "2031").Rows(0).ItemArray)
            Assert.Equal("0", r(2))
            Assert.Equal(5, fill("Select [Version] from [Course units] where [Code] = '12345'", "2031").Rows(0)(0))
        End If
    End Sub

    <Fact>
    Public Sub Unticked_the_rollover_keeps_the_standards_versions()
        f.cmdEOY.PerformClick()
        ' Unticked, unit 12345 keeps the course's version 2 rather than taking version 5 from
        ' [Units].
        f.chkUpdatestandards.Checked = False
        f.cmdRollover.PerformClick()
        Assert.Equal(2, fill("Select [Version] from [Course units] where [Code] = '12345'", "2031").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Standards_are_imported_from_standards_txt_leaving_out_achievement_standards_unless_asked()
        ' The first click comes before standards.txt exists and leaves Button5 disabled. The
        ' second click is made after the file is written.
        f.cmdNZQA.PerformClick()
        Assert.False(f.Button5.Enabled)
        ' After a header line, each record is split by asterisks: code, version, short title,
        ' title, and the domain in the twelfth field.
        File.WriteAllText(Path.Combine(sFolder, "standards.txt"), "header" & vbCrLf & "12345*6*Joints*Make joints*2*4*a*b*c*d*e*Carpentry*" & vbCrLf & "90001*2*Equations*Solve equations*1*4*a*b*c*d*e*Algebra*" & vbCrLf & "2000*1*Wars*Write on wars*2*4*a*b*c*d*e*History*" & vbCrLf)
        Star.save_default("Exclusions", "0")
        f.cmdNZQA.PerformClick()
        f.Button5.PerformClick()
        ' With Exclusions "0", only 12345 of the three records is imported, and it replaces the
        ' version 5 row. The Units date default becomes the file's modified date as yyyyMMdd.
        ' Ticking chkIgnore imports all three and stores Exclusions as "1".
        Dim dt = fill("Select [Code],[Version],[Title],[Domain] from [Units] order by [Code]")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal({"12345", "6", "Make joints", "Carpentry"}, {dt.Rows(0)(0), dt.Rows(0)(1).ToString, dt.Rows(0)(2), dt.Rows(0)(3)})
        Assert.Equal(Format(FileDateTime(Path.Combine(sFolder, "standards.txt")), "yyyyMMdd"), Star.get_default("Units date"))
        f.chkIgnore.Checked = True
        f.Button5.PerformClick()
        Assert.Equal(3, fill("Select * from [Units]").Rows.Count)
        Assert.Equal("1", Star.get_default("Exclusions"))
    End Sub

    <Fact>
    Public Sub The_check_removes_standards_of_excluded_domains_and_their_results()
        f.cmdExcludeds.PerformClick()
        f.cmdCheck.PerformClick()
        ' Column 4 of the grid holds each outcome. Then the excluded code's course unit and its
        ' one result are deleted, leaving one course unit and two results.
        Assert.Equal("Excluded", f.grdCheck.Cell(4, 4).Text)
        Assert.Equal("OK", f.grdCheck.Cell(2, 4).Text)
        Assert.Equal(1, fill("Select * from [Course units]").Rows.Count)
        Assert.Equal(0, fill("Select * from [Results] where [Code] = '90001'").Rows.Count)
        Assert.Equal(2, fill("Select * from [Results]").Rows.Count)
    End Sub

    <Fact>
    Public Sub Results_from_selbetor_csv_replace_only_worse_ones_and_never_X()
        ' Each line after the H header is R, student ID, NSID, code, version, result and date.
        ' 1001's N for 12345 becomes A, and 1002's X is kept over an E. 1001 has no 90001 row, so
        ' none is added, and the last line's N does not replace the A, so only one change is
        ' listed.
        File.WriteAllText(Path.Combine(sFolder, "selbetor.csv"), "H,export" & vbCrLf & "R,1001,111,12345,2,A,15/06/2030" & vbCrLf &
                          "R,1002,222,12345,2,E,15/06/2030" & vbCrLf & "R,1001,111,90001,1,E,15/06/2030" & vbCrLf & "R,1001,111,12345,2,N,15/06/2029" & vbCrLf)
        f.cmdUpdate.PerformClick()
        f.optChanges.Checked = True
        f.cmdStandards.PerformClick()
        Assert.Equal("A", fill("Select [Result] from [Results] where [Student ID] = 1001 and [Code] = '12345'").Rows(0)(0))
        Assert.Equal("X", fill("Select [Result] from [Results] where [Student ID] = 1002 and [Code] = '12345'").Rows(0)(0))
        Assert.Equal(0, fill("Select * from [Results] where [Student ID] = 1001 and [Code] = '90001'").Rows.Count)
        Assert.Equal(1, f.lstChanges.Items.Count)
        Assert.Equal("1", Star.get_default("optChanges"))
    End Sub

    <Fact>
    Public Sub Sending_zips_a_copy_of_the_database_and_stops_at_the_demonstration_check()
        Star.save_default("School email", "office@school.example")
        Star.save_default("School provider", "smtp.school.example")
        ' Once the email and provider defaults are saved, the site-named zip holds one entry that
        ' matches the database byte for byte.
        f.cmdSendDB.PerformClick()
        f.Button1.PerformClick()
        Using zip = Ionic.Zip.ZipFile.Read(Path.Combine(sFolder, "Selbetor Demonstration.zip")), ms As New MemoryStream
            Assert.Equal(1, zip.Count)
            zip(0).Extract(ms)
            Assert.Equal(File.ReadAllBytes(Star.dbname), ms.ToArray)
        End Using
        Assert.Equal("Complete", f.lblStep2.Text)
    End Sub

    <Fact>
    Public Sub Compact_and_repair_leaves_the_data_whole()
        f.cmdCompact.PerformClick()
        f.cmdCompactRepair.PerformClick()
        ' The wait loop pumps messages with DoEvents for up to 20 seconds until either result
        ' label shows. Label46 is the one expected.
        Dim t As Date = Now.AddSeconds(20)
        Do Until f.Label46.Visible Or f.Label48.Visible Or Now > t
            Application.DoEvents()
        Loop
        Assert.True(f.Label46.Visible)
        Assert.Equal(3, fill("Select * from [Results]").Rows.Count)
        Assert.Equal("Algebra", fill("Select [Domain] from [Course units] where [Code] = '90001'").Rows(0)(0))
        ' The backup copy lands in the folder that the constructor created.
        Assert.True(File.Exists(Path.Combine(sFolder, "backup", "star2030.mdb")))
    End Sub
End Class
