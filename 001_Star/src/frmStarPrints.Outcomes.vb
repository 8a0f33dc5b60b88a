' Builds the Student Outcomes and Average Performances tables into the form's C1 print document,
' checks the database for missing unit and outcome results, prints those lists, switches which
' list is visible, and exports the document to PDF. Every query follows the same DORLERABase
' sequence: OpenConnection, set SQL, InitialiseCommand, InitialiseDataAdapter, FillDataTable into
' a new DataTable, then Dispose both objects. Table output goes through rendertable, which takes a
' pipe-delimited string of column codes and a matching pipe-delimited row of cell text. The
' missing-result checks write their lines and totals into form-level list boxes and counters,
' which print_error_file later prints and the Button6 to Button8 handlers show or hide.
Imports C1.C1PrintDocument
Imports System.Data.OleDb
Imports C1.Win.C1PrintPreview
Imports System.Drawing.Printing
Imports Ionic.Zip

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes Table 4, with one row per assessed course that exists in Courses, followed by a
    ''' totals row. Each row shows enrolled students less those with an "X" result, how many of them
    ''' have a "Y" result, and the pass percentage. It then writes Table 5 from the form-level
    ''' totals iTotalStudents, iTotalStandards and iTotalCredits, which this method reads but does
    ''' not compute.
    ''' </summary>
    Private Sub print_student_outcomes(ByRef cpd As C1PrintDocument)
        Dim bgotstuff As Boolean
        Dim iWSASNotAchievedCount As Long
        Dim iAchievedCount As Long
        Dim iAchieved As Integer
        Dim iNotAchieved As Integer
        Dim dwData As System.Data.DataTable
        Dim i As Integer
        Dim iCourseCount As Integer
        Dim y As DORLERABase
        Dim sCodeValues As String, sRowVal As String, sCourseline As String
        Dim sSearchString As String, sSearchResults As String
        Dim sPercentage As String

        ' Each pipe-delimited entry is the code for one column and lines up with the cell at the
        ' same position in sRowVal, so both strings must have five entries, each ending in a pipe.
        sCodeValues = "<3.0|^3.0|^1.0|^1.0|^1.0|" 'Outcome|Course|Total Students|Number of Passes|Percentage|
        'Start printing
        sCourseline = ""

        'Print the performance measures table 
        cpd1.RenderBlockText("Table 4    Student Outcomes" & vbCr & vbCr, lDocstyleA12B)
        sSearchString = "|"

        sRowVal = "Outcome|Course|Number of Students|Number of Passes|Percentage|"
        sSearchResults = "?"

        ' Header row, passed True and Color.Cornsilk, where every data row below passes False and
        ' Color.White.
        rendertable(cpd, sCodeValues, sRowVal, 8, True, Color.Cornsilk, 0, "")

        ' Data rows use their own five column codes, which differ from the header codes in their
        ' leading characters.
        sCodeValues = "<3.0|<3.00|>1.0|>1.0|>1.0|"

        y = New DORLERABase
        y.OpenConnection()
        ' Returns one row per distinct Certificate, Abbreviation and Course ID combination, so a
        ' course listed under several abbreviations produces several table rows.
        y.SQL = "Select Distinct [Certificate], [Abbreviation], [Course ID] from [Course Assessments] order by [Certificate]"
        y.InitialiseCommand()
        y.InitialiseDataAdapter()
        dwData = New System.Data.DataTable
        Dim sCertificate As String
        Dim dwCourseNames As System.Data.DataTable
        y.FillDataTable(dwData)
        If dwData.Rows.Count > 0 Then
            For i = 0 To dwData.Rows.Count - 1
                Dim x As DORLERABase
                bgotstuff = False
                'Check certificate codes in CourseAssessments table, to make sure there is a Course string for it, then Get course 
                'name from course code
                sCertificate = ""
                x = New DORLERABase
                x.OpenConnection()
                ' Only a course that has a Courses row with Type other than 1 gets a table row,
                ' and its title is taken from the first matching row.
                x.SQL = "Select [Code], [Title] from [Courses] where [Code] = '" & Replace("" & dwData.Rows(i).Item(2), "'", "''") & "' and [Type] <> 1"
                x.InitialiseCommand()
                x.InitialiseDataAdapter()
                dwCourseNames = New System.Data.DataTable
                x.FillDataTable(dwCourseNames)
                If dwCourseNames.Rows.Count > 0 Then
                    bgotstuff = True
                    sCertificate = dwCourseNames.Rows(0).Item(1)
                End If
                dwCourseNames.Dispose()
                x.Dispose()

                'Got the certificates for this course - carry on

                If bgotstuff = True Then

                    ' The Abbreviation fills the first column, headed Outcome, and the course
                    ' title from the Courses lookup fills the second.
                    sCourseline = "" & dwData.Rows(i).Item(1)
                    iNotAchieved = 0
                    iAchieved = 0
                    Dim x1 As DORLERABase
                    Dim dwCodes As System.Data.DataTable

                    Dim X2 As DORLERABase
                    Dim dwdata3 As System.Data.DataTable

                    'Find out what students have taken this course and place student ids in a string
                    'e.g. |14|16|17|

                    'Get the number of students in each course. (i.e. people doing level 2 mechanics.)
                    x1 = New DORLERABase
                    x1.OpenConnection()
                    ' Counts every enrolment row, so a student enrolled twice on the course adds
                    ' two to the denominator.
                    x1.SQL = "Select [Course ID],[Student ID] from [Student Courses] where [Course ID] = '" & Replace("" & dwData.Rows(i).Item(2), "'", "''") & "'"
                    x1.InitialiseCommand()
                    x1.InitialiseDataAdapter()
                    dwCodes = New System.Data.DataTable
                    x1.FillDataTable(dwCodes)
                    iNotAchieved = dwCodes.Rows.Count     'Number of students on this course.
                    'What students are these?
                    sSearchString = "|"
                    ' Builds a list such as "|14|16|17|" with a pipe on each side of every ID. The
                    ' lookup at the InStr line can then search for "|4|" and match whole IDs only,
                    ' not the 4 inside 14.
                    For iCourseCount = 0 To dwCodes.Rows.Count - 1
                        sSearchString = sSearchString & dwCodes.Rows(iCourseCount).Item(1) & "|"
                    Next
                    dwCodes.Dispose()
                    x1.Dispose()

                    iAchieved = 0

                    'Get the results for these students whose ids match the values stored in | in sSearchstring.

                    X2 = New DORLERABase
                    X2.OpenConnection()
                    'Student Outcomes are by code/outcome , not ID.
                    X2.SQL = "Select [Result], [Student ID] from [Results] where [Code] = '" & Replace("" & dwData.Rows(i).Item(1), "'", "''") & "'"
                    X2.InitialiseCommand()       'e.g. going through comp1 (code)
                    X2.InitialiseDataAdapter()
                    dwdata3 = New System.Data.DataTable
                    X2.FillDataTable(dwdata3)
                    If dwdata3.Rows.Count > 0 Then      'Get all students that have a result against comp1  NOT just those taking the course.
                        For iCourseCount = 0 To dwdata3.Rows.Count - 1
                            Dim dwr As DataRow
                            dwr = dwData.Rows(i)
                            ' A result row counts only when its student ID appears in the
                            ' enrolment list built above.
                            If InStr(sSearchString, "|" & dwdata3.Rows(iCourseCount).Item(1) & "|") > 0 Then       'this student is doing this course and standard
                                ' "Y" counts as a pass. "X" removes the student from the
                                ' denominator. Any other value, including blank, leaves the
                                ' student counted but not passed. Each matching row is counted, so
                                ' two "Y" rows for one student add two.
                                If "" & dwdata3.Rows(iCourseCount).Item(0) = "Y" Then  'check he passed 
                                    iAchieved = iAchieved + 1   'as student does passes scores.
                                Else
                                    If "" & dwdata3.Rows(iCourseCount).Item(0) = "X" Then    'Has missed this standard
                                        iNotAchieved = iNotAchieved - 1  'Physically remove from the number of students on this course.
                                    End If
                                End If
                            End If
                        Next
                    End If
                    dwdata3.Dispose()
                    X2.Dispose()
                    ' Example: 20 enrolled, 2 with "X" and 9 with "Y" gives a denominator of 18
                    ' and 100*9/18 = 50, formatted with Style1. If every enrolled student has "X",
                    ' the denominator is zero and the row shows "0.00" instead of dividing.
                    If iNotAchieved = 0 Then
                        sPercentage = "0.00"
                    Else
                        sPercentage = Format(100 * iAchieved / iNotAchieved, Style1)
                    End If

                    sRowVal = sCourseline & "|" & sCertificate & "|" & iNotAchieved & "|" & iAchieved & "|" & sPercentage & "|"
                    rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")
                    ' Running totals for the totals row. They are locals, so they start at zero on
                    ' each call.
                    iWSASNotAchievedCount = iWSASNotAchievedCount + iNotAchieved
                    iAchievedCount = iAchievedCount + iAchieved
                End If
            Next
        End If
        dwData.Dispose()
        y.Dispose()
        'Print total of measures.
        If iWSASNotAchievedCount = 0 Then
            ' The overall percentage is computed from the summed counts, not by averaging row
            ' percentages. Rows of 9/18 and 3/4 give 100*12/22, about 54.55, not 62.5.
            sPercentage = "0.00"
        Else
            sPercentage = Format(100 * iAchievedCount / iWSASNotAchievedCount, Style1)
        End If
        ' Spacer row between the course rows and the totals. It has fewer cells than the five
        ' column codes.
        sRowVal = "|||"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        sRowVal = "Totals||" & iWSASNotAchievedCount & "|" & iAchievedCount & "|" & sPercentage & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        'Provide additional commentary on measures
        sRowVal = vbCr & vbCr & "Table 5    Average performances" & vbCr & vbCr

        ' Table 5 heading is written with the same style as the Table 4 heading.
        cpd1.RenderBlockText(sRowVal, lDocstyleA12B)

        sCodeValues = "^3.5|^1.0|"
        sRowVal = "Detail|Result|"
        rendertable(cpd, sCodeValues, sRowVal, 8, True, Color.Cornsilk, 0, "")

        sCodeValues = "<3.5|>1.0|"
        sRowVal = "Net number of students|" & iTotalStudents & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        sRowVal = "Total standards achieved|" & iTotalStandards & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        sRowVal = "Total credits achieved|" & iTotalCredits & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        If iTotalStudents = 0 Then
            sPercentage = "0.00"
        Else
            ' A plain ratio with no factor of 100. For example, 240 standards over 60 students
            ' gives 4, formatted with Style1. A zero student count shows "0.00".
            sPercentage = Format(iTotalStandards / iTotalStudents, Style1)
        End If
        sRowVal = "Average standards achieved per student|" & sPercentage & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")

        If iTotalStudents = 0 Then
            sPercentage = "0.00"
        Else
            ' Same ratio as the line above, with credits instead of standards.
            sPercentage = Format(iTotalCredits / iTotalStudents, Style1)
        End If
        sRowVal = "Average credits achieved per student|" & sPercentage & "|"
        rendertable(cpd, sCodeValues, sRowVal, 8, False, Color.White, 0, "")


    End Sub

    Private Sub number_pages(ByVal conv As Single, Optional ByVal iWhat As Integer = 0)

        With cpd1
        End With
    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Switches TabControl1 to the tab at zero-based index 9, the tenth tab.
        TabControl1.SelectedIndex = 9
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints the fault list box through a file named faults.txt in the application folder.
        print_error_file("faults.txt", lstFaults)
    End Sub

    ''' <summary>
    ''' Writes every item of lst to a file in Star.sApppath, reads the whole file back as one
    ''' string, prints it with textprint, and deletes the file. lst is late-bound and must expose an
    ''' Items collection with Count and an indexer.
    ''' </summary>
    Private Sub print_error_file(ByVal sFilename As String, ByVal lst As Object)
        Dim sEntireText As String
        Dim y As textprint

        Dim ifilenumber As Integer
        ' FreeFile returns a file number not currently open, so this file cannot collide with
        ' another open legacy file handle.
        ifilenumber = FreeFile()

        ' OpenMode.Output creates the file or truncates an existing one, so an earlier copy left
        ' behind is overwritten.
        FileOpen(ifilenumber, Star.sApppath & "\" & sFilename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

        Dim i As Integer
        For i = 0 To lst.Items.Count - 1
            ' Print does not add a line break, so each item gets an explicit CR LF.
            Print(ifilenumber, lst.Items(i) & Chr(13) & Chr(10))
        Next

        ' The file must be closed before ReadAllText so all written text has been flushed to disk.
        FileClose(ifilenumber)

        sEntireText = My.Computer.FileSystem.ReadAllText(Star.sApppath & "\" & sFilename)

        y = New textprint(sEntireText)
        y.Print()
        ' If the print call throws, Kill is not reached and the file remains until the next call
        ' with the same name truncates it.
        Kill(Star.sApppath & "\" & sFilename)

    End Sub

    ''' <summary>
    ''' Lists, and counts in iMissingResults, every course, unit and enrolled student combination
    ''' where the student has no result row for the unit code or the first such row's Result is
    ''' empty. The list box is not cleared first, so repeated calls append to earlier output.
    ''' </summary>
    Private Sub Count_missing_units()
        iMissingResults = 0
        lstMissingunits.Items.Add("The following lists missing results for particular courses / students / standards")
        lstMissingunits.Items.Add("  ")
        Dim x As DORLERABase
        Dim dwSites As System.Data.DataTable
        'ie. get every course
        x = New DORLERABase
        x.OpenConnection()
        ' Only Type 0 courses are checked, ordered by title and then code.
        x.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        x.InitialiseCommand()
        x.InitialiseDataAdapter()
        dwSites = New System.Data.DataTable
        x.FillDataTable(dwSites)
        'Get all courses run.
        If dwSites.Rows.Count > 0 Then
            Dim i As Integer, j As Integer, k As Integer
            Dim sCourse As String, sStudent As String, sStandard As String

            For i = 0 To dwSites.Rows.Count - 1      'For each course
                ' Column 1 of the Courses row serves both as the name shown in the list and as the
                ' Course ID value in the queries below.
                sCourse = "" & dwSites.Rows(i).Item(1)
                Dim y As DORLERABase
                Dim dwStandards As System.Data.DataTable

                Dim z As DORLERABase
                Dim dwStudents As System.Data.DataTable

                Dim X3 As DORLERABase
                Dim dwResults As System.Data.DataTable

                y = New DORLERABase
                y.OpenConnection()
                ' Column 2 of each Course units row is both the displayed standard and the Code
                ' matched in Results.
                y.SQL = "Select * from [Course units] where [Course ID] = '" & Replace("" & dwSites.Rows(i).Item(1), "'", "''") & "' order by [Code]"
                y.InitialiseCommand()
                y.InitialiseDataAdapter()
                dwStandards = New System.Data.DataTable
                y.FillDataTable(dwStandards)
                If dwStandards.Rows.Count > 0 Then
                    For j = 0 To dwStandards.Rows.Count - 1 'For each unit
                        sStandard = "" & dwStandards.Rows(j).Item(2)

                        'Get each student doing this course
                        z = New DORLERABase
                        z.OpenConnection()
                        ' Enrolments are fetched again for every unit. A course with 3 units and
                        ' 10 students therefore runs 3 enrolment queries and 30 result lookups.
                        z.SQL = "SELECT * FROM [Student courses] where [Course ID] = '" & Replace("" & dwSites.Rows(i).Item(1), "'", "''") & "'"
                        z.InitialiseCommand()
                        z.InitialiseDataAdapter()
                        dwStudents = New System.Data.DataTable
                        z.FillDataTable(dwStudents)
                        If dwStudents.Rows.Count > 0 Then
                            For k = 0 To dwStudents.Rows.Count - 1    'For each student on a course
                                ' The display name joins columns 3 and 4 of the enrolment row with
                                ' a comma.
                                sStudent = "" & dwStudents.Rows(k).Item(3) & ", " & dwStudents.Rows(k).Item(4)

                                'Find this particular standard and student and search results for grade
                                'Get the result value from Results table
                                X3 = New DORLERABase
                                X3.OpenConnection()
                                ' The student ID from column 1 is inserted unquoted, so the query
                                ' relies on it being numeric. The code is quoted with single
                                ' quotes doubled.
                                X3.SQL = "SELECT [Result] from [Results] where [Student ID] = " & dwStudents.Rows(k).Item(1) & " and [Code] = '" & Replace("" & dwStandards.Rows(j).Item(2), "'", "''") & "'"
                                X3.InitialiseCommand()
                                X3.InitialiseDataAdapter()
                                dwResults = New System.Data.DataTable
                                X3.FillDataTable(dwResults)
                                If dwResults.Rows.Count > 0 Then
                                    ' Prefixing with "" turns a DBNull Result into an empty
                                    ' string, so null and blank results are both reported. Only
                                    ' the first returned row is checked.
                                    If "" & dwResults.Rows(0).Item(0) = "" Then
                                        lstMissingunits.Items.Add("Course : " & sCourse & "   Standard  : " & sStandard & "   Student : " & sStudent)
                                        iMissingResults = iMissingResults + 1
                                    End If
                                Else
                                    ' No Results row at all counts as missing, the same as a blank
                                    ' result.
                                    lstMissingunits.Items.Add("Course : " & sCourse & "   Standard  : " & sStandard & "   Student : " & sStudent)
                                    iMissingResults = iMissingResults + 1
                                End If

                                dwResults.Dispose()
                                X3.Dispose()
                            Next               'k = Student count
                        End If
                        dwStudents.Dispose()
                        z.Dispose()
                    Next
                End If
                dwStandards.Dispose()
                y.Dispose()
            Next
        End If
        dwSites.Dispose()
        x.Dispose()
        ' Appends a blank line and the total count at the end of the list.
        lstMissingunits.Items.Add(" ")
        lstMissingunits.Items.Add("Total missing results = " & iMissingResults.ToString)
    End Sub
    ''' <summary>
    ''' Same walk as Count_missing_units, but over each course's Course assessments rows. It fills
    ''' lstMissingoutcomes and iMissingOutcomes, and the list box is not cleared first.
    ''' </summary>
    Private Sub Count_missing_outcomes()
        iMissingOutcomes = 0
        lstMissingoutcomes.Items.Add("The following lists missing results for particular courses / students / other outcomes")
        lstMissingoutcomes.Items.Add("  ")

        iMissingOutcomes = 0

        Dim x As DORLERABase
        Dim dwSites As System.Data.DataTable
        'ie. get every course
        x = New DORLERABase
        x.OpenConnection()
        x.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        x.InitialiseCommand()
        x.InitialiseDataAdapter()
        dwSites = New System.Data.DataTable
        x.FillDataTable(dwSites)
        'Get all courses run.
        If dwSites.Rows.Count > 0 Then
            Dim i As Integer, j As Integer, k As Integer
            Dim sCourse As String, sStudent As String, sOutcome As String

            For i = 0 To dwSites.Rows.Count - 1      'For each course
                sCourse = "" & dwSites.Rows(i).Item(1)
                Dim y As DORLERABase
                Dim dwOutcomes As System.Data.DataTable

                Dim z As DORLERABase
                Dim dwStudents As System.Data.DataTable

                Dim x1 As DORLERABase
                Dim dwResults As System.Data.DataTable

                'ie. get all outcomes that make up this course.
                y = New DORLERABase
                y.OpenConnection()
                ' Outcomes are ordered by Certificate, so the list lines follow that order within
                ' each course.
                y.SQL = "Select * from [Course assessments] where [Course ID] = '" & Replace("" & dwSites.Rows(i).Item(1), "'", "''") & "' order by [Certificate]"
                y.InitialiseCommand()
                y.InitialiseDataAdapter()
                dwOutcomes = New System.Data.DataTable
                y.FillDataTable(dwOutcomes)
                If dwOutcomes.Rows.Count > 0 Then
                    For j = 0 To dwOutcomes.Rows.Count - 1
                        ' Column 2 is only displayed. The Results lookup below matches on column 3
                        ' of the same assessment row.
                        sOutcome = "" & dwOutcomes.Rows(j).Item(2)

                        'Find each student doing this course (could be done outside the loop for speed)
                        z = New DORLERABase
                        z.OpenConnection()
                        z.SQL = "SELECT * FROM [Student courses] where [Course ID] = '" & Replace("" & dwSites.Rows(i).Item(1), "'", "''") & "'"
                        z.InitialiseCommand()
                        z.InitialiseDataAdapter()
                        dwStudents = New System.Data.DataTable
                        z.FillDataTable(dwStudents)
                        If dwStudents.Rows.Count > 0 Then
                            For k = 0 To dwStudents.Rows.Count - 1    'For each student on a course
                                sStudent = "" & dwStudents.Rows(k).Item(3) & ", " & dwStudents.Rows(k).Item(4)

                                'Find this particular standard and student and search results for grade
                                'Get the result value from Results table
                                x1 = New DORLERABase
                                x1.OpenConnection()
                                ' Matches the student by numeric ID and the outcome by column 3 of
                                ' the assessment row.
                                x1.SQL = "SELECT [Result] from [Results] where [Student ID] = " & dwStudents.Rows(k).Item(1) & " and [Code] = '" & Replace("" & dwOutcomes.Rows(j).Item(3), "'", "''") & "'"
                                x1.InitialiseCommand()
                                x1.InitialiseDataAdapter()
                                dwResults = New System.Data.DataTable
                                x1.FillDataTable(dwResults)
                                If dwResults.Rows.Count > 0 Then
                                    ' Null or blank Result counts as missing, checked on the first
                                    ' returned row only. No row at all is handled in the Else
                                    ' branch.
                                    If "" & dwResults.Rows(0).Item(0) = "" Then
                                        lstMissingoutcomes.Items.Add("Course : " & sCourse & "   Outcome  : " & sOutcome & "   Student : " & sStudent)
                                        iMissingOutcomes = iMissingOutcomes + 1
                                    End If
                                Else
                                    lstMissingoutcomes.Items.Add("Course : " & sCourse & "   Outcome  : " & sOutcome & "   Student : " & sStudent)
                                    iMissingOutcomes = iMissingOutcomes + 1
                                End If

                                dwResults.Dispose()
                                x1.Dispose()
                            Next               'k = Student count
                        End If
                        dwStudents.Dispose()
                        z.Dispose()
                    Next
                End If

                dwOutcomes.Dispose()
                y.Dispose()
            Next
        End If
        dwSites.Dispose()
        x.Dispose()
        lstMissingoutcomes.Items.Add(" ")
        lstMissingoutcomes.Items.Add("Total missing other outcome results = " & iMissingOutcomes.ToString)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Prints the missing-units list through a file named missingunits.txt.
        print_error_file("missingunits.txt", lstMissingunits)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Prints the missing-outcomes list through a file named missingoutcomes.txt.
        print_error_file("missingoutcomes.txt", lstMissingoutcomes)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' lstFaults keeps its designer position. The other two handlers move their lists onto its
        ' bounds.
        lstFaults.Visible = True
        lstMissingunits.Visible = False
        lstMissingoutcomes.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Copies lstFaults' position and size so the shown list occupies the same spot before the
        ' others are hidden.
        lstMissingunits.Top = lstFaults.Top
        lstMissingunits.Left = lstFaults.Left
        lstMissingunits.Width = lstFaults.Width
        lstMissingunits.Height = lstFaults.Height

        lstFaults.Visible = False
        lstMissingunits.Visible = True
        lstMissingoutcomes.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Same overlay as Button7, for the missing-outcomes list.
        lstMissingoutcomes.Top = lstFaults.Top
        lstMissingoutcomes.Left = lstFaults.Left
        lstMissingoutcomes.Width = lstFaults.Width
        lstMissingoutcomes.Height = lstFaults.Height

        lstFaults.Visible = False
        lstMissingunits.Visible = False
        lstMissingoutcomes.Visible = True
    End Sub


    ''' <summary>
    ''' Asks for a PDF file name and exports cpd1 to it. A cancelled dialog or an unchanged "*.pdf"
    ''' exports nothing.
    ''' </summary>
    Private Sub cmdPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPDF.Click
        Dim siloop As Integer
        Dim sDocStr As String = ""

        ' Copies the site name without periods, commas, colons, semicolons or apostrophes. For
        ' example, "St. John's, Main" becomes "St Johns Main".
        For siloop = 1 To Len(Star.sSitename)
            If Mid(Star.sSitename, siloop, 1) <> "." And Mid(Star.sSitename, siloop, 1) <> "," And Mid(Star.sSitename, siloop, 1) <> ":" And Mid(Star.sSitename, siloop, 1) <> ";" And Mid(Star.sSitename, siloop, 1) <> "'" Then sDocStr = sDocStr + Mid(Star.sSitename, siloop, 1)
        Next
        ' Only iPurpose 105 gets a suggested name built from the cleaned site name and Star.sYear.
        ' Every other value offers the "*.pdf" pattern.
        Select Case iPurpose
            Case 105
                sfd1.FileName = "FRF " & sDocStr & " " & Star.sYear & ".pdf"
            Case Else
                sfd1.FileName = "*.pdf"
        End Select

        ' Cancelling blanks the name, so the export block below is skipped.
        If sfd1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then sfd1.FileName = ""
        If sfd1.FileName <> "" And sfd1.FileName <> "*.pdf" Then
            ' This looks for an extension on the file name only, not on the folders in the path.
            If System.IO.Path.GetExtension(sfd1.FileName) = "" Then sfd1.FileName = sfd1.FileName & ".pdf"
            ' The wait cursor stays on during the export. The line after the If block restores the
            ' arrow cursor whether or not an export ran.
            Me.Cursor = Cursors.WaitCursor
            cpd1.ExportToPDF(sfd1.FileName, True)
            MsgBox("Document " & sfd1.FileName & " saved")
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelEmails.Paint

    End Sub

End Class
