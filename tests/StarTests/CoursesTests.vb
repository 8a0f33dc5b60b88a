''' <summary>
''' Each test drives the courses form the way a user would, on a database year folder of its own,
''' and then checks both the screen and the tables. The folder comes from the field initializer. The
''' constructor adds one unit and opens the form, and Dispose closes whichever form is current and
''' deletes the folder. The form is driven three ways: clicks on its buttons, private handlers
''' called by name through run, and modal boxes answered by the timers from answer. Results are read
''' back from the form's boxes and grids, and through fill and rows on the same database.
''' </summary>
Public Class CoursesTests
    Implements IDisposable
    'The courses screen's rules, through frmStarCourses' own code on a fresh year's database.
    Private ReadOnly sFolder As String = start_folder("coursetest")
    ''' <summary>
    ''' Not ReadOnly: the save test closes this form and puts a fresh one here, and Dispose closes
    ''' whichever one is current at the end.
    ''' </summary>
    Private f As Star.frmStarCourses

    Public Sub New()
        ' Set before the insert and the form, so both run under this year; the tests that check an
        ' End date expect the last day of this year.
        Star.sYear = "2030"
        fill("Insert into [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) values ('2418',5,2,4,'Documents','Computing')")
        f = New Star.frmStarCourses
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        ' A shared global that the school-students test turns on; it is set back here so later
        ' tests start with it off.
        Star.bKamar = False
        Directory.Delete(sFolder, True)
    End Sub

    ''' <summary>
    ''' Only text that starts exactly with "Select" is read into the table; anything else goes
    ''' through update, and the table comes back empty with no rows.
    ''' </summary>
    Private Function fill(ByVal sSql As String) As System.Data.DataTable
        Dim dba As New Star.DORLERABase, dt As New System.Data.DataTable
        dba.SQL = sSql
        If sSql.StartsWith("Select") Then dba.FillDataTable(dt) Else dba.update(sSql)
        dba.Dispose()
        Return dt
    End Function

    ''' <summary>
    ''' Finds a non-public instance method by its exact name and calls it with args as given; a
    ''' wrong name leaves GetMethod with Nothing, so the call fails there.
    ''' </summary>
    Private Sub run(ByVal sHandler As String, ByVal ParamArray args() As Object)
        f.GetType().GetMethod(sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, args)
    End Sub

    ' Answers the message boxes that come up, in turn, with the buttons captioned sButtons; "=text" types text in an input box.
    Private Function answer(ByVal ParamArray sButtons() As String) As Timer
        ' The lambda captures i, so each tick carries on from where the last one stopped, and the
        ' entries are used strictly in order across successive dialogs.
        Dim i As Integer
        ' A Windows Forms timer ticks on the UI thread, so it still fires while a modal box runs
        ' its own message loop. It keeps answering until the caller disposes it, which the tests
        ' do by ending a Using block.
        Dim t As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   For Each c As Control In frm.Controls
                                       ' An "=" entry fills a top-level TextBox and moves on
                                       ' without leaving the tick, so a button entry right after
                                       ' it, as in "=a","OK", is clicked in the same tick.
                                       If i < sButtons.Length AndAlso TypeOf c Is TextBox AndAlso sButtons(i).StartsWith("=") Then c.Text = sButtons(i).Substring(1) : i += 1
                                       ' The & is removed so a caption with a mnemonic still
                                       ' matches. Only one button is clicked per tick, and the
                                       ' next dialog is answered on a later tick.
                                       If i < sButtons.Length AndAlso TypeOf c Is Button AndAlso c.Text.Replace("&", "") = sButtons(i) Then i += 1 : CType(c, Button).PerformClick() : Exit Sub
                                   Next
                               Next
                           End Sub
        Return t
    End Function

    ' Types into a course box as the user does: focus, text, leaving the box.
    Private Sub enter_box(ByVal tBox As TextBox, ByVal sText As String, ByVal sLeave As String)
        ' Whichever box is passed, the same GotFocus handler runs, with that box as the sender.
        run("txtTitle_GotFocus", tBox, EventArgs.Empty)
        tBox.Text = sText
        ' sLeave is chosen by the caller, so a box's text can go through another box's leave
        ' handler; the refused-date test sends the End box through txtStart_LostFocus.
        run(sLeave, tBox, EventArgs.Empty)
    End Sub

    Private Sub add_course(ByVal sTitle As String)
        ' The tests expect the first course titled "Maths Skills" to get the code MAT01, and a
        ' duplicate of it to get MAT02.
        f.cmdAddcourse.PerformClick()
        enter_box(f.txtTitle, sTitle, "txtTitle_LostFocus")
    End Sub

    ' Clicks a grid cell: the pointer goes over it, where MouseRow and MouseCol read it, and the handler runs.
    Private Sub click(ByVal g As FlexCell.Grid, ByVal sHandler As String, ByVal iRow As Integer, ByVal iCol As Integer, Optional ByVal b As MouseButtons = MouseButtons.Left)
        ' The real pointer is moved, and the event arguments carry the same grid point with one
        ' click of button b.
        Dim p As Drawing.Point = point_at(g, iRow, iCol)
        run(sHandler, g, New MouseEventArgs(b, 1, p.X, p.Y, 0))
    End Sub

    ' A query's rows as "field field;" text.
    Private Function rows(ByVal sSql As String) As String
        ' Fields are joined by a space, and each row ends with ";". One row with a title gives
        ' "Maths Skills;", and no rows give "".
        Dim s As String = ""
        For Each dr As System.Data.DataRow In fill(sSql).Rows
            s &= String.Join(" ", dr.ItemArray) & ";"
        Next
        Return s
    End Function

    ' Picks standards (by row in the picker) and attaches them to the course.
    Private Sub attach(ByVal ParamArray iRows() As Integer)
        ' Opens the picker first, so its rows are filled before any are marked.
        f.cmdStandards.PerformClick()
        For Each i As Integer In iRows
            ' A pick is shown only by colouring column 2 of the row; that colour is what the add
            ' button is expected to read.
            f.grdSelStandards.Cell(i, 2).BackColor = Drawing.Color.LightSkyBlue
        Next
        f.cmdAddStandards.PerformClick()
    End Sub

    <Fact>
    Public Sub A_course_added_is_saved_with_a_new_code_and_reads_back()
        add_course("Maths Skills")
        ' A short day/month entry is expected to come back with a two-digit day and month.
        enter_box(f.txtStart, "3/2/2030", "txtStart_LostFocus")
        f.chkBools4.Checked = True
        f.optCancelled.Checked = True
        Assert.Equal("MAT01", f.txtCode.Text)
        Assert.Equal("03/02/2030", f.txtStart.Text)
        ' The course is never saved by the test itself, so finding it again in a newly opened form
        ' shows that the entries were saved as they were made.
        f.Close()
        f = New Star.frmStarCourses
        f.Show()
        Assert.Equal("Maths Skills", f.grdCourses.Cell(1, 2).Text)
        ' Loads the first row of the course grid back into the boxes.
        run("show_course", 1)
        Assert.Equal("MAT01", f.txtCode.Text)
        Assert.Equal("03/02/2030", f.txtStart.Text)
        ' End was never typed; the expected value is the last day of sYear.
        Assert.Equal("31/12/2030", f.txtEnd.Text)
        Assert.True(f.chkBools4.Checked)
        Assert.True(f.optCancelled.Checked)
    End Sub

    <Fact>
    Public Sub A_date_that_check_date_refuses_is_refused()
        add_course("Maths Skills")
        Using answer("OK")
            ' The typed day does not exist in February. The refusal box is answered OK, and both
            ' the box and the stored record are expected to keep the default end date.
            enter_box(f.txtEnd, "31/02/2030", "txtStart_LostFocus")
        End Using
        Assert.Equal("31/12/2030", f.txtEnd.Text)
        Assert.Equal("31/12/2030", Star.retrieve_field("Courses", "End", "Code", "MAT01"))
    End Sub

    <Fact>
    Public Sub A_new_course_given_a_used_code_is_refused_and_is_saved_under_an_unused_one()
        add_course("Maths Skills")
        ' A second course is started, and it is offered the code that the first course already
        ' uses.
        f.cmdAddcourse.PerformClick()
        Using answer("OK")
            enter_box(f.txtCode, "MAT01", "txtCode_LostFocus")
        End Using
        ' The refused code is cleared from the box rather than kept.
        Assert.Equal("", f.txtCode.Text)
        ' An unused code is accepted. The title typed after it saves under MAT77, and MAT01 keeps
        ' its own title.
        enter_box(f.txtCode, "MAT77", "txtCode_LostFocus")
        enter_box(f.txtTitle, "Maths Extra", "txtTitle_LostFocus")
        Assert.Equal("Maths Skills;", rows("Select [Title] from [Courses] where [Code] = 'MAT01'"))
        Assert.Equal("Maths Extra;", rows("Select [Title] from [Courses] where [Code] = 'MAT77'"))
    End Sub

    <Fact>
    Public Sub The_standards_picker_lists_only_the_latest_version_of_each_standard_unless_all_versions_are_asked_for()
        ' Two more units give 2418 a newer version (6) beside version 5, plus a unit with only one
        ' version.
        fill("Insert into [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) values ('2418',6,2,4,'Documents','Computing')")
        fill("Insert into [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) values ('2419',1,2,3,'Spreadsheets','Computing')")
        add_course("Maths Skills")
        Dim listed = Function()
                         Dim s As String = ""
                         ' Row 0 is the header; column 0 holds the code and column 1 the version.
                         For i As Integer = 1 To f.grdSelStandards.Rows - 1
                             s &= f.grdSelStandards.Cell(i, 0).Text & " " & f.grdSelStandards.Cell(i, 1).Text & ";"
                         Next
                         Return s
                     End Function
        f.cmdStandards.PerformClick()
        ' By default only the highest version of each code is listed, so 2418 shows once, as
        ' version 6.
        Assert.Equal("2418 6;2419 1;", listed())
        ' Once the default is set to "All", reopening the picker lists every version, 5 before 6.
        Star.save_default("Versions", "All")
        f.cmdStandards.PerformClick()
        Assert.Equal("2418 5;2418 6;2419 1;", listed())
    End Sub

    <Fact>
    Public Sub A_duplicate_gets_a_new_code_and_the_standards_and_a_delete_removes_the_course_and_its_rows()
        add_course("Maths Skills")
        attach(1)
        ' Enrols a student on MAT01, so the delete later has a student link to remove.
        fill("Insert into [Student courses] ([Student ID],[Course ID]) values (5,'MAT01')")
        Using answer("OK")
            ' The duplicate's message box is answered OK.
            f.cmdDuplicate.PerformClick()
        End Using
        Assert.Equal("MAT02", f.txtCode.Text)
        Dim dt = fill("Select [Course ID],[Code],[Location] from [Course units] order by [Course ID]")
        Assert.Equal(2, dt.Rows.Count)
        ' Ordered by Course ID, the copy's row comes second, with the same unit and a Location of
        ' "01".
        Assert.Equal("MAT02 2418 01", dt.Rows(1)(0) & " " & dt.Rows(1)(1) & " " & dt.Rows(1)(2))
        ' Goes back to the original course, so that the delete acts on MAT01 and not on the copy.
        run("show_course", 1)
        Using answer("Yes")
            f.cmdDelcourse.PerformClick()
        End Using
        ' Only the copy is left, and MAT01's unit rows and its student link are gone with it.
        Assert.Equal(1, fill("Select * from [Courses]").Rows.Count)
        Assert.Equal(0, fill("Select * from [Course units] where [Course ID] = 'MAT01'").Rows.Count)
        Assert.Equal(0, fill("Select * from [Student courses]").Rows.Count)
        Assert.Equal("MAT02", f.grdCourses.Cell(1, 1).Text)
    End Sub

    <Fact>
    Public Sub The_school_students_from_selbetor_csv_are_filtered_by_year_and_results_are_checked_and_saved()
        ' A header line marked H, then two S lines; the sixth field holds each student's year
        ' level, 11 and 12.
        File.WriteAllLines(Path.Combine(sFolder, "selbetor.csv"), {"H,export", "S,1001,NSN1,Smith,John,11,12/03/2014,,,,,,15,M,NZ European",
                                                                  "S,1002,NSN2,Tane,Aroha,12,05/07/2013,,,,,,16,F,Maori"})
        ' With this on, the attach button is expected to list the students from the file written
        ' above.
        Star.bKamar = True
        add_course("Maths Skills")
        attach(1)
        f.cmdAttach0.PerformClick()
        ' Two students plus the header row.
        Assert.Equal(3, f.grdSelStudents.Rows)
        f.chk11.Checked = True
        ' Ticking chk11 leaves only the year 11 student.
        Assert.Equal(2, f.grdSelStudents.Rows)
        f.grdSelStudents.Cell(1, 2).BackColor = Drawing.Color.LightSkyBlue
        f.cmdSelect.PerformClick()
        ' The picked student is expected at row 3 of the course's student grid, and the Student
        ' courses table is expected to link their ID to MAT01.
        Assert.Equal("Smith, John", f.grdStudents.Cell(3, 2).Text)
        Assert.Equal("1001", Star.retrieve_field("Student courses", "Student ID", "Course ID", "MAT01"))
        ' "q" is refused (answered OK) and nothing is stored. "a" is stored as upper-case "A". An
        ' empty entry asks first, is answered Yes, and removes the result.
        For Each sResult As String In {"q", "a", ""}
            ' The row/column change runs before the edit, as it does when a user enters the cell;
            ' the LeaveCell handler then checks and saves the new text.
            run("grdStudents_RowColChange", f.grdStudents, New FlexCell.Grid.RowColChangeEventArgs(3, 8))
            f.grdStudents.Cell(3, 8).Text = sResult
            Using answer(If(sResult = "", "Yes", "OK"))
                run("grdStudents_LeaveCell", f.grdStudents, New FlexCell.Grid.LeaveCellEventArgs(3, 8))
            End Using
            ' For "q" the expected result is "", because no result was stored for it.
            If sResult <> "" Then Assert.Equal(If(sResult = "a", "A", ""), Star.retrieve_field("Results", "Result", "Code", "2418"))
        Next
        Assert.Equal("", f.grdStudents.Cell(3, 8).Text)
        Assert.Equal(0, fill("Select * from [Results]").Rows.Count)
    End Sub

    <Fact>
    Public Sub Standards_take_the_provider_of_the_row_above_and_a_picked_provider_fills_down_the_blank_rows()
        fill("Insert into [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) values ('2419',3,2,3,'Spreadsheets','Computing')")
        fill("Insert into [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) values ('2420',4,2,3,'Databases','Computing')")
        fill("Insert into [Providers] ([Provider],[Provider code],[Location],[Accredited]) values ('Tech College','8001','12',1)")
        fill("Insert into [Providers] ([Provider],[Provider code],[Location],[Accredited]) values ('Uni','8002','14',1)")
        add_course("Maths Skills")
        ' The picker lists 2418, 2419 and 2420, one version each, so rows 1 and 2 attach the first
        ' two codes.
        attach(1, 2)
        ' Column 6 of a standard's row selects it for a provider pick; the second click picks a
        ' provider from the provider grid, row 1 the first time and row 2 the second.
        click(f.grdStandards, "grdStandards_MouseClick", 1, 6)
        click(f.grdProviders, "grdProviders_MouseClick", 1, 1)
        ' 2420 is attached after both earlier rows have their provider, so it takes the provider
        ' of the row above it.
        attach(3)
        click(f.grdStandards, "grdStandards_MouseClick", 1, 6)
        click(f.grdProviders, "grdProviders_MouseClick", 2, 1)
        ' Tracing the steps: the first pick fills 2418 and the blank 2419 with the first provider,
        ' and 2420 copies it from the row above. The later pick on row 1 changes only 2418,
        ' because the rows below are no longer blank.
        Assert.Equal("2418 8002 14 Uni;2419 8001 12 Tech College;2420 8001 12 Tech College;", rows("Select [Code],[Provider],[Location],[Provider name] from [Course units] order by [Code]"))
    End Sub

    <Fact>
    Public Sub An_other_assessment_gets_an_unused_code_and_its_removal_sets_its_results_to_X()
        ' Another course already uses WOR01, so the first unused number for this name is 02.
        fill("Insert into [Course Assessments] ([Course ID],[Certificate],[Abbreviation]) values ('ENG01','Work-based learning','WOR01')")
        add_course("Maths Skills")
        ' Setting the cell's text alone is enough to make the grid save the row.
        f.grdOthers.Cell(1, 1).Text = "Work-based learning"
        Assert.Equal("WOR02", f.grdOthers.Cell(1, 2).Text)
        Assert.Equal("WOR02", Star.retrieve_field("Course Assessments", "Abbreviation", "Course ID", "MAT01"))
        fill("Insert into [Results] ([Student ID],[Code],[Result]) values (1,'WOR02','Y')")
        fill("Insert into [Results] ([Student ID],[Code],[Result]) values (2,'WOR02','N')")
        ' The right click on the row asks first, and Yes removes the assessment.
        Using answer("Yes")
            click(f.grdOthers, "grdOthers_MouseDown", 1, 1, MouseButtons.Right)
        End Using
        Assert.Equal("", f.grdOthers.Cell(1, 1).Text)
        Assert.Equal(1, fill("Select * from [Course Assessments]").Rows.Count)
        ' The Y result is expected to turn into X, while the N result is left as it was.
        Assert.Equal("X;N;", rows("Select [Result] from [Results] order by [Student ID]"))
    End Sub

    <Fact>
    Public Sub Each_other_assessment_row_saves_to_its_own_record_when_named_twice_or_coded_first()
        add_course("Maths Skills")
        ' The same name on two rows must not merge them: each row keeps a record of its own.
        f.grdOthers.Cell(1, 1).Text = "First aid"
        f.grdOthers.Cell(2, 1).Text = "First aid"
        ' A code typed on the second row replaces the one it was generated with.
        f.grdOthers.Cell(2, 2).Text = "FAX"
        ' The code is typed before the name, and it is kept once the name arrives.
        f.grdOthers.Cell(3, 2).Text = "CPR1"
        f.grdOthers.Cell(3, 1).Text = "CPR"
        ' In ID order: a generated code, the replaced one, and the one typed first.
        Assert.Equal("First aid FIR01;First aid FAX;CPR CPR1;", rows("Select [Certificate],[Abbreviation] from [Course Assessments] order by [ID]"))
    End Sub

    <Fact>
    Public Sub A_column_fill_replaces_only_worse_results_and_a_removed_student_takes_their_results()
        add_course("Maths Skills")
        attach(1)
        ' Student 4 has no result at all.
        Dim sResults() As String = {"N", "M", "X", ""}
        For i As Integer = 1 To 4
            fill("Insert into [Student courses] ([Student ID],[Course ID],[Family name],[First names]) values (" & i & ",'MAT01','Smith" & i & "','Jo')")
            If sResults(i - 1) <> "" Then fill("Insert into [Results] ([Student ID],[Code],[Version],[Result]) values (" & i & ",'2418','5','" & sResults(i - 1) & "')")
        Next
        f.cmdViewstudents.PerformClick()
        Const sSql As String = "Select [Result] from [Results] order by [Student ID]"
        ' The boxes are answered in order: the letter is typed into the input box, then OK, OK and
        ' Yes.
        Using answer("=a", "OK", "OK", "Yes")
            ' A right click on header row 0 fills column 8 for every student.
            click(f.grdStudents, "grdStudents_MouseDown", 0, 8, MouseButtons.Right)
        End Using
        ' N and the missing result become A, while M and X are kept.
        Assert.Equal("A;M;X;A;", rows(sSql))
        ' Students fill rows 3 to 6 in name order, so row 6 is the fourth student, the one who had
        ' no result.
        Assert.Equal("A", f.grdStudents.Cell(6, 8).Text)
        Using answer("Yes")
            ' A right click on the first student's name removes them, answered Yes, and their A
            ' result goes with them.
            click(f.grdStudents, "grdStudents_MouseDown", 3, 2, MouseButtons.Right)
        End Using
        Assert.Equal("M;X;A;", rows(sSql))
        Assert.Equal(3, fill("Select * from [Student courses]").Rows.Count)
        Assert.Equal("Smith2, Jo", f.grdStudents.Cell(3, 2).Text)
    End Sub

    <Fact>
    Public Sub The_cost_lines_of_a_cost_centre_are_totalled()
        ' Two lines are separated by ~, and the amount is the second ^ field of each: 10 + 5.5
        ' gives 15.50, written with two decimals.
        Dim c As New Star.frmStarCosts With {.sDetails = "01/02/2030^10^Bus^^No~^5.5^Fuel^^~"}
        c.Show()
        c.Button2.PerformClick()
        Assert.Equal("15.50", c.sBudget)
    End Sub
End Class
