Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints each course picked (blue) in grdSelcourses on its own page: its students, their
    ''' results in its units and other outcomes (with dates), or its financial details by area.
    ''' </summary>
    Private Sub cmdGeneratecourses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGeneratecourses.Click
        Dim i, j As Integer
        Dim oDA As DORLERABase
        Dim dtC, dtS, dtR As DataTable
        Dim r As DataRow
        Dim sCodes() As String
        Dim sCols, sRow, sCell As String

        ' The first character of User_courses keeps the format: 0 names, 1 results, 2 dates, 3 financials.
        Mid(sUser_courses1, 1, 1) = IIf(optSimple.Checked, "0", IIf(optResults.Checked, "1", IIf(optDates.Checked, "2", "3")))
        save_default("User_courses", sUser_courses1)
        iPurpose = 3
        ' The third argument is the landscape flag, so the wider result and date tables print
        ' landscape while name lists and financials print portrait.
        setup_printer(cpd1, "Course lists", optResults.Checked Or optDates.Checked, True)
        cpd1.StartDoc()
        ' bFirst makes NewPage run before every picked course except the first, so no page stays
        ' blank at the start.
        bFirst = True
        For i = 1 To grdSelcourses.Rows - 1
            ' A course counts as picked only when column 1 of its row is LightSkyBlue, and that
            ' column also holds the course code queried below.
            If grdSelcourses.Cell(i, 1).BackColor = Color.LightSkyBlue Then
                If Not bFirst Then cpd1.NewPage()
                bFirst = False
                oDA = New DORLERABase
                oDA.OpenConnection()
                oDA.SQL = "Select * from [Courses] where [Code] = ?"
                oDA.InitialiseCommand()
                oDA.Command.Parameters.AddWithValue("?", grdSelcourses.Cell(i, 1).Text)
                oDA.InitialiseDataAdapter()
                dtC = New DataTable
                oDA.FillDataTable(dtC)
                oDA.Dispose()
                If dtC.Rows.Count > 0 Then
                    r = dtC.Rows(0)
                    cpd1.RenderBlockText(r("Title") & "  (" & r("Code") & ")", lDocstyleA16B)
                    cpd1.RenderBlockText("Start : " & Format(r("Start"), "dd/MM/yyyy") & "    End : " & Format(r("End"), "dd/MM/yyyy") & vbCr & vbCr, lDocstyleA12R)
                    If optFinancials.Checked Then
                        ' Areas in column order 9-16, with their details (17-21, 28-30) and budgets (32-39).
                        For j = 0 To 7
                            ' Choose maps each area j to its detail column, while the area value
                            ' and budget sit at 9 + j and 32 + j. For example, j = 3 reads detail
                            ' column 29, area column 12, label "Course costs" and budget column
                            ' 35. Prefixing "" turns a null into empty text, which Val reads as 0,
                            ' so an area prints only when it has a detail, an area value or a
                            ' budget.
                            If "" & r(Choose(j + 1, 28, 17, 18, 29, 19, 30, 20, 21)) <> "" Or Val("" & r(9 + j)) <> 0 Or Val("" & r(32 + j)) <> 0 Then printout("" & r(Choose(j + 1, 28, 17, 18, 29, 19, 30, 20, 21)), "" & r(9 + j), Choose(j + 1, "Administration", "School staff", "Support staff", "Course costs", "Materials", "Travel", "Capital", "Other"), "" & r(32 + j))
                        Next j
                    Else
                        ' One connection serves the units, assessments, students and every
                        ' student's results, and it is disposed only after the students are
                        ' printed.
                        oDA = New DORLERABase
                        oDA.OpenConnection()
                        oDA.SQL = "Select [Code] from [Course units] where [Course ID] = ? order by [Sort order]"
                        oDA.InitialiseCommand()
                        oDA.Command.Parameters.AddWithValue("?", r("Code"))
                        oDA.InitialiseDataAdapter()
                        dtR = New DataTable
                        oDA.FillDataTable(dtR)
                        ' The alias lets the assessment abbreviations fill the same Code column of
                        ' dtR, so outcome columns follow the unit columns in the heading.
                        oDA.SQL = "Select [Abbreviation] As [Code] from [Course Assessments] where [Course ID] = ?"
                        oDA.InitialiseCommand()
                        oDA.Command.Parameters.AddWithValue("?", r("Code"))
                        oDA.InitialiseDataAdapter()
                        oDA.FillDataTable(dtR)
                        oDA.SQL = "Select * from [Student courses] where [Course ID] = ? order by [Family name],[First names]"
                        oDA.InitialiseCommand()
                        oDA.Command.Parameters.AddWithValue("?", r("Code"))
                        oDA.InitialiseDataAdapter()
                        dtS = New DataTable
                        oDA.FillDataTable(dtS)
                        ' With no units or assessments this gives an empty array, UBound returns
                        ' -1 and each student row has only a name.
                        ReDim sCodes(dtR.Rows.Count - 1)
                        If optSimple.Checked Then
                            ' Each column spec is an alignment sign followed by a width, and the
                            ' specs and heading cells are separated by "|" in matching order.
                            sCols = "<2.5|^0.6|^0.8|<1.5|<1.2|"
                            sRow = "Student|Year|Gender|Ethnicity|NSID|"
                        Else
                            sCols = "<2.5|"
                            sRow = "Student|"
                            For j = 0 To dtR.Rows.Count - 1
                                sCodes(j) = "" & dtR.Rows(j)(0)
                                ' Date columns are wider because each cell also carries a dd/MM/yy
                                ' date.
                                sCols = sCols & IIf(optDates.Checked, "^0.9|", "^0.6|")
                                sRow = sRow & sCodes(j) & "|"
                            Next j
                        End If
                        rendertable(cpd1, sCols, sRow, 8, True, Color.Cornsilk, 0, "")
                        ' r is reused here for student rows, because the course row is not read
                        ' again after this point.
                        For Each r In dtS.Rows
                            sRow = r("Family name") & ", " & r("First names") & "|"
                            If optSimple.Checked Then
                                sRow = sRow & r("Year") & "|" & r("Gender") & "|" & r("Ethncity") & "|" & r("NSID") & "|"
                            Else
                                ' All of a student's results are fetched once and then filtered in
                                ' memory for each column, which saves a query per cell.
                                oDA.SQL = "Select [Code],[Result],[Date] from [Results] where [Student ID] = ?"
                                oDA.InitialiseCommand()
                                oDA.Command.Parameters.AddWithValue("?", r("Student ID"))
                                oDA.InitialiseDataAdapter()
                                dtC = New DataTable
                                oDA.FillDataTable(dtC)
                                For j = 0 To UBound(sCodes)
                                    sCell = ""
                                    ' Doubling apostrophes keeps the code inside the quoted
                                    ' filter. When several results share a code, each one
                                    ' overwrites sCell, so the last matching row is printed.
                                    For Each dr As DataRow In dtC.Select("[Code] = '" & Replace(sCodes(j), "'", "''") & "'")
                                        sCell = dr("Result") & If(optDates.Checked AndAlso IsDate(dr("Date")), " " & Format(CDate(dr("Date")), "dd/MM/yy"), "")
                                    Next dr
                                    ' An empty cell still adds its separator, which keeps later
                                    ' results under their own headings.
                                    sRow = sRow & sCell & "|"
                                Next j
                            End If
                            rendertable(cpd1, sCols, sRow, 8, False, Color.White, 0, "")
                        Next r
                        cpd1.RenderBlockText(vbCr & "Students : " & dtS.Rows.Count, lDocstyleA12B)
                        oDA.Dispose()
                    End If
                End If
            End If
        Next i
        cpd1.EndDoc()
        ' Tab 9 shows the preview of what cpd1 has just rendered.
        TabControl1.SelectedIndex = 9
    End Sub

    ''' <summary>
    ''' Lists the courses (current only, or with the cancelled ones) in the order chosen, with
    ''' their comments, assessments and a tick box as the options ask.
    ''' </summary>
    Private Sub cmdGenerateCourseLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateCourseLists.Click
        Dim oDA As New DORLERABase
        Dim dtC, dtU As DataTable
        Dim r, u As DataRow
        ' The Done column is added only when tick boxes are chosen, and every data row adds its "[
        ' ]" cell under the same condition.
        Dim sCols As String = "<0.8|<3|^0.9|^0.9|^0.6|" & IIf(optBoxes1.Checked, "^0.5|", "")

        ' The four characters record the assessments, sort, comments and boxes options, padded
        ' with 21 spaces. For example, assessments shown, sorted by code, no comments and boxes
        ' gives "0110" followed by 21 spaces.
        sUser_courses2 = IIf(optAssessments1.Checked, "0", "1") & IIf(optSort1.Checked, "0", IIf(optSort2.Checked, "1", "2")) & IIf(optComments1.Checked, "0", "1") & IIf(optBoxes1.Checked, "0", "1") & Space(21)
        save_default("User_course_list", sUser_courses2)
        iPurpose = 7
        setup_printer(cpd1, "List of courses", False, True)
        cpd1.StartDoc()
        TabControl1.SelectedIndex = 9
        cpd1.RenderBlockText("List of courses " & sYear & vbCr & vbCr, lDocstyleA16B)
        rendertable(cpd1, sCols, "Code|Title|Start|End|Hours|" & IIf(optBoxes1.Checked, "Done|", ""), 8, True, Color.Cornsilk, 0, "")
        oDA.OpenConnection()
        ' Cancelled courses are left out unless OptYes1 is checked. For example, the second sort
        ' option with OptYes1 unchecked gives "... where [Type] = 0 order by [Code]".
        oDA.SQL = "Select * from [Courses]" & IIf(OptYes1.Checked, "", " where [Type] = 0") & " order by " & IIf(optSort1.Checked, "[Title], [Code]", IIf(optSort2.Checked, "[Code]", "[Start], [Title]"))
        oDA.InitialiseCommand()
        oDA.InitialiseDataAdapter()
        dtC = New DataTable
        oDA.FillDataTable(dtC)
        For Each r In dtC.Rows
            ' Val of an empty Type gives 0, so only a non-zero Type is marked cancelled.
            rendertable(cpd1, sCols, r("Code") & "|" & r("Title") & IIf(Val("" & r("Type")) = 0, "", " (cancelled)") & "|" & Format(r("Start"), "dd/MM/yyyy") & "|" & Format(r("End"), "dd/MM/yyyy") & "|" & r("Hours") & "|" & IIf(optBoxes1.Checked, "[   ]|", ""), 8, False, Color.White, 0, "")
            ' The leading "|" leaves the code column blank, so the comment prints indented under
            ' the title.
            If optComments1.Checked And "" & r("Comment") <> "" Then rendertable(cpd1, "<0.8|<5.2|", "|" & r("Comment") & "|", 8, False, Color.White, 0, "")
            ' Units are printed before assessments, both indented below their course with a blank
            ' first cell.
            If optAssessments1.Checked Then
                oDA.SQL = "Select [Code],[Version],[Level],[Credits],[Title] from [Course units] where [Course ID] = ? order by [Sort order]"
                oDA.InitialiseCommand()
                oDA.Command.Parameters.AddWithValue("?", r("Code"))
                oDA.InitialiseDataAdapter()
                dtU = New DataTable
                oDA.FillDataTable(dtU)
                For Each u In dtU.Rows
                    rendertable(cpd1, "<0.8|<0.6|<0.9|<3.5|", "|" & u("Code") & "|Level " & u("Level") & "  " & u("Credits") & " cr|" & u("Title") & "|", 7, False, Color.White, 0, "")
                Next u
                oDA.SQL = "Select [Abbreviation],[Certificate] from [Course Assessments] where [Course ID] = ?"
                oDA.InitialiseCommand()
                oDA.Command.Parameters.AddWithValue("?", r("Code"))
                oDA.InitialiseDataAdapter()
                dtU = New DataTable
                oDA.FillDataTable(dtU)
                For Each u In dtU.Rows
                    rendertable(cpd1, "<0.8|<0.6|<4.4|", "|" & u("Abbreviation") & "|" & u("Certificate") & "|", 7, False, Color.White, 0, "")
                Next u
            End If
        Next r
        cpd1.RenderBlockText(vbCr & "Courses : " & dtC.Rows.Count, lDocstyleA12B)
        oDA.Dispose()
        cpd1.EndDoc()
    End Sub

    ''' <summary>
    ''' After the forwarded click, cmdAll takes the caption that matches cmdSelectAll1's new
    ''' caption, so the two buttons stay in step.
    ''' </summary>
    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        cmdSelectAll1.PerformClick()
        cmdAll.Text = IIf(cmdSelectAll1.Text = "Select ALL courses", "Select all courses", "Deselect all courses")
    End Sub

    ''' <summary>
    ''' Include cancelled courses in the course lists: saved (-1 yes) and the course list reloaded.
    ''' </summary>
    Private Sub optYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optYes.CheckedChanged, optNo.CheckedChanged
        ' The unchecked button also raises this event, so the check on sender.Checked saves and
        ' reloads once per switch. bSetting blocks the save and reload while options are being set
        ' from code.
        If bSetting Or Not sender.Checked Then Exit Sub
        ' "-1" and "0" are the numeric forms of True and False.
        save_default("Include cancelled", IIf(optYes.Checked, "-1", "0"))
        load_courses()
        ' Reloading the courses resets the selection, so the caption goes back to its select
        ' wording.
        cmdAll.Text = "Select all courses"
    End Sub

    ''' <summary>
    ''' Nothing is reloaded here, because cmdGenerateCourseLists reads OptYes1 directly when it
    ''' builds its query.
    ''' </summary>
    Private Sub OptYes1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptYes1.CheckedChanged
        If bSetting Then Exit Sub
        save_default("Include cancelled1", IIf(OptYes1.Checked, "-1", "0"))
    End Sub

    ''' <summary>
    ''' "Print by Course": shows the courses (code hidden, title) to pick in grdCourses.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Dim oDA As DORLERABase
        Dim dt As New DataTable
        Dim r As DataRow
        Label47.Visible = RadioButton1.Checked
        grdCourses.Visible = RadioButton1.Checked
        ' Unchecking only hides the label and the grid. The grid is rebuilt each time the option
        ' is checked again.
        If Not RadioButton1.Checked Then Exit Sub
        With grdCourses
            ' The old contents are cleared before Rows shrinks to 1, while the range still covers
            ' every row.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = 1
            .Cols = 2
            ' The header row and the code column are hidden, so only the titles show.
            .Row(0).Height = 0
            .Column(0).Width = 0
            oDA = New DORLERABase
            oDA.OpenConnection()
            oDA.SQL = "Select [Code],[Title] from [Courses] WHERE [Type] = 0 order by [Title], [Code]"
            oDA.InitialiseCommand()
            oDA.InitialiseDataAdapter()
            oDA.FillDataTable(dt)
            For Each r In dt.Rows
                .Rows = .Rows + 1
                .Cell(.Rows - 1, 0).Text = "" & r(0)
                .Cell(.Rows - 1, 1).Text = "" & r(1)
                .Cell(.Rows - 1, 1).BackColor = Color.White
            Next r
            oDA.Dispose()
        End With
    End Sub

    Private Sub grdCourses_RowColChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.RowColChangeEventArgs) Handles grdCourses.RowColChange
        ' Row 0 is the hidden header and is never toggled. Each move to a data row switches its
        ' title between blue (picked) and white.
        If e.Row < 1 Then Exit Sub
        grdCourses.Cell(e.Row, 1).BackColor = IIf(grdCourses.Cell(e.Row, 1).BackColor = Color.LightSkyBlue, Color.White, Color.LightSkyBlue)
    End Sub

    Private Sub grdFields_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdFields.Load

    End Sub

End Class
