' Builds and prints a gender-by-ethnicity report of assessment results for every course. The click
' handler first tallies everything into the grdHold grid: one row per course title, course unit,
' course assessment, passes line and totals line, with column 0 flagging the row kind and column 1
' holding the label. A second pass then walks the grid, sums each course's totals rows into a
' grand totals block and renders rows to the cpd1 print document according to the chosen report
' option. The analdata array holds the running totals of the course being tallied and is reset at
' the start of each course. Every database query uses its own DORLERABase object, which is opened,
' filled into a DataTable and disposed.
Imports C1.C1PrintDocument
Imports FlexCell

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three option buttons pick the layout. Options 1 and 2 print every course row; option 1
    ''' starts each course on a new page and option 2 separates courses with a blank line. Option 3
    ''' prints only course titles and totals rows. Under options 1 and 2, chkAnal decides whether
    ''' the Passes rows are printed. The grid must be fully filled before printing starts, because
    ''' the grand totals are summed while the print pass walks down the rows.
    ''' </summary>
    Private Sub cmdAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalysis.Click
        Dim i, j, k As Integer
        Dim bFirst, bDone, bFirstpage As Boolean
        Dim StudentCoursetable As DataTable

        '=========================================================
        'print out ethnicity analysis
        ''=========================================================
        '28.2.13 - redone for new Lguids and fixed up the missing CQCL.
        '=========================================================
        Dim analdata(24, 2) As Object ' holds the figures for the course/assessments.

        ' The 25-character settings string holds the chosen layout option in character 1 and the
        ' Passes checkbox in character 2, with the rest left as spaces. It is stored through
        ' save_default under User_geneth_analysis.
        sUser_courses4 = Space(25)
        If optAnal1.Checked = True Then
            Mid(sUser_courses4, 1, 1) = "1"
        ElseIf optAnal2.Checked = True Then
            Mid(sUser_courses4, 1, 1) = "2"
        ElseIf optAnal3.Checked = True Then
            Mid(sUser_courses4, 1, 1) = "3"
        End If
        If chkAnal.Checked = True Then
            Mid(sUser_courses4, 2, 1) = "1"
        Else
            Mid(sUser_courses4, 2, 1) = "0"
        End If
        bOrientation = True
        sHeadertext = "Gender by Ethnicity Analysis"
        save_default("User_geneth_analysis", sUser_courses4)
        iPurpose = 8
        ' The printer is set up and the document started before any data is read, so every later
        ' RenderBlock call writes into this open document until EndDoc at the end.
        setup_printer(cpd1, sHeadings, bOrientation, True)
        bInlist = False
        cpd1.StartDoc()

        ' grdHold is a scratch table and is not printed directly. Column 0 holds the row kind
        ' ("Title", "Totals" or empty) and column 1 the label. Then come four columns per
        ' ethnicity group in the order male, female, total, gap: European 2-5, Māori 6-9,
        ' Polynesian 10-13, Asian 14-17 and other 18-21. The last three are all-groups male 22,
        ' all-groups female 23 and overall total 24.
        With grdHold
            ' Clearing the whole current range wipes values left from an earlier run before the
            ' grid is resized. This matters because every count is built by adding 1 to whatever
            ' text is already in the cell.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 25
            .Rows = 1
            .Cell(0, 0).Text = "Course totals Flag"
            .Cell(0, 1).Text = "Course/assessment"
            .Cell(0, 2).Text = "E Male"
            .Cell(0, 3).Text = "E Female"
            .Cell(0, 4).Text = "E Total"
            .Cell(0, 5).Text = "Gap"
            .Cell(0, 6).Text = "M Male"
            .Cell(0, 7).Text = "M Female"
            .Cell(0, 8).Text = "M Total"
            .Cell(0, 9).Text = "Gap"
            .Cell(0, 10).Text = "P Male"
            .Cell(0, 11).Text = "P Female"
            .Cell(0, 12).Text = "P Total"
            .Cell(0, 13).Text = "Gap"
            .Cell(0, 14).Text = "A Male"
            .Cell(0, 15).Text = "A Female"
            .Cell(0, 16).Text = "A Total"
            .Cell(0, 17).Text = "Gap"
            .Cell(0, 18).Text = "O Male"
            .Cell(0, 19).Text = "O Female"
            .Cell(0, 20).Text = "O Total"
            .Cell(0, 21).Text = "Gap"
            .Cell(0, 22).Text = "T Male"
            .Cell(0, 23).Text = "T Female"
            .Cell(0, 24).Text = "T Total"
            .Column(0).Width = 100
            .Column(1).Width = 100
            ' The counting code never writes to the gap columns, so they stay blank and narrow as
            ' visual separators between groups.
            .Column(5).Width = 2
            .Column(9).Width = 2
            .Column(13).Width = 2
            .Column(17).Width = 2
            .Column(21).Width = 2
        End With
        'now go see what lies within the database. and fill out the grid.
        'but first set up all the variables we need
        Dim k4 As Integer
        Dim k2 As Integer
        Dim icourse As Integer
        Dim oDORLERA3 As DORLERABase
        Dim oDSI As DataTable
        Dim oDORLERA As DORLERABase
        Dim oDs As DataTable
        Dim OWDA2 As DORLERABase
        Dim oDS2 As DataTable
        Dim oDORLERA4, OWDA5 As DORLERABase
        Dim oDSE As DataTable
        Dim sethnicity As String
        Dim values As Object
        Dim courserec As Integer
        Dim title As String

        ' courserec is the index of the grid row being filled and only moves forward. Each block
        ' (title, unit pair, assessment pair, totals triple) advances it past the rows it used.
        courserec = 0 ' the record counter.  grid row
        oDORLERA3 = New DORLERABase
        oDORLERA3.OpenConnection()
        oDORLERA3.SQL = "Select * from [Courses] order by [Title], [Code]"
        oDORLERA3.InitialiseCommand()
        oDORLERA3.InitialiseDataAdapter()
        oDSI = New DataTable
        oDORLERA3.FillDataTable(oDSI)
        ' With no courses the loop is skipped, and only the Grand Totals block is added, with
        ' empty figures.
        If oDSI.Rows.Count > 0 Then
            ' The progress bar advances one step per course, so its maximum is the course count.
            pb1.Maximum = ("" & oDSI.Rows.Count) ' set progress bar one maximum to number of courses
            pb1.Value = 0
            pb1.Refresh()
            For icourse = 0 To oDSI.Rows.Count - 1 ' for each course
                pb1.Value = pb1.Value + 1
                pb1.Refresh()
                ' analdata(column, n) mirrors grid columns 0-24. Index 1 accumulates assessment
                ' counts and index 2 pass counts for the current course, and these become the
                ' Total assessments and Total passes rows. Resetting per course keeps each course
                ' separate; the grand totals are summed later from the grid rows instead.
                For i = 0 To 24
                    analdata(i, 0) = 0   ' set all the entries in  total count to zero
                    analdata(i, 1) = 0   ' set all the entries in  male count to zero
                    analdata(i, 2) = 0   ' set all the entries in  female count to zero
                Next
                courserec = courserec + 1
                grdHold.Rows = courserec + 1
                ' Item(1) of the course row is also the Course Id key used in every query below.
                ' The title label joins it with Item(2).
                title = "" & oDSI.Rows(icourse).Item(1) & " " & oDSI.Rows(icourse).Item(2)
                grdHold.Cell(courserec, 1).Text = title
                grdHold.Cell(courserec, 0).Text = "Title"
                ' bFirst marks the first unit or assessment of the course. bFirstpage records
                ' whether any non-X result in the first unit was counted, which decides whether
                ' the first assessment also feeds analdata(…,0).
                bFirst = True
                bFirstpage = False
                'get course ids for this list
                oDORLERA = New DORLERABase
                oDORLERA.OpenConnection()
                ' Single quotes in the course id are doubled so the value stays inside the SQL
                ' string literal; the same escaping is used for every text key below.
                oDORLERA.SQL = "Select * from [Course Units] where [Course Id] = '" & Replace("" & oDSI.Rows(icourse).Item(1), "'", "''") & "' order by [Sort order]"
                oDORLERA.InitialiseCommand()
                oDORLERA.InitialiseDataAdapter()
                oDs = New DataTable
                oDORLERA.FillDataTable(oDs)
                If oDs.Rows.Count > 0 Then
                    For i = 0 To oDs.Rows.Count - 1
                        ' Each unit takes two rows. Row courserec counts students with a recorded
                        ' result, and row courserec + 1 is the Passes row beneath it. Rows is set
                        ' to courserec + 2 so both rows exist before being written.
                        courserec = courserec + 1
                        grdHold.Rows = courserec + 2
                        grdHold.Cell(courserec, 1).Text = "Standard " & oDs.Rows(i).Item(2) & " Ver " & oDs.Rows(i).Item(3)
                        grdHold.Cell(courserec + 1, 1).Text = "   Passes"
                        OWDA2 = New DORLERABase
                        OWDA2.OpenConnection()
                        ' The enrolment list is read again for every unit and every assessment,
                        ' and each enrolled student is looked up individually in Results.
                        OWDA2.SQL = "Select * from [Student Courses] where [Course Id] = '" & Replace("" & oDSI.Rows(icourse).Item(1), "'", "''") & "'"
                        OWDA2.InitialiseCommand()
                        OWDA2.InitialiseDataAdapter()
                        oDS2 = New DataTable
                        OWDA2.FillDataTable(oDS2)
                        If oDS2.Rows.Count > 0 Then
                            For k2 = 0 To oDS2.Rows.Count - 1
                                ' The column index is built in two steps. Example: an Asian
                                ' student gets base k = 13, so k4 = 16 (A Total). Not being Male,
                                ' k becomes 15 (A Female) and j = 23 (T Female). Those three
                                ' columns plus column 24 are each bumped by one.
                                sethnicity = eth("" & oDS2.Rows(k2).Item(7))
                                Select Case sethnicity
                                    Case "European"
                                        k = 1
                                    ' Several spellings of the same name are accepted, including
                                    ' forms whose characters came through a different text
                                    ' encoding, so all of them land in the same column group.
                                    Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                        k = 5
                                    Case "Polynesian", "Pasifika"
                                        k = 9
                                    Case "Asian"
                                        k = 13
                                    ' Any ethnicity value not matched above is counted in the
                                    ' other group, at base 17.
                                    Case Else
                                        k = 17
                                End Select
                                k4 = k + 3
                                values = "" & oDS2.Rows(k2).Item(6)
                                ' Any gender value other than exactly "Male", including a blank
                                ' one, is counted in the female columns.
                                If values = "Male" Then
                                    k = k + 1
                                    j = 22
                                Else
                                    k = k + 2
                                    j = 23
                                End If
                                'Now get the assessment
                                oDORLERA4 = New DORLERABase
                                oDORLERA4.OpenConnection()
                                ' Student ID is compared as a number via Val, so a non-numeric id
                                ' becomes 0. The unit is matched on its code in Item(2), and only
                                ' the first returned result row is examined below.
                                oDORLERA4.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & oDS2.Rows(k2).Item(1)) & " and [Code] = '" & Replace("" & oDs.Rows(i).Item(2), "'", "''") & "'"
                                oDORLERA4.InitialiseCommand()
                                oDORLERA4.InitialiseDataAdapter()
                                oDSE = New DataTable
                                oDORLERA4.FillDataTable(oDSE)
                                ' Students with no result row, or whose first result is "X", are
                                ' not counted on the unit row at all.
                                If oDSE.Rows.Count > 0 Then
                                    If "" & oDSE.Rows(0).Item(0) <> "X" Then
                                        'update db with number of passes
                                        grdHold.Cell(courserec, k).Text = "" & Val(grdHold.Cell(courserec, k).Text) + 1
                                        grdHold.Cell(courserec, k4).Text = "" & Val(grdHold.Cell(courserec, k4).Text) + 1
                                        grdHold.Cell(courserec, j).Text = "" & Val(grdHold.Cell(courserec, j).Text) + 1
                                        grdHold.Cell(courserec, 24).Text = "" & Val(grdHold.Cell(courserec, 24).Text) + 1  ' add one to the class totals
                                        'update summary array
                                        If bFirst = True Then
                                            bFirstpage = True
                                            'update the passes row in array
                                            analdata(k, 0) = "" & Val(analdata(k, 0)) + 1
                                            analdata(k4, 0) = "" & Val(analdata(k4, 0)) + 1
                                            analdata(j, 0) = "" & Val(analdata(j, 0)) + 1
                                            analdata(24, 0) = "" & Val(analdata(24, 0)) + 1
                                        End If
                                        analdata(k, 1) = "" & Val(analdata(k, 1)) + 1
                                        analdata(k4, 1) = "" & Val(analdata(k4, 1)) + 1
                                        analdata(j, 1) = "" & Val(analdata(j, 1)) + 1
                                        analdata(24, 1) = "" & Val(analdata(24, 1)) + 1  ' for class totals
                                        'update totals.
                                        If "" & oDSE.Rows(0).Item(0) = "A" Or "" & oDSE.Rows(0).Item(0) = "M" Or "" & oDSE.Rows(0).Item(0) = "E" Then    ' this is to do with the fact that only some may have
                                            'been recorded for this unit.
                                            grdHold.Cell(courserec + 1, k).Text = "" & Val(grdHold.Cell(courserec + 1, k).Text) + 1
                                            grdHold.Cell(courserec + 1, k4).Text = "" & Val(grdHold.Cell(courserec + 1, k4).Text) + 1
                                            grdHold.Cell(courserec + 1, j).Text = "" & Val(grdHold.Cell(courserec + 1, j).Text) + 1
                                            grdHold.Cell(courserec + 1, 24).Text = "" & Val(grdHold.Cell(courserec + 1, 24).Text) + 1
                                            analdata(k, 2) = "" & Val(analdata(k, 2)) + 1
                                            analdata(k4, 2) = "" & Val(analdata(k4, 2)) + 1
                                            analdata(j, 2) = "" & Val(analdata(j, 2)) + 1
                                            analdata(24, 2) = "" & Val(analdata(24, 2)) + 1    ' for the Class totals
                                        End If
                                    End If
                                End If
                                oDSE.Dispose()
                                oDORLERA4.Dispose()
                            Next
                        End If
                        ' bFirst is cleared after the first unit. courserec is then moved onto the
                        ' Passes row, so the next unit's increment lands on a fresh row.
                        bFirst = False
                        courserec = courserec + 1
                        oDS2.Dispose()
                        OWDA2.Dispose()
                    Next
                End If
                oDs.Dispose()
                oDORLERA.Dispose()
                ' bFirst is set again so the first course assessment is treated as the first row
                ' of its section for analdata(…,0).
                bFirst = True
                OWDA5 = New DORLERABase
                OWDA5.OpenConnection()
                ' Course assessments follow the units in the same course block, ordered by code,
                ' using the same two-row layout of count row plus Passes row.
                OWDA5.SQL = "Select * from [Course Assessments] where [Course Id] = '" & Replace("" & oDSI.Rows(icourse).Item(1), "'", "''") & "' order by [Code]"
                OWDA5.InitialiseCommand()
                OWDA5.InitialiseDataAdapter()
                StudentCoursetable = New DataTable
                OWDA5.FillDataTable(StudentCoursetable)
                If StudentCoursetable.Rows.Count > 0 Then
                    For i = 0 To StudentCoursetable.Rows.Count - 1
                        courserec = courserec + 1
                        grdHold.Rows = courserec + 2
                        '===========================================================================
                        ''thus number is the assessment code.
                        'get the description and print it!
                        '============================================================================
                        grdHold.Cell(courserec, 1).Text = "" & StudentCoursetable.Rows(i).Item(2)
                        grdHold.Cell(courserec + 1, 1).Text = "   Passes"
                        OWDA2 = New DORLERABase
                        OWDA2.OpenConnection()
                        OWDA2.SQL = "Select * from [Student Courses] where [Course Id] = '" & Replace("" & oDSI.Rows(icourse).Item(1), "'", "''") & "'"
                        OWDA2.InitialiseCommand()
                        OWDA2.InitialiseDataAdapter()
                        oDS2 = New DataTable
                        OWDA2.FillDataTable(oDS2)
                        If oDS2.Rows.Count > 0 Then
                            For k2 = 0 To oDS2.Rows.Count - 1
                                sethnicity = eth("" & oDS2.Rows(k2).Item(7))
                                Select Case sethnicity
                                    Case "European"
                                        k = 1
                                    Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                        k = 5
                                    Case "Polynesian", "Pasifika"
                                        k = 9
                                    Case "Asian"
                                        k = 13
                                    Case Else
                                        k = 17
                                End Select
                                k4 = k + 3
                                values = "" & oDS2.Rows(k2).Item(6)
                                If values = "Male" Then
                                    k = k + 1
                                    j = 22
                                Else
                                    k = k + 2
                                    j = 23
                                End If
                                'update db with number of passes
                                grdHold.Cell(courserec, k).Text = "" & Val(grdHold.Cell(courserec, k).Text) + 1
                                grdHold.Cell(courserec, k4).Text = "" & Val(grdHold.Cell(courserec, k4).Text) + 1
                                grdHold.Cell(courserec, j).Text = "" & Val(grdHold.Cell(courserec, j).Text) + 1
                                grdHold.Cell(courserec, 24).Text = "" & Val(grdHold.Cell(courserec, 24).Text) + 1
                                'update summary array
                                If bFirst = True And bFirstpage = False Then
                                    analdata(j, 0) = "" & Val(analdata(j, 0)) + 1
                                    analdata(k, 0) = "" & Val(analdata(k, 0)) + 1
                                    analdata(k4, 0) = "" & Val(analdata(k4, 0)) + 1
                                    analdata(24, 0) = "" & Val(analdata(24, 0)) + 1
                                End If

                                analdata(k, 1) = "" & Val(analdata(k, 1)) + 1
                                analdata(k4, 1) = "" & Val(analdata(k4, 1)) + 1
                                analdata(j, 1) = "" & Val(analdata(j, 1)) + 1
                                analdata(24, 1) = "" & Val(analdata(24, 1)) + 1

                                'update totals.
                                'get the assessment result.  
                                '=====================================================
                                '28.2.13  this has to be assessment from course assessment
                                '=====================================================
                                oDORLERA4 = New DORLERABase
                                oDORLERA4.OpenConnection()
                                ' The result is matched on Item(3) of the assessment row, while
                                ' the printed label comes from Item(2).
                                oDORLERA4.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & oDS2.Rows(k2).Item(1)) & " and [Code] = '" & Replace("" & StudentCoursetable.Rows(i).Item(3), "'", "''") & "'"
                                oDORLERA4.InitialiseCommand()
                                oDORLERA4.InitialiseDataAdapter()
                                oDSE = New DataTable
                                oDORLERA4.FillDataTable(oDSE)
                                If oDSE.Rows.Count > 0 Then
                                    'update totals if it was a pass..
                                    If "" & oDSE.Rows(0).Item(0) = "Y" Then ' this is to update the totals row not the totals column.....
                                        grdHold.Cell(courserec + 1, k).Text = "" & Val(grdHold.Cell(courserec + 1, k).Text) + 1
                                        grdHold.Cell(courserec + 1, k4).Text = "" & Val(grdHold.Cell(courserec + 1, k4).Text) + 1
                                        grdHold.Cell(courserec + 1, j).Text = "" & Val(grdHold.Cell(courserec + 1, j).Text) + 1
                                        grdHold.Cell(courserec + 1, 24).Text = "" & Val(grdHold.Cell(courserec + 1, 24).Text) + 1
                                        analdata(k, 2) = "" & Val(analdata(k, 2)) + 1
                                        analdata(k4, 2) = "" & Val(analdata(k4, 2)) + 1
                                        analdata(j, 2) = "" & Val(analdata(j, 2)) + 1
                                        analdata(24, 2) = "" & Val(analdata(24, 2)) + 1
                                    End If
                                End If
                                oDSE.Dispose()
                                oDORLERA4.Dispose()
                            Next
                        End If
                        oDS2.Dispose()
                        OWDA2.Dispose()
                        ' As with units, courserec is moved onto the Passes row so the next
                        ' assessment starts on a new row.
                        bFirst = False
                        courserec = courserec + 1
                    Next
                End If
                StudentCoursetable.Dispose()
                OWDA5.Dispose()
                '================================================
                'print totals
                courserec = courserec + 1
                ' Three totals rows follow the course's last Passes row. Rows grows by four, which
                ' leaves one blank row after them; that row becomes the next course's title row.
                grdHold.Rows = grdHold.Rows + 4
                grdHold.Cell(courserec, 0).Text = "Totals"
                grdHold.Cell(courserec + 1, 0).Text = "Totals"
                grdHold.Cell(courserec + 2, 0).Text = "Totals"
                grdHold.Cell(courserec, 1).Text = "Totals"
                ' Row courserec ends up labelled Total students, replacing the Totals text just
                ' written to the same cell.
                grdHold.Cell(courserec, 1).Text = "Total students"
                grdHold.Cell(courserec + 1, 1).Text = "Total assessments"
                grdHold.Cell(courserec + 2, 1).Text = "Total passes"
                ' Total assessments and Total passes come straight from the course's analdata
                ' figures. Each entry starts at 0 and was only ever incremented, so columns with
                ' no activity print as 0 rather than blank.
                For k2 = 2 To 24
                    grdHold.Cell(courserec + 1, k2).Text = "" & analdata(k2, 1)
                    grdHold.Cell(courserec + 2, k2).Text = "" & analdata(k2, 2)
                Next
                ' Total students counts every enrolment record for the course once, using the same
                ' column mapping as above and independent of any results.
                OWDA2 = New DORLERABase ' this gets you the number of students
                OWDA2.OpenConnection()
                OWDA2.SQL = "Select * from [Student Courses] where [Course Id] = '" & Replace("" & oDSI.Rows(icourse).Item(1), "'", "''") & "'"
                OWDA2.InitialiseCommand()
                OWDA2.InitialiseDataAdapter()
                oDS2 = New DataTable
                OWDA2.FillDataTable(oDS2)
                ' An empty enrolment list leaves the Total students row blank apart from its
                ' labels.
                If oDS2.Rows.Count > 0 Then
                    For k2 = 0 To oDS2.Rows.Count - 1
                        sethnicity = eth("" & oDS2.Rows(k2).Item(7))
                        Select Case sethnicity
                            Case "European"
                                k = 1
                            Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                k = 5
                            Case "Polynesian", "Pasifika"
                                k = 9
                            Case "Asian"
                                k = 13
                            Case Else
                                k = 17
                        End Select
                        k4 = k + 3
                        values = "" & oDS2.Rows(k2).Item(6)
                        If values = "Male" Then
                            k = k + 1
                            j = 22
                        Else
                            k = k + 2
                            j = 23
                        End If
                        grdHold.Cell(courserec, k).Text = "" & Val(grdHold.Cell(courserec, k).Text) + 1
                        grdHold.Cell(courserec, k4).Text = "" & Val(grdHold.Cell(courserec, k4).Text) + 1
                        grdHold.Cell(courserec, j).Text = "" & Val(grdHold.Cell(courserec, j).Text) + 1
                        grdHold.Cell(courserec, 24).Text = "" & Val(grdHold.Cell(courserec, 24).Text) + 1
                    Next
                End If
                oDS2.Dispose()
                OWDA2.Dispose()
                ' This leaves courserec on the Total passes row, so the next course's first
                ' increment lands on the blank row added above.
                courserec = courserec + 2
                bFirst = False
            Next
        End If
        oDSI.Dispose()
        oDORLERA3.Dispose()
        ' Grand totals occupy the last four grid rows: a heading row flagged as Title and three
        ' rows flagged as Totals, filled during the print pass.
        grdHold.Rows = grdHold.Rows + 4
        grdHold.Cell(grdHold.Rows - 4, 1).Text = "Grand Totals"
        grdHold.Cell(grdHold.Rows - 3, 1).Text = "Total students"
        grdHold.Cell(grdHold.Rows - 2, 1).Text = "Total assessments"
        grdHold.Cell(grdHold.Rows - 1, 1).Text = "Total passes"
        grdHold.Cell(grdHold.Rows - 4, 0).Text = "Title"
        grdHold.Cell(grdHold.Rows - 3, 0).Text = "Totals"
        grdHold.Cell(grdHold.Rows - 2, 0).Text = "Totals"
        grdHold.Cell(grdHold.Rows - 1, 0).Text = "Totals"
        bInlist = False
        bDone = False
        ' One pass both sums and prints. Rows above the grand block whose label matches a totals
        ' label are added column by column into the matching grand row. Because the grand rows
        ' come last, they are complete by the time the loop reaches and prints them.
        For k = 1 To grdHold.Rows - 1
            ' The k < Rows - 3 test keeps the three grand rows from being added into themselves.
            If k < grdHold.Rows - 3 And grdHold.Cell(k, 1).Text = "Total students" Then
                For j = 2 To 24
                    grdHold.Cell(grdHold.Rows - 3, j).Text = (Val(grdHold.Cell(grdHold.Rows - 3, j).Text) + Val(grdHold.Cell(k, j).Text)).ToString
                Next
            ElseIf k < grdHold.Rows - 3 And grdHold.Cell(k, 1).Text = "Total assessments" Then
                For j = 2 To 24
                    grdHold.Cell(grdHold.Rows - 2, j).Text = (Val(grdHold.Cell(grdHold.Rows - 2, j).Text) + Val(grdHold.Cell(k, j).Text)).ToString
                Next
            ElseIf k < grdHold.Rows - 3 And grdHold.Cell(k, 1).Text = "Total passes" Then
                For j = 2 To 24
                    grdHold.Cell(grdHold.Rows - 1, j).Text = (Val(grdHold.Cell(grdHold.Rows - 1, j).Text) + Val(grdHold.Cell(k, j).Text)).ToString
                Next
            End If
            If optAnal1.Checked = True Or optAnal2.Checked = True Then
                ' Trim strips the leading spaces of the "   Passes" label, so when chkAnal is
                ' unchecked those rows are skipped.
                If chkAnal.Checked = True Or (chkAnal.Checked = False And Trim(grdHold.Cell(k, 1).Text) <> "Passes") Then ' stops a bug
                    '==============================================================
                    ' 28.2.13  this would be a simpler way of doing the reports
                    'take note.
                    '==============================================================
                    Dim rtData As New C1.C1PrintDocument.RenderTable(cpd1)
                    ' Each grid row is printed as its own one-row, 24-column table. Grid columns
                    ' 1-24 map to table columns 0-23, so the row-kind flag in column 0 is never
                    ' printed.
                    rtData.Columns.AddSome(24)
                    rtData.Body.Rows.AddSome(1)
                    ' A Title row starts a new listing: the headings are printed first and the
                    ' title row itself is bold. bInlist is True only while such a row is rendered
                    ' and is cleared after every row.
                    If grdHold.Cell(k, 0).Text = "Title" Then
                        print_list_headings()
                        bInlist = True
                        rtData.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
                    Else
                        rtData.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                    End If
                    'size the columns to optimum
                    rtData.Columns(0).WidthStr = "4.4cm"
                    ' Column widths follow the grid layout: the label column is widest, female
                    ' columns are slightly wider than male and total columns, and each gap column
                    ' is 0.1cm.
                    rtData.Columns(1).WidthStr = "1.2cm"
                    rtData.Columns(2).WidthStr = "1.4cm"
                    rtData.Columns(3).WidthStr = "1.2cm"
                    rtData.Columns(4).WidthStr = "0.1cm"
                    rtData.Columns(5).WidthStr = "1.2cm"
                    rtData.Columns(6).WidthStr = "1.4cm"
                    rtData.Columns(7).WidthStr = "1.2cm"
                    rtData.Columns(8).WidthStr = "0.1cm"
                    rtData.Columns(9).WidthStr = "1.2cm"
                    rtData.Columns(10).WidthStr = "1.4cm"
                    rtData.Columns(11).WidthStr = "1.2cm"
                    rtData.Columns(12).WidthStr = "0.1cm"
                    rtData.Columns(13).WidthStr = "1.2cm"
                    rtData.Columns(14).WidthStr = "1.4cm"
                    rtData.Columns(15).WidthStr = "1.2cm"
                    rtData.Columns(16).WidthStr = "0.1cm"
                    rtData.Columns(17).WidthStr = "1.2cm"
                    rtData.Columns(18).WidthStr = "1.4cm"
                    rtData.Columns(19).WidthStr = "1.2cm"
                    rtData.Columns(20).WidthStr = "0.1cm"
                    rtData.Columns(21).WidthStr = "1.2cm"
                    rtData.Columns(22).WidthStr = "1.4cm"
                    rtData.Columns(23).WidthStr = "1.2cm"
                    'print the labels
                    For i = 1 To 23
                        rtData.Body.Cell(0, i).StyleTableCell.TextAlignVert = AlignVertEnum.Center
                    Next
                    rtData.Body.Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Left
                    rtData.StyleTableCell.BackColor = Color.White ' don't paint the background, for anything it's inefficient
                    For i = 1 To 24
                        rtData.Body.Cell(0, i - 1).RenderText.Text = grdHold.Cell(k, i).Text
                    Next
                    cpd1.RenderBlock(rtData)
                    rtData.Dispose()
                    ' Option 1 starts a new page whenever the next row is a course title,
                    ' including the Grand Totals heading; otherwise only a blank line is added
                    ' before the next title. The k < Rows - 1 check avoids looking past the last
                    ' row.
                    If optAnal1.Checked = True And k < grdHold.Rows - 1 Then
                        If grdHold.Cell(k + 1, 0).Text = "Title" Then
                            cpd1.NewPage()
                        End If
                    ElseIf k < grdHold.Rows - 1 AndAlso grdHold.Cell(k + 1, 0).Text = "Title" Then ' this is the top of the document or very first page
                        cpd1.RenderBlockText(vbCr)
                    End If
                End If
            Else
                ' Option 3 prints the column headings once, at the top of the document, not per
                ' course.
                If bDone = False Then
                    bDone = True
                    print_list_headings()
                End If
                ' Title rows print as a heading text line. Only Totals rows get a table, so unit,
                ' assessment and Passes rows are left out of this summary.
                If grdHold.Cell(k, 0).Text = "Title" Then
                    title = grdHold.Cell(k, 1).Text
                    cpd1.RenderBlockText(vbCr & title & vbCr, lDocstyleA14B)
                ElseIf grdHold.Cell(k, 0).Text = "Totals" Then
                    ' this is the class total and sub totals row
                    '==============================================================
                    ' 28.2.13  this would be a simpler way of doing the reports
                    '==============================================================
                    Dim rtData As New C1.C1PrintDocument.RenderTable(cpd1)
                    rtData.Columns.AddSome(24)
                    rtData.Body.Rows.AddSome(1)
                    rtData.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                    'size the columns to optimum
                    rtData.Columns(0).WidthStr = "4.4cm"
                    rtData.Columns(1).WidthStr = "1.2cm"
                    rtData.Columns(2).WidthStr = "1.4cm"
                    rtData.Columns(3).WidthStr = "1.2cm"
                    rtData.Columns(4).WidthStr = "0.1cm"
                    rtData.Columns(5).WidthStr = "1.2cm"
                    rtData.Columns(6).WidthStr = "1.4cm"
                    rtData.Columns(7).WidthStr = "1.2cm"
                    rtData.Columns(8).WidthStr = "0.1cm"
                    rtData.Columns(9).WidthStr = "1.2cm"
                    rtData.Columns(10).WidthStr = "1.4cm"
                    rtData.Columns(11).WidthStr = "1.2cm"
                    rtData.Columns(12).WidthStr = "0.1cm"
                    rtData.Columns(13).WidthStr = "1.2cm"
                    rtData.Columns(14).WidthStr = "1.4cm"
                    rtData.Columns(15).WidthStr = "1.2cm"
                    rtData.Columns(16).WidthStr = "0.1cm"
                    rtData.Columns(17).WidthStr = "1.2cm"
                    rtData.Columns(18).WidthStr = "1.4cm"
                    rtData.Columns(19).WidthStr = "1.2cm"
                    rtData.Columns(20).WidthStr = "0.1cm"
                    rtData.Columns(21).WidthStr = "1.2cm"
                    rtData.Columns(22).WidthStr = "1.4cm"
                    rtData.Columns(23).WidthStr = "1.2cm"

                    For i = 1 To 23
                        rtData.Body.Cell(0, i).StyleTableCell.TextAlignVert = AlignVertEnum.Center
                    Next
                    rtData.Body.Cell(0, 0).StyleTableCell.TextAlignHorz = AlignHorzEnum.Left
                    rtData.StyleTableCell.BackColor = Color.White ' don't paint the background, for anything it's inefficient
                    ' Same mapping as above: grid columns 1-24 fill table columns 0-23.
                    For i = 1 To 24
                        rtData.Body.Cell(0, i - 1).RenderText.Text = grdHold.Cell(k, i).Text
                    Next
                    cpd1.RenderBlock(rtData)
                    rtData.Dispose()
                End If
            End If
            bInlist = False
        Next
        ' EndDoc closes the document after the last row, then the form switches its tab control to
        ' the page at index 9.
        cpd1.EndDoc()
        TabControl1.SelectedIndex = 9
    End Sub

End Class
