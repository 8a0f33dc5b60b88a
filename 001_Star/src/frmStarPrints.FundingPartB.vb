' Builds part B of a funding return from certificate courses. It reads each course, that course's
' assessments, the students enrolled and their results through DORLERABase queries. It writes one
' ReturnsB row per assessment, a Totals row per course, and closing grand-total and net-student
' rows. Along the way it tallies gender and ethnicity counts into grdHold and grdHold2 and lists
' data faults in lstFaults. Form-level counters and pipe-delimited ID sets are shared with other
' processing. It reads sStudentsA and cTotalsB without writing them, so those must be filled
' before it runs.
#Region "Imports statements"

Imports Ionic.Zip
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security
Imports System.Security.Permissions

#End Region

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Process records"

#Region "Process certificate courses for school"

    ''' <summary>
    ''' Lays out ReturnsB one row per assessment, with iCountB always pointing at the last row
    ''' written. The first row of each course carries the course fields and demographic counts, and
    ''' later rows carry only provider fields. Each course ends with a Totals row, and the method
    ''' closes with a grand-totals row and a net-students row.
    ''' </summary>
    Private Sub process_B()
        Dim rCourses As DataTable
        Dim rAssessments As DataTable
        Dim rAssessmentresults As DataTable
        Dim sOldreference As String
        Dim i As Integer
        Dim j As Integer
        Dim r As Integer
        Dim t As Integer
        Dim irow As Integer
        Dim icol As Integer
        ' va holds per-course counts: index 0 male, 1 non-male, and 2 to 6 the five ethnicity
        ' groups. Indices 7 to 9 are only reset, never incremented or written out.
        Dim va(9) As Object
        Dim va1(9) As Object
        Dim u As Integer
        Dim v As Integer
        Dim w As Integer

        '_____________________________________________________________________
        ' Set all counters to zero
        iCountB = 0
        iTotStandards = 0
        iTotCredits = 0
        iHours = 0
        ' Seeding sStudents with part A's set means students already counted in part A are not
        ' added to grdHold a second time.
        sStudents = sStudentsA
        iStudentsB = 0
        iCerts = 0
        iTotStandards = 0
        iHours = 0
        iCertcourses = 0
        iProvidersB = 0
        ' Counters and sets not reset here, such as iStudents, iNetstudents, iAssessments,
        ' iFaults, sProviders, sNetstudents, sCoursesdone and sStudentswithcerts, keep
        ' accumulating across other processing, so part B adds to their running values.
        iNetstudentsB = 0
        '_____________________________________________________________________

        '_____________________________________________________________________
        ' Extract all of the target school's current certificate courses from the Courses database file

        Dim aOB As New DORLERABase
        aOB.OpenConnection()
        ' Type = 0 restricts the query to the certificate courses. Ordering by Title then Code
        ' fixes the order of course rows in ReturnsB.
        aOB.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        aOB.InitialiseCommand()
        ' Every query in this method follows the same order: open the connection, set SQL,
        ' initialise the command, initialise the adapter, then fill a DataTable. SQL must be set
        ' before InitialiseCommand.
        aOB.InitialiseDataAdapter()

        rCourses = New DataTable
        aOB.FillDataTable(rCourses)
        '_____________________________________________________________________

        '_____________________________________________________________________
        ' Now process each course in turn
        If rCourses.Rows.Count > 0 Then
            For i = 0 To rCourses.Rows.Count - 1 Step +1
                ' Per-course state. bFirst marks that the next assessment is the course's first
                ' and so fills the course row.
                bFirst = True
                iStandards = 0
                iCredits = 0
                bFound1 = False
                For v = 0 To 9 Step +1
                    va(v) = 0
                Next
                ' sTotal sums the eight course columns 9 to 16 with Val, so a blank cell adds 0.
                ' For example, "120", "" and "30.5" give 150.5.
                sTotal = 0.0
                For v = 9 To 16 Step +1
                    sTotal = sTotal + Val("" & rCourses.Rows(i).Item(v))
                Next
                '_____________________________________________________________
                ' Extract all of the assessments for the selected course
                Dim aO1 As New DORLERABase
                aO1.OpenConnection()
                ' Single quotes are doubled so that a course ID from column 1 containing an
                ' apostrophe stays inside the SQL literal.
                aO1.SQL = "Select * from [Course assessments] where [Course ID] = '" & Replace("" & rCourses.Rows(i).Item(1), "'", "''") & "'"
                aO1.InitialiseCommand()
                aO1.InitialiseDataAdapter()

                rAssessments = New DataTable
                aO1.FillDataTable(rAssessments)
                '_____________________________________________________________

                If rAssessments.Rows.Count > 0 Then

                    ' The count is stored as a string and is multiplied later through Visual
                    ' Basic's implicit conversion.
                    iunitspercourse = "" & rAssessments.Rows.Count
                    iCerts = iCerts + rAssessments.Rows.Count
                    sOldreference = "|"
                    bFound1 = True
                    iCertcourses = iCertcourses + 1

                    ' This opens the course's first row. irow remembers it so that columns 21 to
                    ' 27 land on this row even after later assessments add rows.
                    iCountB = iCountB + 1
                    If bFirst Then
                        irow = iCountB
                    End If

                    ' Course fields go into fixed ReturnsB columns: column 2 into 16 (and 0
                    ' below), column 1 into 18, column 6 into 5, and columns 8 to 15 into 7 to 14.
                    ReturnsB(16, iCountB) = "" & rCourses.Rows(i).Item(2)
                    ReturnsB(18, iCountB) = "" & rCourses.Rows(i).Item(1)

                    ReturnsB(5, iCountB) = "" & rCourses.Rows(i).Item(6)
                    ReturnsB(7, iCountB) = "" & rCourses.Rows(i).Item(8)
                    ReturnsB(8, iCountB) = "" & rCourses.Rows(i).Item(9)
                    ReturnsB(9, iCountB) = "" & rCourses.Rows(i).Item(10)
                    ReturnsB(10, iCountB) = "" & rCourses.Rows(i).Item(11)
                    ReturnsB(11, iCountB) = "" & rCourses.Rows(i).Item(12)
                    ReturnsB(12, iCountB) = "" & rCourses.Rows(i).Item(13)
                    ReturnsB(13, iCountB) = "" & rCourses.Rows(i).Item(14)
                    ReturnsB(14, iCountB) = "" & rCourses.Rows(i).Item(15)

                    For v = 0 To rAssessments.Rows.Count - 1 Step +1
                        ' Only the first assessment writes onto the course row. Each later one
                        ' gets a row of its own in the Else branch.
                        If bFirst Then
                            ReturnsB(0, iCountB) = "" & rCourses.Rows(i).Item(2)
                            ReturnsB(6, iCountB) = "" & rAssessments.Rows(v).Item(4)
                            ReturnsB(17, iCountB) = "" & rAssessments.Rows(v).Item(5)
                            ' The provider and provider-code checks run only for a course's first
                            ' assessment. bBegun ensures the fault header is added once, since
                            ' this method never resets it.
                            If "" & rAssessments.Rows(v).Item(4) = "" Then
                                If Not bBegun Then
                                    bBegun = True
                                    lstFaults.Items.Add("")
                                    lstFaults.Items.Add("The following constitute faults which must be repaired before submitting your returns." & vbCr)
                                End If
                                lstFaults.Items.Add("Course : " & rCourses.Rows(i).Item(1) & " " & rCourses.Rows(i).Item(2) & " has no provider for assessment : " & rAssessments.Rows(v).Item(3) & " " & rAssessments.Rows(v).Item(2))
                                iFaults = iFaults + 1
                            End If
                            If "" & rAssessments.Rows(v).Item(5) = "" Then
                                If Not bBegun Then
                                    bBegun = True
                                    lstFaults.Items.Add("")
                                    lstFaults.Items.Add("The following constitute faults which must be repaired before submitting your returns." & vbCr)
                                End If
                                lstFaults.Items.Add("Course : " & rCourses.Rows(i).Item(1) & " " & rCourses.Rows(i).Item(2) & " has no provider code for assessment : " & rAssessments.Rows(v).Item(3) & " " & rAssessments.Rows(v).Item(2))
                                iFaults = iFaults + 1
                            End If
                            ' The membership test looks for "|id|", so sCoursesdone must begin
                            ' with "|" or its first entry would never match. Each course ID's
                            ' sTotal is counted once in the expenditure figures. It is booked as
                            ' school-provided when the first assessment's provider code equals
                            ' sschoolnumber: for example, 150.5 is added to both
                            ' sSchoolexpenditure and sTotalexpenditure.
                            If InStr(sCoursesdone, "|" & rCourses.Rows(i).Item(1) & "|") = 0 Then
                                iAllcourses = iAllcourses + 1
                                sCoursesdone = sCoursesdone & rCourses.Rows(i).Item(1) & "|"
                                If rAssessments.Rows(v).Item(5) = sschoolnumber Then
                                    iSchoolprovided = iSchoolprovided + 1
                                    sSchoolexpenditure = sSchoolexpenditure + sTotal
                                Else
                                    iNonschoolprovided = iNonschoolprovided + 1
                                    sNonschoolexpenditure = sNonschoolexpenditure + sTotal
                                End If
                                sTotalexpenditure = sTotalexpenditure + sTotal
                            End If
                        Else
                            ' A further assessment gets a new row holding only its provider name
                            ' and code, leaving the course columns blank.
                            iCountB = iCountB + 1
                            ReturnsB(6, iCountB) = "" & rAssessments.Rows(v).Item(4)
                            ReturnsB(17, iCountB) = "" & rAssessments.Rows(v).Item(5)
                        End If

                        ' Provider codes go into two distinct sets: sProvidersB for part B alone
                        ' and sProviders for the whole run. Both rely on the same leading "|" as
                        ' the course set.
                        If InStr(sProvidersB, "|" & rAssessments.Rows(v).Item(5) & "|") = 0 Then
                            iProvidersB = iProvidersB + 1
                            sProvidersB = sProvidersB & rAssessments.Rows(v).Item(5) & "|"
                        End If
                        If InStr(sProviders, "|" & rAssessments.Rows(v).Item(5) & "|") = 0 Then
                            iNetProviders = iNetProviders + 1
                            sProviders = sProviders & rAssessments.Rows(v).Item(5) & "|"
                        End If

                        Dim aO3 As New DORLERABase
                        aO3.OpenConnection()
                        ' Enrolments are looked up by the assessment's column 1, with quotes
                        ' doubled as above.
                        aO3.SQL = "SELECT * FROM [Student courses] where [Course ID] = '" & Replace("" & rAssessments.Rows(v).Item(1), "'", "''") & "'"
                        aO3.InitialiseCommand()
                        aO3.InitialiseDataAdapter()
                        Dim rStudents As New DataTable
                        aO3.FillDataTable(rStudents)

                        If rStudents.Rows.Count > 0 Then
                            ' This is the row's student count. Each "X" result found below lowers
                            ' it by one.
                            ReturnsB(1, iCountB) = "" & rStudents.Rows.Count
                            ' Students are added to the totals only once per course, on the first
                            ' assessment. Taken counts are scaled by the number of assessments:
                            ' for example, 12 students and 3 assessments add 36 to iAssessments
                            ' and iNumcertstaken.
                            If bFirst Then
                                iStudentsB = iStudentsB + rStudents.Rows.Count
                                iAssessments = iAssessments + rStudents.Rows.Count * iunitspercourse
                                iNumcertstaken = iNumcertstaken + rStudents.Rows.Count * iunitspercourse
                            End If
                            For w = 0 To rStudents.Rows.Count - 1 Step +1
                                ' sNetstudents counts distinct student IDs (column 1) over the
                                ' whole run.
                                If InStr(sNetstudents, "|" & rStudents.Rows(w).Item(1) & "|") = 0 Then
                                    sNetstudents = sNetstudents & rStudents.Rows(w).Item(1) & "|"
                                    iNetstudents = iNetstudents + 1
                                End If

                                ' There are three cases. A student new to part B and to sStudents
                                ' goes into both grdHold and va. A student new to part B but
                                ' already seen in part A goes into va only on the first
                                ' assessment. A student already in part B also goes into va only
                                ' on the first assessment. So grdHold counts each student once,
                                ' while va counts per-course enrolment.
                                If InStr(sStudentsB, "|" & rStudents.Rows(w).Item(1) & "|") = 0 Then
                                    sStudentsB = sStudentsB & rStudents.Rows(w).Item(1) & "|"
                                    iNetstudentsB = iNetstudentsB + 1
                                    If InStr(sStudents, "|" & rStudents.Rows(w).Item(1) & "|") = 0 Then
                                        sStudents = sStudents & rStudents.Rows(w).Item(1) & "|"
                                        iStudents = iStudents + 1
                                        ' Only values 9 to 13 of column 5 are counted. u - 8 maps
                                        ' them to grdHold rows 1 to 5, so 11 goes to row 3.
                                        u = Val("" & rStudents.Rows(w).Item(5))
                                        If u > 8 And u < 14 Then
                                            ' The appended space guards an empty gender value, and
                                            ' anything other than "M" is counted as non-male.
                                            Dim h As String = sLeft("" & rStudents.Rows(w).Item(6) & " ", 1)
                                            If h = "M" Then
                                                r = 0
                                                va(0) += 1
                                            Else
                                                r = 1
                                                va(1) += 1
                                            End If


                                            ' The gender column is 2 + 2r, which is 2 for male and
                                            ' 4 otherwise, and column 6 is the row total. Cells
                                            ' are read back with Val, so a blank cell counts as 0.
                                            ' For example, a non-male student with u = 11
                                            ' increments row 3 columns 4 and 6.
                                            grdHold.Cell(u - 8, 2 + 2 * r).Text = "" & Val(grdHold.Cell(u - 8, 2 + 2 * r).Text) + 1 ' level - gender
                                            grdHold.Cell(u - 8, 6).Text = "" & Val(grdHold.Cell(u - 8, 6).Text) + 1 ' level - total

                                            ' The ethnicity from eth maps to rows 7 to 11,
                                            ' accepting several spellings for row 8, with anything
                                            ' unmatched going to row 11. Row 12 totals all groups.
                                            Dim e As String = eth("" & rStudents.Rows(w).Item(7))
                                            If e = "European" Then
                                                grdHold.Cell(7, 2 + 2 * r).Text = "" & Val(grdHold.Cell(7, 2 + 2 * r).Text) + 1
                                                grdHold.Cell(7, 6).Text = "" & Val(grdHold.Cell(7, 6).Text) + 1
                                                va(2) += 1
                                            ElseIf e = "Māori" Or e = "Maori" Or e = "MÄori" Or e = "MÄ" & ChrW(129) & "ori" Then
                                                grdHold.Cell(8, 2 + 2 * r).Text = "" & Val(grdHold.Cell(8, 2 + 2 * r).Text) + 1
                                                grdHold.Cell(8, 6).Text = "" & Val(grdHold.Cell(8, 6).Text) + 1
                                                va(3) += 1
                                            ElseIf e = "Pasifika" Or e = "Polynesian" Then
                                                grdHold.Cell(9, 2 + 2 * r).Text = "" & Val(grdHold.Cell(9, 2 + 2 * r).Text) + 1
                                                grdHold.Cell(9, 6).Text = "" & Val(grdHold.Cell(9, 6).Text) + 1
                                                va(4) += 1
                                            ElseIf e = "Asian" Then
                                                grdHold.Cell(10, 2 + 2 * r).Text = "" & Val(grdHold.Cell(10, 2 + 2 * r).Text) + 1
                                                grdHold.Cell(10, 6).Text = "" & Val(grdHold.Cell(10, 6).Text) + 1
                                                va(5) += 1
                                            Else
                                                grdHold.Cell(11, 2 + 2 * r).Text = "" & Val(grdHold.Cell(11, 2 + 2 * r).Text) + 1
                                                grdHold.Cell(11, 6).Text = "" & Val(grdHold.Cell(11, 6).Text) + 1
                                                va(6) += 1
                                            End If
                                            grdHold.Cell(12, 2 + 2 * r).Text = "" & Val(grdHold.Cell(12, 2 + 2 * r).Text) + 1
                                            grdHold.Cell(12, 6).Text = "" & Val(grdHold.Cell(12, 6).Text) + 1
                                        End If
                                    ElseIf bFirst Then
                                        ' The student is already in the grid from part A, so only
                                        ' the course's va counts change.
                                        u = Val("" & rStudents.Rows(w).Item(5))
                                        If u > 8 And u < 14 Then
                                            Dim h As String = sLeft("" & rStudents.Rows(w).Item(6) & " ", 1)
                                            If h = "M" Then
                                                r = 0
                                                va(0) += 1
                                            Else
                                                r = 1
                                                va(1) += 1
                                            End If

                                            Dim e As String = eth("" & rStudents.Rows(w).Item(7))
                                            If e = "European" Then
                                                va(2) += 1
                                            ElseIf e = "Māori" Or e = "Maori" Or e = "MÄori" Or e = "MÄ" & ChrW(129) & "ori" Then
                                                va(3) += 1
                                            ElseIf e = "Pasifika" Or e = "Polynesian" Then
                                                va(4) += 1
                                            ElseIf e = "Asian" Then
                                                va(5) += 1
                                            Else
                                                va(6) += 1
                                            End If

                                        End If
                                    End If
                                ElseIf bFirst Then
                                    ' The student is already counted in part B, so again only the
                                    ' course's va counts change, and only on the first assessment.
                                    u = Val("" & rStudents.Rows(w).Item(5))
                                    If u > 8 And u < 14 Then
                                        Dim h As String = sLeft("" & rStudents.Rows(w).Item(6) & " ", 1)
                                        If h = "M" Then
                                            r = 0
                                            va(0) += 1
                                        Else
                                            r = 1
                                            va(1) += 1
                                        End If

                                        Dim e As String = eth("" & rStudents.Rows(w).Item(7))
                                        If e = "European" Then
                                            va(2) += 1
                                        ElseIf e = "Māori" Or e = "Maori" Or e = "MÄori" Or e = "MÄ" & ChrW(129) & "ori" Then
                                            va(3) += 1
                                        ElseIf e = "Pasifika" Or e = "Polynesian" Then
                                            va(4) += 1
                                        ElseIf e = "Asian" Then
                                            va(5) += 1
                                        Else
                                            va(6) += 1
                                        End If

                                    End If
                                End If
                            Next
                        End If
                        rStudents.Dispose()
                        aO3.Dispose()

                        ' From here on, later assessments of this course take the extra-row path.
                        If bFirst Then
                            bFirst = False
                        End If

                        ' The assessment's column 2 is appended to whatever the cell already
                        ' holds.
                        ReturnsB(2, iCountB) = ReturnsB(2, iCountB) & rAssessments.Rows(v).Item(2)
                        ' va is rewritten onto the course's first row after every assessment, so
                        ' the row ends up with the totals as of the last assessment.
                        ReturnsB(21, irow) = "" & va(0)
                        ReturnsB(22, irow) = "" & va(1)
                        ReturnsB(23, irow) = "" & va(2)
                        ReturnsB(24, irow) = "" & va(3)
                        ReturnsB(25, irow) = "" & va(4)
                        ReturnsB(26, irow) = "" & va(5)
                        ReturnsB(27, irow) = "" & va(6)

                        iOneStandards = 0
                        iOneCredits = 0

                        '_____________________________________________________________
                        ' Extract all of the result records for the selected course code and standard
                        Dim aO2 As New DORLERABase
                        aO2.OpenConnection()
                        ' Joins Results to Student courses on student ID, filtered by the
                        ' assessment's code (column 3) and course ID (column 1). The result
                        ' columns are read by position below: 0 Result, 1 Student ID, 2 Gender, 3
                        ' Ethncity.
                        aO2.SQL = "SELECT Results.Result, Results.[Student ID], " & _
                                  "[Student courses].Gender, [Student courses].Ethncity FROM Results " & _
                                  "INNER JOIN [Student courses] ON Results.[Student ID] = [Student courses].[Student ID] Where " & _
                                  "(((Results.Code) = '" & Replace("" & rAssessments.Rows(v).Item(3), "'", "''") & "') And (([Student courses].[Course ID]) = '" & Replace("" & rAssessments.Rows(v).Item(1), "'", "''") & "'))"
                        aO2.InitialiseCommand()
                        aO2.InitialiseDataAdapter()

                        rAssessmentresults = New DataTable
                        aO2.FillDataTable(rAssessmentresults)
                        '_____________________________________________________________

                        If rAssessmentresults.Rows.Count > 0 Then
                            For w = 0 To rAssessmentresults.Rows.Count - 1 Step +1

                                Dim g As String = sLeft("" & rAssessmentresults.Rows(w).Item(2) & " ", 1)

                                ' Here r is 1 or 2, not 0 or 1, because grdHold2 groups columns in
                                ' threes per ethnicity: male, non-male, then total.
                                If g = "M" Then
                                    r = 1
                                Else
                                    r = 2
                                End If

                                Dim e As String = eth("" & rAssessmentresults.Rows(w).Item(3))

                                ' t selects the ethnicity group 0 to 4 in the same order as the
                                ' grdHold rows.
                                If e = "European" Then
                                    t = 0
                                ElseIf e = "Māori" Or e = "Maori" Or e = "MÄori" Or e = "MÄ" & ChrW(129) & "ori" Then
                                    t = 1
                                ElseIf e = "Pasifika" Or e = "Polynesian" Then
                                    t = 2
                                ElseIf e = "Asian" Then
                                    t = 3
                                Else
                                    t = 4
                                End If
                                ' ibresults counts every non-blank result except "X".
                                If Trim("" & rAssessmentresults.Rows(w).Item(0)) <> "" Then
                                    If "" & rAssessmentresults.Rows(w).Item(0) <> "X" Then
                                        ibresults = ibresults + 1
                                    End If
                                End If
                                ' A "Y" result counts as a pass. The student enters grdHold2 only
                                ' on their first pass in the whole run. For example, t = 3 and r =
                                ' 2 increment columns 11, 12, 17 and 18.
                                If "" & rAssessmentresults.Rows(w).Item(0) = "Y" Then
                                    iOneStandards = iOneStandards + 1
                                    iNumcertspassed = iNumcertspassed + 1
                                    iPasses = iPasses + 1
                                    If InStr(sStudentswithcerts, "|" & rAssessmentresults.Rows(w).Item(1) & "|") = 0 Then
                                        sStudentswithcerts = sStudentswithcerts & rAssessmentresults.Rows(w).Item(1) & "|"

                                        ' Passed students total
                                        grdHold2.Cell(2, 3 * t + r).Text = "" & Val(grdHold2.Cell(2, 3 * t + r).Text) + 1
                                        grdHold2.Cell(2, 3 * t + 3).Text = "" & Val(grdHold2.Cell(2, 3 * t + 3).Text) + 1
                                        grdHold2.Cell(2, 15 + r).Text = "" & Val(grdHold2.Cell(2, 15 + r).Text) + 1
                                        grdHold2.Cell(2, 18).Text = "" & Val(grdHold2.Cell(2, 18).Text) + 1

                                        iNumwithcerts = iNumwithcerts + 1
                                    End If

                                ElseIf "" & rAssessmentresults.Rows(w).Item(0) = "X" Then
                                    ' An "X" result removes one assessment from the taken counts
                                    ' and from this row's student count, which is stored back
                                    ' through implicit string conversion.
                                    iAssessments = iAssessments - 1
                                    iNumcertstaken = iNumcertstaken - 1
                                    ReturnsB(1, iCountB) = ReturnsB(1, iCountB) - 1
                                End If
                            Next
                        End If
                        rAssessmentresults.Dispose()
                        aO2.Dispose()
                        ' The pass count is appended to the existing cell text, and it is also
                        ' added to the course and overall standard totals.
                        ReturnsB(3, iCountB) = ReturnsB(3, iCountB) & iOneStandards
                        iStandards = iStandards + iOneStandards
                        iTotStandards = iTotStandards + iOneStandards
                    Next
                End If
                rAssessments.Dispose()
                aO1.Dispose()
                ' Only courses with at least one assessment get a Totals row; a course with none
                ' produces no rows at all.
                If bFound1 Then
                    iCountB = iCountB + 1
                    ReturnsB(2, iCountB) = "    Totals"
                    ReturnsB(3, iCountB) = "" & iStandards
                End If
            Next
        End If
        rCourses.Dispose()
        aOB.Dispose()
        '_____________________________________________________________________

        '_____________________________________________________________________
        ' Grand totals
        iCountB = iCountB + 1
        ' The grand-totals row: iCerts is the number of assessments across all courses, and
        ' columns 7 to 15 come from cTotalsB, which this method does not compute.
        ReturnsB(0, iCountB) = "Grand totals"
        ReturnsB(1, iCountB) = "" & iStudentsB
        ReturnsB(2, iCountB) = "" & iCerts
        ReturnsB(3, iCountB) = "" & iTotStandards
        ReturnsB(5, iCountB) = ""
        ReturnsB(6, iCountB) = "Net number of providers"
        ReturnsB(7, iCountB) = "" & cTotalsB(7)
        ReturnsB(8, iCountB) = "" & cTotalsB(8)
        ReturnsB(9, iCountB) = "" & cTotalsB(9)
        ReturnsB(10, iCountB) = "" & cTotalsB(10)
        ReturnsB(11, iCountB) = "" & cTotalsB(11)
        ReturnsB(12, iCountB) = "" & cTotalsB(12)
        ReturnsB(13, iCountB) = "" & cTotalsB(13)
        ReturnsB(14, iCountB) = "" & cTotalsB(14)
        ReturnsB(15, iCountB) = "" & cTotalsB(15)
        ReturnsB(16, iCountB) = "" & iCertcourses
        ReturnsB(17, iCountB) = "" & iProvidersB

        ' The final row carries the count of distinct part-B students and blanks the remaining
        ' columns.
        iCountB = iCountB + 1
        ReturnsB(16, iCountB) = "Net students"
        ReturnsB(1, iCountB) = "" & iNetstudentsB
        ReturnsB(3, iCountB) = ""
        ReturnsB(4, iCountB) = ""
        ReturnsB(5, iCountB) = ""
        ReturnsB(7, iCountB) = ""
        ReturnsB(8, iCountB) = ""
        ReturnsB(9, iCountB) = ""
        ReturnsB(10, iCountB) = ""
        ReturnsB(11, iCountB) = ""
        ReturnsB(12, iCountB) = ""
        ReturnsB(13, iCountB) = ""
        ReturnsB(14, iCountB) = ""
        ReturnsB(15, iCountB) = ""

    End Sub

#End Region

#End Region

End Class
