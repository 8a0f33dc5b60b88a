Imports System.Reflection

''' <summary>
''' Each test gets a year folder of its own and a seeded database, and opens frmStarPrints on it.
''' The seed has three courses (C3 with Type 1), their units, one assessment, enrolments for three
''' students and their results, with one result stored twice. Reports are read back from cpd1's text
''' and pages, or from the files they write.
''' </summary>
Public Class PrintsTests
    Implements IDisposable
    'The printing screen's reports and documents through frmStarPrints' own buttons, on a year's database the
    'test makes, read from the print document stand-in's text and the files written. Message boxes answer OK.
    Private ReadOnly sFolder As String = start_folder("printtest", "2030")
    ''' <summary>
    ''' Runs for the whole test and answers each modal box Yes or OK; Dispose stops it.
    ''' </summary>
    Private ReadOnly tAnswer As Timer = answer_yes()
    Private ReadOnly f As Star.frmStarPrints

    Public Sub New()
        ' The funding report writes its file here, and the funding test reads the first file found
        ' in it.
        Directory.CreateDirectory(Path.Combine(sFolder, "Emailed returns"))
        Star.My.MyProject.Forms.frmStarMain.lblYear.Text = "Year 2030"
        ' C1 holds the staffing figures and detail line used by the financial tests, and student
        ' 1003 has the same 167 result twice.
        For Each s As String In {"Insert into [Courses] ([Code],[Title],[Type],[Start],[End],[Hours],[Comment],[School staff],[Staff school budget],[Details school staff]) values ('C1','Carpentry',0,#2030-02-04#,#2030-11-29#,'40','Workshop','300','500','T1^300^Relief^P1^~')",
                "Insert into [Courses] ([Code],[Title],[Type],[Start],[End]) values ('C2','Hospitality',0,#2030-03-01#,#2030-11-29#)",
                "Insert into [Courses] ([Code],[Title],[Type],[Start],[End]) values ('C3','Automotive',1,#2030-01-20#,#2030-06-30#)",
                "Insert into [Course units] ([Course ID],[Code],[Version],[Level],[Credits],[Title],[Provider],[Sort order]) values ('C1','12345',2,2,4,'Make joints','100',1)",
                "Insert into [Course units] ([Course ID],[Code],[Version],[Level],[Credits],[Title],[Provider],[Sort order]) values ('C1','12346',1,2,3,'Read plans','100',2)",
                "Insert into [Course units] ([Course ID],[Code],[Version],[Level],[Credits],[Title],[Provider],[Sort order]) values ('C2','167',7,1,3,'Food safety','100',1)",
                "Insert into [Course Assessments] ([Course ID],[Certificate],[Abbreviation],[Provider],[Code]) values ('C1','First aid','FAID','St John','9999')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[Year],[Gender],[Ethncity]) values (1001,'C1','Smith','Jane','12','F','NZ European')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[Year],[Gender],[Ethncity]) values (1001,'C2','Smith','Jane','12','F','NZ European')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[Year],[Gender],[Ethncity]) values (1002,'C1','Brown','Tom','11','M','Maori')",
                "Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names],[Year],[Gender],[Ethncity]) values (1003,'C2','Clark','Cara','13','F','Samoan')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1001,'12345','2','A')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1001,'12346','1','N')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1002,'12345','2','M')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1001,'FAID','','Y')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1001,'167','7','E')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1003,'167','7','A')",
                "Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1003,'167','7','A')"}
            Dim dba As New Star.DORLERABase
            dba.update(s)
        Next
        ' The form is made only after the data is in, so it starts with the seeded rows.
        f = New Star.frmStarPrints
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tAnswer.Dispose()
        f.Dispose()
        Directory.Delete(sFolder, True)
    End Sub

    ''' <summary>
    ''' Looks the method up on frmStarPrints and returns whatever it returns.
    ''' </summary>
    Private Function run(ByVal sName As String, ParamArray args() As Object) As Object
        Return GetType(Star.frmStarPrints).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Function fill(ByVal sSql As String) As System.Data.DataTable
        Dim dba As New Star.DORLERABase, dt As New System.Data.DataTable
        dba.SQL = sSql
        dba.FillDataTable(dt)
        Return dt
    End Function

    <Fact>
    Public Sub Course_lists_show_each_picked_course_with_its_students_results_and_the_cancelled_one_when_asked()
        f.cmdLists.PerformClick()
        ' The header row plus C1 and C2; C3 is only listed once cancelled courses are included.
        Assert.Equal(3, f.grdSelcourses.Rows)
        f.optYes.Checked = True
        Assert.Equal(4, f.grdSelcourses.Rows)
        f.cmdAll.PerformClick()
        f.optDates.Checked = True
        f.cmdGeneratecourses.PerformClick()
        Dim t As String = f.cpd1.Text
        ' One page for each of the three courses.
        Assert.Equal(3, f.cpd1.Pages.Count)
        Assert.Contains("Carpentry  (C1)", t)
        Assert.Contains("Automotive  (C3)", t)
        ' The header row lists C1's two standards and then its assessment code.
        Assert.Contains("Student | 12345 | 12346 | FAID", t)
        Assert.Contains("Smith, Jane | A | N | Y", t)
        ' The second student has only an M for the first standard, so the other cells are blank.
        Assert.Contains("Brown, Tom | M |  | ", t)
        f.optFinancials.Checked = True
        f.TabControl1.SelectedIndex = 1
        f.cmdGeneratecourses.PerformClick()
        ' The seeded staff detail line appears with its fields separated by bars.
        Assert.Contains("T1 |  | 300 | Relief | P1", f.cpd1.Text)
        ' 500.00 comes from the staff school budget and 300.00 from the school staff.
        Assert.Contains("Total | 500.00 | 300.00", f.cpd1.Text)
    End Sub

    <Fact>
    Public Sub The_list_of_courses_follows_the_sort_and_the_include_cancelled_choices()
        f.cmdCourses.PerformClick()
        f.optSort2.Checked = True
        f.OptYes1.Checked = True
        f.cmdGenerateCourseLists.PerformClick()
        Dim t As String = f.cpd1.Text
        ' With sort 2 and cancelled courses included, the courses come in code order, and C3 is
        ' marked cancelled.
        Assert.True(t.IndexOf("C1 | Carpentry") < t.IndexOf("C2 | Hospitality") And t.IndexOf("C2 | Hospitality") < t.IndexOf("C3 | Automotive (cancelled)"))
        Assert.Contains("| 12345 | Level 2  4 cr | Make joints", t)
        Assert.Contains("Courses : 3", t)
        ' The include-cancelled choice is saved as -1, which is VB's number for True.
        Assert.Equal("-1", Star.get_default("Include cancelled1"))
        f.optSort3.Checked = True
        f.TabControl1.SelectedIndex = 2
        f.cmdGenerateCourseLists.PerformClick()
        Assert.True(f.cpd1.Text.IndexOf("C3 |") < f.cpd1.Text.IndexOf("C1 |"))
        f.OptNo1.Checked = True
        f.TabControl1.SelectedIndex = 2
        f.cmdGenerateCourseLists.PerformClick()
        ' Leaving out cancelled courses drops the count from 3 to 2.
        Assert.Contains("Courses : 2", f.cpd1.Text)
        Assert.Equal("02", Left(Star.get_default("User_course_list"), 2))
    End Sub

    <Fact>
    Public Sub Student_result_files_count_credits_per_level()
        f.cmdStudents.PerformClick()
        f.optInclude4.Checked = True
        f.cmdGenerateStudentLists.PerformClick()
        Dim t As String = File.ReadAllText(Path.Combine(sFolder, "results", "Smith Jane.txt"))
        ' Level 2 credits attempted are 4 for 12345 plus 3 for 12346, which makes 7. Only 12345,
        ' with an A, counts as gained, giving 4, and 167's E gives the 3 level 1 credits.
        Assert.Contains("Level 2 credits attempted : 7", t)
        Assert.Contains("Level 2 credits gained : 4", t)
        Assert.Contains("Level 1 credits gained : 3", t)
        Assert.DoesNotContain("12345,2,Make joints", t)
    End Sub

    <Fact>
    Public Sub The_funding_report_previews_writes_the_returns_csv_and_removes_duplicate_results()
        Dim dba As New Star.DORLERABase
        ' A third identical 167 result for student 1003; after the report only one such row is
        ' expected to remain.
        dba.update("Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (1003,'167','7','A')")
        f.CmdFRF.PerformClick()
        f.cmdGenerateFRF.PerformClick()
        Dim sLines() As String = File.ReadAllLines(Directory.GetFiles(Path.Combine(sFolder, "Emailed returns"))(0))
        Assert.Contains("Course,Domain,Students,Standards,Achieved,Credits,Length,Provider,Prov. Code", sLines)
        Assert.Contains("Part C : Financial Record", sLines)
        ' The 300 is the School staff figure seeded for C1.
        Assert.Contains("Staffing provided by the school (2) (Details attached),$300.00", sLines)
        Assert.Equal(1, fill("Select * from [Results] where [Student ID] = 1003").Rows.Count)
        Assert.Contains("SECONDARY TERTIARY ALIGNMENT RESOURCE (STAR)", f.cpd1.Text)
        ' A second run gives the same figures, fault count and Part B lines.
        Dim sFaults As String = f.Label25.Text
        f.cmdGenerateFRF.PerformClick()
        sLines = File.ReadAllLines(Directory.GetFiles(Path.Combine(sFolder, "Emailed returns"))(0))
        Assert.Contains("2|Number of unit standards achieved,2|Number of unit standards achieved||1|1|1||1||1|1|||||||1|2|3|", sLines)
        ' C1's assessment line: 2 students, the assessment's name, 1 achieved, 40 hours, and the
        ' provider's name and code.
        Assert.Contains("Carpentry,2,First aid,1,40,St John,9999,", sLines)
        ' The fault count from the first run is kept for comparison, and the second run must
        ' report the same number.
        Assert.Equal(sFaults, f.Label25.Text)
    End Sub

    <Fact>
    Public Sub The_financial_summary_and_the_gender_by_ethnicity_analysis_list_the_courses()
        f.cmdCosts.PerformClick()
        f.lstCategories.SelectedIndex = 0
        f.Button1.PerformClick()
        ' Carpentry's summary line shows 300.00 in its third figure.
        Assert.Contains("Carpentry | 0.00 | 0.00 | 300.00", f.cpd1.Text)
        Assert.Contains("Grand totals", f.cpd1.Text)
        f.cmdGeneth.PerformClick()
        f.cmdAnalysis.PerformClick()
        Assert.Contains("C1 Carpentry", f.cpd1.Text)
        Assert.Contains("Total students", f.cpd1.Text)
    End Sub

    <Fact>
    Public Sub A_user_list_prints_sorted_with_totals_and_exports_csv()
        f.cmdUDLists.PerformClick()
        f.optStudents.Checked = True
        f.cmdNewlist.PerformClick()
        f.txtListtitle.Text = "Kids"
        ' Column 0 is a header column, so the three list columns are 1 to 3.
        f.grdList.Cols = 4
        ' Val reads the leading column number, and rows 1 to 4 take the pieces after it.
        ' "2|Year|>|Sort|203" puts Year, >, Sort and 203 down column 2.
        For Each c In {"1|Family name|<||201", "2|Year|>|Sort|203", "3|Courses|>|Total|209"}
            For r = 1 To 4
                f.grdList.Cell(r, Val(c)).Text = Split(c, "|")(r)
            Next
        Next
        f.cmdGenerate.PerformClick()
        Dim t As String = f.cpd1.Text
        ' Sorted on the year column: 11, 12, 13.
        Assert.True(t.IndexOf("Brown | 11") < t.IndexOf("Smith | 12") And t.IndexOf("Smith | 12") < t.IndexOf("Clark | 13"))
        ' The course counts 1, 2 and 1 total 4.
        Assert.Contains("Totals |  | 4", t)
        ' Sets the private export path through reflection, so the CSV goes to a file the test
        ' reads.
        GetType(Star.frmStarPrints).GetField("sExportfilename", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, Path.Combine(sFolder, "kids.csv"))
        f.chk13.Checked = False
        ' With chk13 cleared, the export is expected without the year 13 student.
        run("generate_UDList", 1)
        Assert.Equal({"Family name,Year,Courses", "Brown,11,1", "Smith,12,2"}, File.ReadAllLines(Path.Combine(sFolder, "kids.csv")))
        ' A click on a listed field removes its column: the later columns keep their own widths.
        f.grdList.Column(2).Width = 90
        f.grdList.Column(3).Width = 150
        ' Finds the grid row whose column 0 holds 203, the Year field, and points at it; First
        ' throws if none of rows 1 to 30 has it.
        point_at(f.grdFields, Enumerable.Range(1, 30).First(Function(i) f.grdFields.Cell(i, 0).Text = "203"), 1)
        run("grdFields_Click", f.grdFields, EventArgs.Empty)
        ' The Year column is removed, so Courses moves to column 2 and keeps its width of 150.
        Assert.Equal({"Courses", "150"}, {f.grdList.Cell(1, 2).Text, f.grdList.Column(2).Width.ToString})
        ' and so does a right click on a column
        point_at(f.grdList, 1, 1)
        ' The event's coordinates are 0; the handler is expected to find the column from the
        ' pointer that point_at placed.
        run("grdList_MouseDown", f.grdList, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Assert.Equal({"Courses", "150"}, {f.grdList.Cell(1, 1).Text, f.grdList.Column(1).Width.ToString})
    End Sub

    ''' <summary>
    ''' Counts pages by calling textprint's begin and page steps directly, with nothing sent to a
    ''' printer.
    ''' </summary>
    Private Class PagedPrint : Inherits Star.textprint
        Public Sub New(ByVal s As String)
            MyBase.New(s)
        End Sub
        Public Function Pages() As Integer
            Dim e As Drawing.Printing.PrintPageEventArgs
            ' Earlier tests' fonts and images are finalized first: libgdiplus crashed (SIGSEGV) now and then
            ' when the finalizer thread freed them while this text was being laid out.
            GC.Collect() : GC.WaitForPendingFinalizers()
            ' Each page is drawn onto an 850 by 1100 bitmap, with a 650 by 900 printable area set
            ' 100 in from the top-left corner.
            Using g = Drawing.Graphics.FromImage(New Drawing.Bitmap(850, 1100))
                OnBeginPrint(New Drawing.Printing.PrintEventArgs)
                Do
                    ' New event arguments are made for every page, because each page sets
                    ' HasMorePages again.
                    e = New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
                    OnPrintPage(e)
                    ' Pages is the function's own return variable, so counting here is what the
                    ' function returns.
                    Pages += 1
                Loop While e.HasMorePages And Pages < 100
            End Using
        End Function
    End Class

    <Fact>
    Public Sub Textprint_pages_long_text()
        Assert.Equal(1, New PagedPrint("A short fault list").Pages)
        ' 200 long lines must run over at least three pages; an upper bound of 99 shows that the
        ' 100-page cap was not what stopped the loop.
        Assert.InRange(New PagedPrint(String.Join(vbCrLf, Enumerable.Repeat("Course : C1   Standard  : 12345   Student : Brown, Tom", 200))).Pages, 3, 99)
    End Sub

    <Fact>
    Public Sub Merge_fields_and_tables_fill_from_a_course_or_a_student()
        ' The braces are escaped in RTF, so each merge field stays in the document as plain text.
        Dim sDoc As String = "{\rtf1\ansi\deff0 Course \{Spec.col(101)\} \par\{Spec.table(101)\}\par}"
        Star.SplitandMerge(sDoc, fill("Select [ID] from [Courses] where [Code] = 'C1'").Rows(0)(0))
        ' The course column is filled at once with C1's title, while the table field is kept in
        ' sRTFs to be filled later.
        Assert.Contains("Course  Carpentry", Star.sRTFs(1))
        Assert.Contains("Spec.table(101)", Star.sRTFs)
        Assert.Contains("Smith", Star.SplitandMerge("{\rtf1\ansi\deff0 Dear \{Spec.col(201)\}\par}", 1001))
        ' The first student has 4 credits gained at level 2 and 3 at level 1, which makes 7.
        Assert.Contains("gained  7 credits", Star.SplitandMerge("{\rtf1\ansi\deff0 gained \{Spec.col(213)\} credits\par}", 1001))
        Dim sJoined As String = Star.Join("{\rtf1{\fonttbl{\f0\fnil Arial;}}\f0 A}", "{\rtf1{\fonttbl{\f0\fnil Courier;}}\f0 B}")
        ' The two documents have different font tables, and both fonts are expected to survive the
        ' join.
        Assert.Contains("Arial", sJoined)
        Assert.Contains("Courier", sJoined)
    End Sub

    <Fact>
    Public Sub A_document_is_saved_with_its_logo_and_printed_merged_for_the_students_picked()
        Dim bmp As New Drawing.Bitmap(60, 20)
        bmp.Save(Path.Combine(sFolder, "logo.png"), Drawing.Imaging.ImageFormat.Png)
        f.cmdDocuments.PerformClick()
        f.optDocLandscape.Checked = True
        f.cmdNewdoc.PerformClick()
        ' A new document is expected to start as portrait, even though landscape was chosen before
        ' it.
        Assert.True(f.optDocPortrait.Checked)
        f.optStudent.PerformClick()
        f.txtTitle.Text = "Letter"
        run("txtTitle_LostFocus", f.txtTitle, EventArgs.Empty)
        ' The new document picked again in the list keeps its record.
        point_at(f.grdDocs, f.grdDocs.Rows - 1, 1)
        run("grdDocs_Click", f.grdDocs, EventArgs.Empty)
        f.rtbDoc.Text = "Dear {Spec.col(202)} {Spec.col(201)} " & vbLf & "{Spec.table(201)} "
        run("rtbDoc_Leave", f.rtbDoc, EventArgs.Empty)
        f.txtLogo.Text = "logo.png"
        f.optLogocentre.Checked = True
        ' Button17's handler runs, with Button19 as its sender.
        run("Button17_Click", f.Button19, EventArgs.Empty)
        Dim r = fill("Select [Title],[Type],[Logo],[Position],[Width],[Format] from [Documents] where [Title] = 'Letter'").Rows(0)
        ' Each field goes through "" & ToString, so a Null compares as "".
        Assert.Equal({"Letter", "Student", "logo.png", "1", "720", "0"}, Array.ConvertAll(r.ItemArray, Function(o) "" & o.ToString))
        f.cmdDocprint.PerformClick()
        f.lstDocs.SelectedIndex = f.lstDocs.Items.IndexOf("Letter")
        ' Three students under the header row; rows 1 and 3 pick the first and third of them.
        Assert.Equal(4, f.grdStudents.Rows)
        f.grdStudents.Cell(1, 1).BackColor = Drawing.Color.LightSkyBlue
        f.grdStudents.Cell(3, 1).BackColor = Drawing.Color.LightSkyBlue
        f.cmdProcPrint.PerformClick()
        ' One page for each picked student, in grid order.
        Assert.Equal(2, f.cpd1.Pages.Count)
        Assert.Contains("Tom", f.cpd1.Pages(0))
        Assert.Contains("[image", f.cpd1.Pages(1))
        Assert.Contains("Jane", f.cpd1.Pages(1))
        ' The student table lists code, version, level, credits, title and result.
        Assert.Contains("12345 | 2 | 2 | 4 | Make joints | A", f.cpd1.Pages(1))
        ' A click below the listed documents leaves the loaded one to take the new title.
        f.cmdDocuments.PerformClick()
        point_at(f.grdDocs, 2, 1)
        run("grdDocs_Click", f.grdDocs, EventArgs.Empty)
        ' The pointer is placed above and to the left of the grid, outside every cell.
        Cursor.Position = f.grdDocs.PointToScreen(New Drawing.Point(-5, -5))
        run("grdDocs_Click", f.grdDocs, EventArgs.Empty)
        f.txtTitle.Text = "Letter home"
        run("txtTitle_LostFocus", f.txtTitle, EventArgs.Empty)
        ' The new title is saved as a document record of its own.
        Assert.Equal(1, fill("Select * from [Documents] where [Title] = 'Letter home'").Rows.Count)
        ' Back on the documents after a new one, typing writes into none of them.
        f.cmdNewdoc.PerformClick()
        f.txtTitle.Text = "Apple"
        run("txtTitle_LostFocus", f.txtTitle, EventArgs.Empty)
        f.cmdDocuments.PerformClick()
        f.rtbDoc.Text = "Apple text"
        run("rtbDoc_Leave", f.rtbDoc, EventArgs.Empty)
        point_at(f.grdDocs, 4, 1)
        run("grdDocs_Click", f.grdDocs, EventArgs.Empty)
        run("rtbDoc_Leave", f.rtbDoc, EventArgs.Empty)
        ' Jet's * wildcard looks for the text anywhere in Contents, and no document holds it.
        Assert.Equal(0, fill("Select * from [Documents] where [Contents] like '*Apple text*'").Rows.Count)
    End Sub

    <Fact>
    Public Sub The_email_address_book_and_provider_are_saved_to_defaults()
        f.cmdSendattachment.PerformClick()
        f.TextBox5.Text = "returns@ministry.example"
        ' The Return key adds the typed address to the book.
        run("TextBox5_KeyDown", f.TextBox5, New KeyEventArgs(Keys.Return))
        ' The address book is saved with a | after each address.
        Assert.Equal("returns@ministry.example|", Star.get_default("Email addresses"))
        f.txtProvider.Text = "smtp.school.example"
        run("txtProvider_LostFocus", f.txtProvider, EventArgs.Empty)
        ' Leaving the provider box saves its text to the School Provider default.
        Assert.Equal("smtp.school.example", Star.get_default("School Provider"))
    End Sub
End Class
