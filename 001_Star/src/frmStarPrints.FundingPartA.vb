' Builds the rows of the ReturnsA table from the database for every course whose Type is 0,
' walking three levels: courses, then each course's units, then each unit's enrolments and
' results. The first unit of a course shares the course's row, each later unit gets a row of its
' own, and a Totals row follows each course. Two closing rows hold grand totals and the net
' student count. Along the way it checks provider data into lstFaults, tallies students by group,
' gender and ethnicity in grdHold and grdHold2, and updates form-level counters that other code
' can read afterwards.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    Private Sub process_A()
        Dim iDomain As Integer
        Dim iCode As Integer
        Dim iLevel As Integer
        Dim iVersion As Integer
        Dim DORLERA1, DORLERA2, DORLERA3 As DORLERABase
        Dim oTable, oTable1, oTable2 As DataTable
        Dim i1, i2, i3 As Integer
        Dim iMaori, iMale As Integer
        Dim iFirstRow As Integer
        Dim sDomcode As String
        Dim iValues(9) As Object
        Dim iDomVals(9) As Object
        Dim iProviders As Integer

        ' Resets the form-level counters and the pipe-delimited membership strings this pass
        ' fills. Each string starts as "|" so every entry sits between two pipes, and an InStr
        ' search for "|id|" can then only match a whole id.
        iCountA = 0
        iTotStandards = 0
        iTotCredits = 0
        iStudents = 0
        iProvidersB = 0
        sProviders = "|"
        sProvidersA = "|"
        sProvidersB = "|"
        sStudents = "|"
        sStudentsA = "|"
        sStudentsB = "|"
        iStudentswithunits = 0
        iStudentswithcreds = 0
        sStudentswithunits = "|"
        sStudentswithcerts = "|"
        sTotalexpenditure = 0
        sSchoolexpenditure = 0
        sNonschoolexpenditure = 0
        sCoursesdone = "|"

        iStudentsA = 0
        iTotStandards = 0
        iTotCredits = 0
        iHours = 0
        iUnitcourses = 0
        iProvidersA = 0
        iNetstudentsA = 0

        ' bBegun controls whether the fault header has been written yet, so clearing it here lets
        ' the header appear once on each run.
        iaResults = 0
        ibresults = 0
        bBegun = False

        ' Each query follows the same steps on its own DORLERABase object: open the connection,
        ' set SQL, build the command and the adapter, then fill a new DataTable. The object and
        ' the table are disposed once their rows have been read.
        DORLERA1 = New DORLERABase
        DORLERA1.OpenConnection()
        DORLERA1.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        DORLERA1.InitialiseCommand()
        DORLERA1.InitialiseDataAdapter()
        oTable = New DataTable
        DORLERA1.FillDataTable(oTable)
        If oTable.Rows.Count > 0 Then
            ' Each course row resets the per-course state. bFirst marks that the next unit is the
            ' course's first, and iStandards and iCredits hold this course's totals for its Totals
            ' row.
            For i1 = 0 To oTable.Rows.Count - 1
                bFirst = True
                iStandards = 0
                iCredits = 0
                bFound1 = False
                For i3 = 0 To 9
                    iValues(i3) = 0
                Next i3
                ' Items 8 to 16 of every course are added to cTotalsA(7..15) before any check that
                ' the course has units, so a course with no units still counts in the grand-total
                ' money columns.
                cTotalsA(7) = cTotalsA(7) + Val("" & oTable.Rows(i1).Item(8))
                cTotalsA(8) = cTotalsA(8) + Val("" & oTable.Rows(i1).Item(9))
                cTotalsA(9) = cTotalsA(9) + Val("" & oTable.Rows(i1).Item(10))
                cTotalsA(10) = cTotalsA(10) + Val("" & oTable.Rows(i1).Item(11))
                cTotalsA(11) = cTotalsA(11) + Val("" & oTable.Rows(i1).Item(12))
                cTotalsA(12) = cTotalsA(12) + Val("" & oTable.Rows(i1).Item(13))
                cTotalsA(13) = cTotalsA(13) + Val("" & oTable.Rows(i1).Item(14))
                cTotalsA(14) = cTotalsA(14) + Val("" & oTable.Rows(i1).Item(15))
                cTotalsA(15) = cTotalsA(15) + Val("" & oTable.Rows(i1).Item(16))
                ' sTotal is the sum of items 9 to 16 of this course. It is added to the school or
                ' non-school expenditure once per course, when the course's first unit is handled.
                sTotal = 0
                For i3 = 9 To 16
                    sTotal = sTotal + Val("" & oTable.Rows(i1).Item(i3))
                Next i3
                DORLERA2 = New DORLERABase
                DORLERA2.OpenConnection()
                ' Single quotes in the course id are doubled so the id stays inside the SQL string
                ' literal. Units are ordered by domain and then code, so units in the same domain
                ' appear next to each other.
                DORLERA2.SQL = "Select * from [Course units] where [Course ID] = '" & Replace("" & oTable.Rows(i1).Item(1), "'", "''") & "' order by [Domain], [Code]"
                DORLERA2.InitialiseCommand()
                DORLERA2.InitialiseDataAdapter()
                oTable1 = New DataTable
                DORLERA2.FillDataTable(oTable1)
                ' iunitspercourse holds the unit count as text. It later multiplies the enrolment
                ' count by implicit conversion, for example 12 students × "4" gives 48
                ' assessments.
                iunitspercourse = "" & oTable1.Rows.Count
                ' Only courses that have at least one unit get rows in ReturnsA. iDomVals and
                ' sDomcode are cleared here, so both count each student once per course.
                If oTable1.Rows.Count > 0 Then
                    For i3 = 0 To 9
                        iDomVals(i3) = 0
                    Next i3
                    sDomcode = "|"
                    bFound1 = True
                    iCountA = iCountA + 1
                    ' iFirstRow records the row of the course's first unit. Columns 21 to 27 of
                    ' that row receive the course's distinct-student tallies.
                    If bFirst Then
                        iFirstRow = iCountA
                    End If
                    iUnitcourses = iUnitcourses + 1
                    iAllcourses = iAllcourses + 1
                    ' Copies the course's own fields into its first row. Column 5 is item 6, which
                    ' is also summed into iHours; column 16 is item 2, column 18 is item 1, and
                    ' columns 7 to 15 are items 8 to 16.
                    ReturnsA(5, iCountA) = "" & oTable.Rows(i1).Item(6)
                    ReturnsA(16, iCountA) = "" & oTable.Rows(i1).Item(2)
                    ReturnsA(18, iCountA) = "" & oTable.Rows(i1).Item(1)
                    iHours = iHours + Val("" & oTable.Rows(i1).Item(6))
                    ReturnsA(7, iCountA) = "" & oTable.Rows(i1).Item(8)
                    ReturnsA(8, iCountA) = "" & oTable.Rows(i1).Item(9)
                    ReturnsA(9, iCountA) = "" & oTable.Rows(i1).Item(10)
                    ReturnsA(10, iCountA) = "" & oTable.Rows(i1).Item(11)
                    ReturnsA(11, iCountA) = "" & oTable.Rows(i1).Item(12)
                    ReturnsA(12, iCountA) = "" & oTable.Rows(i1).Item(13)
                    ReturnsA(13, iCountA) = "" & oTable.Rows(i1).Item(14)
                    ReturnsA(14, iCountA) = "" & oTable.Rows(i1).Item(15)
                    ReturnsA(15, iCountA) = "" & oTable.Rows(i1).Item(16)
                    ' sCoursesdone collects the ids of courses that produced rows, in the same
                    ' pipe-delimited form as the other membership strings.
                    sCoursesdone = sCoursesdone & oTable.Rows(i1).Item(1) & "|"
                    For i3 = 0 To oTable1.Rows.Count - 1
                        ' The first unit writes its domain, provider name and provider code onto
                        ' the course's row. Only this unit's provider fields are checked for
                        ' faults and counted toward school and non-school expenditure.
                        If bFirst Then
                            ReturnsA(0, iCountA) = "" & oTable1.Rows(i3).Item(9)
                            sDomain = "" & oTable1.Rows(i3).Item(9)
                            ReturnsA(6, iCountA) = "" & oTable1.Rows(i3).Item(10)
                            ReturnsA(17, iCountA) = "" & oTable1.Rows(i3).Item(7)
                            ' An empty provider name is a fault. The header lines are added only
                            ' before the first fault of the run, with Chr(13) adding a carriage
                            ' return at the end of the header.
                            If ("" & oTable1.Rows(i3).Item(10)) = "" Then
                                If Not bBegun Then
                                    bBegun = True
                                    lstFaults.Items.Add("")
                                    lstFaults.Items.Add("The following constitute faults which must be repaired before submitting your returns." & Chr(13))
                                End If
                                lstFaults.Items.Add("Course : " & oTable.Rows(i1).Item(1) & " " & oTable.Rows(i1).Item(2) & " has no provider for unit : " & oTable1.Rows(i3).Item(2) & " version " & oTable1.Rows(i3).Item(3))
                                iFaults = iFaults + 1
                            End If
                            If ("" & oTable1.Rows(i3).Item(7)) = "" Then
                                If Not bBegun Then
                                    bBegun = True
                                    lstFaults.Items.Add("")
                                    lstFaults.Items.Add("The following constitute faults which must be repaired before submitting your returns." & Chr(13))
                                End If
                                lstFaults.Items.Add("Course : " & oTable.Rows(i1).Item(1) & " " & oTable.Rows(i1).Item(2) & " has no provider code for unit : " & oTable1.Rows(i3).Item(2) & " version " & oTable1.Rows(i3).Item(3))
                                iFaults = iFaults + 1
                            ElseIf Val("" & oTable1.Rows(i3).Item(7)) = 0 Then
                                If Not bBegun Then
                                    bBegun = True
                                    lstFaults.Items.Add("")
                                    lstFaults.Items.Add("The following constitute faults which must be repaired before submitting your returns." & Chr(13))
                                End If
                                lstFaults.Items.Add("Course : " & oTable.Rows(i1).Item(1) & " " & oTable.Rows(i1).Item(2) & " has a faulty provider code (" & oTable1.Rows(i3).Item(7) & ") for unit : " & oTable1.Rows(i3).Item(2) & " version " & oTable1.Rows(i3).Item(3))
                                iFaults = iFaults + 1
                            End If
                            ' The provider code is compared as text with sschoolnumber. When they
                            ' match, the course's sTotal counts as school expenditure; otherwise
                            ' it counts as non-school. Both cases add it to the overall total.
                            If ("" & oTable1.Rows(i3).Item(7)) = sschoolnumber Then
                                iSchoolprovided = iSchoolprovided + 1
                                sSchoolexpenditure = sSchoolexpenditure + sTotal
                            Else
                                iNonschoolprovided = iNonschoolprovided + 1
                                sNonschoolexpenditure = sNonschoolexpenditure + sTotal
                            End If
                            sTotalexpenditure = sTotalexpenditure + sTotal
                        Else
                            ' Every later unit gets its own row holding its domain, provider name
                            ' and provider code, and sDomain follows the domain of the latest
                            ' unit.
                            iCountA = iCountA + 1
                            If ("" & oTable1.Rows(i3).Item(9)) <> sDomain Then
                                ReturnsA(0, iCountA) = "" & oTable1.Rows(i3).Item(9)
                                sDomain = "" & oTable1.Rows(i3).Item(9)
                            Else
                                ReturnsA(0, iCountA) = "" & oTable1.Rows(i3).Item(9)
                            End If
                            ReturnsA(6, iCountA) = "" & oTable1.Rows(i3).Item(10)
                            ReturnsA(17, iCountA) = "" & oTable1.Rows(i3).Item(7)
                        End If
                        ' A provider code is counted only the first time it appears in
                        ' sProvidersA. For example, with "|12|34|" the search for "|34|" finds a
                        ' match, so 34 is not counted again. The same new code is also added to
                        ' sProviders and iNetProviders.
                        If InStr(sProvidersA, "|" & oTable1.Rows(i3).Item(7) & "|") = 0 Then
                            iProvidersA = iProvidersA + 1
                            sProvidersA = sProvidersA & oTable1.Rows(i3).Item(7) & "|"
                            iNetProviders = iNetProviders + 1
                            sProviders = sProviders & oTable1.Rows(i3).Item(7) & "|"
                        End If
                        DORLERA3 = New DORLERABase
                        DORLERA3.OpenConnection()
                        ' Fetches the enrolments whose Course ID equals item 1 of the unit row.
                        ' Their count becomes column 1 of the unit's row.
                        DORLERA3.SQL = "SELECT * FROM [Student courses] where [Course ID] = '" & Replace("" & oTable1.Rows(i3).Item(1), "'", "''") & "'"
                        DORLERA3.InitialiseCommand()
                        DORLERA3.InitialiseDataAdapter()
                        oTable2 = New DataTable
                        DORLERA3.FillDataTable(oTable2)
                        If oTable2.Rows.Count > 0 Then
                            ReturnsA(1, iCountA) = "" & oTable2.Rows.Count.ToString
                            ' Only the first unit adds the course's enrolments to iStudentsA and
                            ' iAssessments. Without this check, a course with several units would
                            ' count its students once for each unit.
                            If bFirst Then
                                iStudentsA = iStudentsA + oTable2.Rows.Count
                                iAssessments = iAssessments + (oTable2.Rows.Count * iunitspercourse)
                            End If
                            For i2 = 0 To oTable2.Rows.Count - 1
                                ' sNetstudents is not reset in this method, so a student id
                                ' already in it before the call is not counted again.
                                If InStr(sNetstudents, "|" & oTable2.Rows(i2).Item(1) & "|") = 0 Then
                                    sNetstudents = sNetstudents & oTable2.Rows(i2).Item(1) & "|"
                                    iNetstudents = iNetstudents + 1
                                End If
                                ' The first time a student appears in this run, the student is
                                ' counted in the net totals and, if item 5 is between 9 and 13, in
                                ' grdHold. Item 5 minus 8 picks grid rows 1 to 5, so item 5 = 11
                                ' goes to row 3.
                                If InStr(sStudentsA, "|" & oTable2.Rows(i2).Item(1) & "|") = 0 Then
                                    sStudentsA = sStudentsA & oTable2.Rows(i2).Item(1) & "|"
                                    sStudents = sStudents & oTable2.Rows(i2).Item(1) & "|"
                                    iNetstudentsA = iNetstudentsA + 1
                                    iStudents = iStudents + 1
                                    iMaori = Val("" & oTable2.Rows(i2).Item(5))
                                    If iMaori > 8 And iMaori < 14 Then
                                        ' A trailing space keeps the string non-empty, so a blank
                                        ' gender falls to the non-"M" branch. The column is 2 + 2
                                        ' × iMale, which gives 2 for "M" and 4 otherwise, and
                                        ' column 6 is the total for both.
                                        If sLeft("" & oTable2.Rows(i2).Item(6) & " ", 1) = "M" Then
                                            iMale = 0
                                        Else
                                            iMale = 1
                                        End If
                                        grdHold.Cell(iMaori - 8, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(iMaori - 8, 2 + (2 * iMale)).Text) + 1)
                                        grdHold.Cell(iMaori - 8, 6).Text = "" & (Val(grdHold.Cell(iMaori - 8, 6).Text) + 1)
                                        ' Grid rows 7 to 11 hold the ethnicity groups, with any
                                        ' unmatched value going to row 11. Row 12 is the total
                                        ' across all groups.
                                        Select Case eth("" & oTable2.Rows(i2).Item(7))
                                            Case "European"
                                                grdHold.Cell(7, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(7, 2 + (2 * iMale)).Text) + 1)
                                                grdHold.Cell(7, 6).Text = "" & (Val(grdHold.Cell(7, 6).Text) + 1)
                                            Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                                grdHold.Cell(8, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(8, 2 + (2 * iMale)).Text) + 1)
                                                grdHold.Cell(8, 6).Text = "" & (Val(grdHold.Cell(8, 6).Text) + 1)
                                            Case "Pasifika", "Polynesian"
                                                grdHold.Cell(9, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(9, 2 + (2 * iMale)).Text) + 1)
                                                grdHold.Cell(9, 6).Text = "" & (Val(grdHold.Cell(9, 6).Text) + 1)
                                            Case "Asian"
                                                grdHold.Cell(10, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(10, 2 + (2 * iMale)).Text) + 1)
                                                grdHold.Cell(10, 6).Text = "" & (Val(grdHold.Cell(10, 6).Text) + 1)
                                            Case Else
                                                grdHold.Cell(11, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(11, 2 + (2 * iMale)).Text) + 1)
                                                grdHold.Cell(11, 6).Text = "" & (Val(grdHold.Cell(11, 6).Text) + 1)
                                        End Select
                                        grdHold.Cell(12, 2 + (2 * iMale)).Text = "" & (Val(grdHold.Cell(12, 2 + (2 * iMale)).Text) + 1)
                                        grdHold.Cell(12, 6).Text = "" & (Val(grdHold.Cell(12, 6).Text) + 1)
                                    End If
                                End If
                                ' sDomcode is cleared for each course, so these tallies count each
                                ' student once per course and not once per run. Index 0 counts
                                ' "M", 1 counts every other gender, and 2 to 6 count the same
                                ' ethnicity groups as the grid.
                                If InStr(sDomcode, "|" & oTable2.Rows(i2).Item(1) & "|") = 0 Then
                                    sDomcode = sDomcode & oTable2.Rows(i2).Item(1) & "|"
                                    iMaori = Val("" & oTable2.Rows(i2).Item(5))
                                    If iMaori > 8 And iMaori < 14 Then
                                        If sLeft("" & oTable2.Rows(i2).Item(6) & " ", 1) = "M" Then
                                            iMale = 0
                                            iValues(0) = iValues(0) + 1
                                            iDomVals(0) = iDomVals(0) + 1
                                        Else
                                            iMale = 1
                                            iValues(1) = iValues(1) + 1
                                            iDomVals(1) = iDomVals(1) + 1
                                        End If
                                        Select Case eth("" & oTable2.Rows(i2).Item(7))
                                            Case "European"
                                                iValues(2) = iValues(2) + 1
                                                iDomVals(2) = iDomVals(2) + 1
                                            Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                                iValues(3) = iValues(3) + 1
                                                iDomVals(3) = iDomVals(3) + 1
                                            Case "Pasifika", "Polynesian"
                                                iValues(4) = iValues(4) + 1
                                                iDomVals(4) = iDomVals(4) + 1
                                            Case "Asian"
                                                iValues(5) = iValues(5) + 1
                                                iDomVals(5) = iDomVals(5) + 1
                                            Case Else
                                                iValues(6) = iValues(6) + 1
                                                iDomVals(6) = iDomVals(6) + 1
                                        End Select
                                    End If
                                End If
                            Next i2
                        End If
                        oTable2.Dispose()
                        DORLERA3.Dispose()
                        ' Column 2 describes the unit, for example "12345  Ver 2  Lev 3", built
                        ' from items 2, 3 and 4 of the unit row.
                        ReturnsA(2, iCountA) = "" & oTable1.Rows(i3).Item(2) & "  Ver " & oTable1.Rows(i3).Item(3) & "  Lev " & oTable1.Rows(i3).Item(4)
                        ' Rewritten after every unit, so the course's first row ends up holding
                        ' the tallies as they stand after the course's last unit.
                        ReturnsA(21, iFirstRow) = "" & iDomVals(0)
                        ReturnsA(22, iFirstRow) = "" & iDomVals(1)
                        ReturnsA(23, iFirstRow) = "" & iDomVals(2)
                        ReturnsA(24, iFirstRow) = "" & iDomVals(3)
                        ReturnsA(25, iFirstRow) = "" & iDomVals(4)
                        ReturnsA(26, iFirstRow) = "" & iDomVals(5)
                        ReturnsA(27, iFirstRow) = "" & iDomVals(6)
                        iOneStandards = 0
                        iOneCredits = 0
                        DORLERA3 = New DORLERABase
                        DORLERA3.OpenConnection()
                        ' Returns distinct result, student, gender and ethnicity rows where the
                        ' result code equals this unit's item 2 and the student is enrolled in the
                        ' course id in item 1.
                        DORLERA3.SQL = "SELECT Distinct Results.Result, Results.[Student ID], [Student courses].Gender, [Student courses].Ethncity FROM Results INNER JOIN [Student courses] ON Results.[Student ID] = [Student courses].[Student ID] Where (((Results.Code) = '" & Replace("" & oTable1.Rows(i3).Item(2), "'", "''") & "') And (([Student courses].[Course ID]) = '" & Replace("" & oTable1.Rows(i3).Item(1), "'", "''") & "'))"
                        DORLERA3.InitialiseCommand()
                        DORLERA3.InitialiseDataAdapter()
                        oTable2 = New DataTable
                        DORLERA3.FillDataTable(oTable2)
                        If oTable2.Rows.Count > 0 Then
                            For i2 = 0 To oTable2.Rows.Count - 1
                                ' Here gender maps to 1 for "M" and 2 otherwise, and iProviders is
                                ' reused to hold the ethnicity group from 0 to 4. In grdHold2,
                                ' column 3 × group + gender is a gender cell and 3 × group + 3 is
                                ' that group's total. For example, Asian (3) with a non-"M" gender
                                ' gives column 11, and the group total is column 12.
                                If sLeft("" & oTable2.Rows(i2).Item(2) & " ", 1) = "M" Then
                                    iMale = 1
                                Else
                                    iMale = 2
                                End If
                                Select Case eth("" & oTable2.Rows(i2).Item(3))
                                    Case "European"
                                        iProviders = 0
                                    Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(129) & "ori"
                                        iProviders = 1
                                    Case "Pasifika", "Polynesian"
                                        iProviders = 2
                                    Case "Asian"
                                        iProviders = 3
                                    Case Else
                                        iProviders = 4
                                End Select
                                ' iaResults counts every non-blank result other than "X".
                                If Trim("" & oTable2.Rows(i2).Item(0)) <> "" Then
                                    If ("" & oTable2.Rows(i2).Item(0)) <> "X" Then
                                        iaResults = iaResults + 1
                                    End If
                                End If
                                ' An "A" or "M" result is a pass. A student's first pass in this
                                ' run is recorded in grdHold2 row 1, where columns 16 and 17 hold
                                ' the gender totals and column 18 the overall total. Every pass
                                ' adds one standard and the unit's item 5 credits.
                                If ("" & oTable2.Rows(i2).Item(0)) = "A" Or ("" & oTable2.Rows(i2).Item(0)) = "M" Then
                                    If InStr(sStudentswithunits, "|" & oTable2.Rows(i2).Item(1) & "|") = 0 Then
                                        sStudentswithunits = sStudentswithunits & oTable2.Rows(i2).Item(1) & "|"
                                        grdHold2.Cell(1, 3 * (iProviders) + iMale).Text = "" & (Val(grdHold2.Cell(1, 3 * (iProviders) + iMale).Text) + 1)
                                        grdHold2.Cell(1, (3 * (iProviders)) + 3).Text = "" & (Val(grdHold2.Cell(1, 3 * (iProviders) + 3).Text) + 1)
                                        grdHold2.Cell(1, 15 + iMale).Text = "" & (Val(grdHold2.Cell(1, 15 + iMale).Text) + 1)
                                        grdHold2.Cell(1, 18).Text = "" & (Val(grdHold2.Cell(1, 18).Text) + 1)
                                        iNumwithcredits = iNumwithcredits + 1
                                    End If
                                    iOneStandards = iOneStandards + 1
                                    iNumunitspassed = iNumunitspassed + 1
                                    iPasses = iPasses + 1
                                    iOneCredits = iOneCredits + Val("" & oTable1.Rows(i3).Item(5))
                                Else
                                    ' An "X" result reduces the assessment and unit-taken counts
                                    ' and this unit's enrolment column. That column is text and is
                                    ' reduced by implicit conversion, for example "12" becomes 11.
                                    If ("" & oTable2.Rows(i2).Item(0)) = "X" Then
                                        iAssessments = iAssessments - 1
                                        iNumunitstaken = iNumunitstaken - 1
                                        ReturnsA(1, iCountA) = ReturnsA(1, iCountA) - 1
                                    End If
                                End If
                            Next i2
                        End If
                        oTable2.Dispose()
                        DORLERA3.Dispose()
                        ' The unit's passes and credits go onto its row, then into the course
                        ' totals and the overall totals.
                        ReturnsA(3, iCountA) = "" & iOneStandards
                        ReturnsA(4, iCountA) = "" & iOneCredits
                        iStandards = iStandards + iOneStandards
                        iCredits = iCredits + iOneCredits
                        iTotStandards = iTotStandards + iOneStandards
                        iTotCredits = iTotCredits + iOneCredits
                        ' After the first unit is handled, each later unit of this course starts a
                        ' new row.
                        If bFirst Then
                            bFirst = False
                        End If
                    Next i3
                End If
                oTable1.Dispose()
                DORLERA2.Dispose()
                ' A Totals row with the course's standards and credits follows only those courses
                ' that had units.
                If bFound1 Then
                    iCountA = iCountA + 1
                    ReturnsA(2, iCountA) = "   Totals"
                    ReturnsA(3, iCountA) = "" & iStandards
                    ReturnsA(4, iCountA) = "" & iCredits
                End If
            Next i1
        End If
        oTable.Dispose()
        DORLERA1.Dispose()

        ' The grand-totals row holds the student count counted once per course, the overall
        ' standards and credits, the summed money columns, the number of courses with units, and
        ' the number of distinct providers.
        iCountA = iCountA + 1
        ReturnsA(0, iCountA) = "Grand totals"
        ReturnsA(1, iCountA) = "" & iStudentsA
        ReturnsA(3, iCountA) = "" & iTotStandards
        ReturnsA(4, iCountA) = "" & iTotCredits
        ReturnsA(6, iCountA) = "Net number of providers"
        ReturnsA(7, iCountA) = cTotalsA(7)
        ReturnsA(8, iCountA) = cTotalsA(8)
        ReturnsA(9, iCountA) = cTotalsA(9)
        ReturnsA(10, iCountA) = cTotalsA(10)
        ReturnsA(11, iCountA) = cTotalsA(11)
        ReturnsA(12, iCountA) = cTotalsA(12)
        ReturnsA(13, iCountA) = cTotalsA(13)
        ReturnsA(14, iCountA) = cTotalsA(14)
        ReturnsA(15, iCountA) = cTotalsA(15)
        ReturnsA(16, iCountA) = "" & iUnitcourses
        ReturnsA(17, iCountA) = "" & iProvidersA
        ' The last row reports the number of distinct students across the run, with its other
        ' columns set to empty text.
        iCountA = iCountA + 1
        ReturnsA(0, iCountA) = "Net students"
        ReturnsA(1, iCountA) = "" & iNetstudentsA
        ReturnsA(3, iCountA) = ""
        ReturnsA(4, iCountA) = ""
        ReturnsA(5, iCountA) = ""
        ReturnsA(7, iCountA) = ""
        ReturnsA(8, iCountA) = ""
        ReturnsA(9, iCountA) = ""
        ReturnsA(10, iCountA) = ""
        ReturnsA(11, iCountA) = ""
        ReturnsA(12, iCountA) = ""
        ReturnsA(13, iCountA) = ""
        ReturnsA(14, iCountA) = ""
        ReturnsA(15, iCountA) = ""
        ReturnsA(16, iCountA) = ""
    End Sub

End Class
