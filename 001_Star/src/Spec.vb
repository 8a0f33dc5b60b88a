''' <summary>
''' Turns a numeric field code into display text for one record, whose ID is stored by setID and
''' must be set before sOput is called. sOput reads the Courses row for codes 101 to 199, or the
''' first Student Courses row for codes 201 to 299. It then either copies one column or runs further
''' queries over course units, assessments and results to produce a count, a sum or a percentage.
''' Every query uses a fresh DORLERABase, and text values placed inside quoted SQL literals pass
''' through SqlText. Before the result is returned, line breaks become an RTF-style \par marker, and
''' a code with no matching branch, or a record with no row, gives an empty string.
''' </summary>
Public Class Spec
    ''' <summary>
    ''' The record ID that the base queries filter on: a course ID for codes 101 to 199 and a
    ''' student ID for codes 201 to 299. It is concatenated unquoted into the SQL.
    ''' </summary>
    Dim lrecid As Long
    Dim cTot As Single

    ''' <summary>
    ''' Only stores the ID; no database work happens until sOput runs, and the value stays until the
    ''' next call, so several codes can be fetched for one record.
    ''' </summary>
    Public Sub setID(ByVal lrecordid As Long)
        lrecid = lrecordid
    End Sub

    ''' <summary>
    ''' Concatenating with an empty string turns a null or DBNull field into empty text, and each
    ''' apostrophe is doubled so the value stays inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace("" & value, "'", "''")
    End Function

    ''' <summary>
    ''' lCol selects both the table and the column or statistic returned. Each call opens its own
    ''' connections and reads the base row again, so fetching many codes for one record repeats
    ''' those queries.
    ''' </summary>
    Public Function sOput(ByVal lCol As Integer) As String
        Dim provider As DataTable
        Dim dta As DORLERABase
        Dim dta1 As DORLERABase
        Dim dta2 As DORLERABase
        Dim dta3 As DORLERABase
        Dim dta4 As DORLERABase
        Dim i As Integer
        Dim ic As Integer
        Dim m As Integer
        Dim s As String
        Dim c As Integer
        Dim iTotStud As Integer
        Dim iPass As Integer
        Dim iTot As Single
        Dim iUsed As Single
        Dim l As Integer
        ' o starts at zero here and m at the Integer default of zero; both hold counts or sums for
        ' the student statistics.
        Dim o As Integer = 0
        Dim outObject As String
        ' Numeric results use this format: at least one integer digit and always two decimals, so
        ' 12.5 becomes "12.50".
        Dim sFrm As String = "#####0.00"

        outObject = ""
        Select Case lCol
            Case 90
                ' Code 90 ignores the record ID and gives today's date as a two-digit day, an
                ' abbreviated month and a four-digit year.
                outObject = Format(Today, "dd MMM yyyy")
            Case 101 To 199
                'Course data
                s = ""
                ' Each query gets a new DORLERABase and DataTable, and both are disposed once
                ' their values have been read.
                dta = New DORLERABase
                dta.OpenConnection()
                dta.SQL = "Select * from [Courses] WHERE [ID] = " & lrecid

                ' The SQL text is assigned before InitialiseCommand and InitialiseDataAdapter;
                ' every query in this method follows that order before FillDataTable.
                dta.InitialiseCommand()
                dta.InitialiseDataAdapter()
                provider = New DataTable()
                dta.FillDataTable(provider)
                ' With no matching course row, every course code falls through to the empty
                ' string.
                If provider.Rows.Count > 0 Then
                    Select Case lCol
                        Case 101
                            'course name
                            outObject = "" & provider.Rows(0)(2)
                        Case 102
                            'unit
                            outObject = "" & provider.Rows(0)(1)
                        Case 103
                            'course interval
                            outObject = "" & provider.Rows(0)(3)
                            ' Only a stored "0" gives "Yes"; any other value, including an empty
                            ' or null field, gives "No".
                            If outObject = "0" Then
                                outObject = "Yes"
                            Else
                                outObject = "No"
                            End If
                        Case 104
                            'start date
                            outObject = "" & provider.Rows(0)(4).ToString()
                            ' Text that does not parse as a date, such as an empty field, is
                            ' returned unchanged rather than reformatted.
                            If IsDate(outObject) Then
                                outObject = Format(CDate(outObject), "dd/MM/yyyy")
                            End If
                        Case 105
                            'End date
                            outObject = "" & provider.Rows(0)(5).ToString()
                            If IsDate(outObject) Then
                                outObject = Format(CDate(outObject), "dd/MM/yyyy")
                            End If
                        Case 106
                            'duration
                            outObject = "" & provider.Rows(0)(6)
                        Case 107
                            'Hours pweek
                            outObject = "" & provider.Rows(0)(7)
                        Case 108
                            'Required hours
                            outObject = Format(Val("" & provider.Rows(0)(8)), sFrm)
                        Case 109
                            'Available hours
                            'Add up the total hours available of the 8 flex fields
                            iTot = 0
                            i = 0
                            ' Sums columns 9 to 16; e.g. the values 3 and 2.5 with six empty
                            ' fields total 5.5, shown as "5.50".
                            Do While i <= 7
                                iTot = iTot + Val("" & provider.Rows(0)(9 + i))
                                i = i + 1
                            Loop
                            outObject = Format(iTot, sFrm)
                        Case 110
                            'timetabled hours
                            'Available hours
                            iTot = Val("" & provider.Rows(0)(8))
                            iUsed = 0
                            ' Column 40 holds text whose part before the first "|" is the hours
                            ' already used. E.g. required hours 30 and "12.5|..." give i = 5, a
                            ' count of 4 passed to sLeft, iUsed 12.5 and the result "17.50".
                            ' Without a "|", iUsed stays 0 and the full required hours are shown.
                            s = "" & provider.Rows(0)(40)
                            i = InStr(s, "|")
                            If i > 0 Then
                                iUsed = Val(sLeft(s, i - 1))
                            End If
                            outObject = Format(iTot - iUsed, sFrm)
                        Case 111, 112, 113, 114
                            'number of students on the current course
                            ic = 0
                            ' ic counts exams and c counts passes. Both are reset here because
                            ' these variables are shared by every branch.
                            c = 0
                            dta1 = New DORLERABase
                            dta1.OpenConnection()
                            ' The course's column 1 value is matched, as quoted text, against
                            ' Course ID in Student courses.
                            dta1.SQL = "Select * from [Student courses] where [Course ID] = '" & SqlText(provider.Rows(0)(1)) & "'"

                            dta1.InitialiseCommand()
                            dta1.InitialiseDataAdapter()
                            Dim db As New DataTable()
                            dta1.FillDataTable(db)
                            iTotStud = db.Rows.Count.ToString
                            ' s becomes a pipe-delimited list of student IDs such as "|12|7|".
                            ' Wrapping each ID in pipes means a lookup of "|1|" cannot match
                            ' inside "|12|".
                            s = "|"
                            For i = 0 To iTotStud - 1
                                s = s & Val(db.Rows(i)(1)).ToString & "|"
                            Next i
                            db.Dispose()
                            dta1.Dispose()
                            ' Code 111 needs only the student count, so the unit and result
                            ' queries run only for codes 112 to 114.
                            If lCol = 112 Or lCol = 113 Or lCol = 114 Then
                                dta2 = New DORLERABase
                                dta2.OpenConnection()
                                dta2.SQL = "Select * from [Course units] where [Course ID] = '" & SqlText(provider.Rows(0)(1)) & "'"

                                dta2.InitialiseCommand()
                                dta2.InitialiseDataAdapter()
                                Dim provider1 As New DataTable()
                                dta2.FillDataTable(provider1)

                                If provider1.Rows.Count > 0 Then
                                    'ic is the total number of past exams
                                    ic = iTotStud * provider1.Rows.Count
                                    For i = 0 To provider1.Rows.Count - 1
                                        dta3 = New DORLERABase
                                        dta3.OpenConnection()
                                        ' Results are fetched by the unit code in column 2 for all
                                        ' students, then filtered in code to the students listed
                                        ' in s.
                                        dta3.SQL = "Select [Result],[Student ID] from [Results] where [Code] = '" & SqlText(provider1.Rows(i)(2)) & "' and [Student ID] > 0"

                                        dta3.InitialiseCommand()
                                        dta3.InitialiseDataAdapter()
                                        Dim provider3 As New DataTable()
                                        dta3.FillDataTable(provider3)

                                        If provider3.Rows.Count > 0 Then

                                            'Lets get through the list of candidates compare it to the last exams for this
                                            'unit and equals 1
                                            For iPass = 0 To provider3.Rows.Count - 1
                                                'Now lets check to see it this result record for the code was for the past exams for this student 
                                                'if so if this is an exemption or a pass the add one to the total passed
                                                If InStr(s, "|" & Val(provider3.Rows(iPass)(1)).ToString & "|") > 0 Then
                                                    If "" & provider3.Rows(iPass)(0) = "X" Then
                                                        'did not sit
                                                        ic = ic - 1
                                                    ElseIf "" & provider3.Rows(iPass)(0) = "E" Or
                                                           "" & provider3.Rows(iPass)(0) = "M" Or
                                                           "" & provider3.Rows(iPass)(0) = "A" Then
                                                        ' For units, E, M and A are the results counted as
                                                        ' passes or exemptions.
                                                        c = c + 1
                                                    End If
                                                End If
                                            Next
                                        End If
                                        provider3.Dispose()
                                        dta3.Dispose()
                                    Next i
                                End If
                                ' Released only when codes 112 to 114 ran the unit query; code 111
                                ' never creates these objects.
                                provider1.Dispose()
                                dta2.Dispose()
                            End If
                            If lCol = 111 Then
                                outObject = iTotStud.ToString
                            ElseIf lCol = 112 Then
                                'total actual exams
                                outObject = ic.ToString
                            ElseIf lCol = 113 Then
                                'total passes
                                outObject = c.ToString
                            ElseIf lCol = 114 Then
                                ' Avoids dividing by zero. E.g. ic of 11 after one "X" and c of 8
                                ' give 800 / 11 = 72.727..., shown as "72.73".
                                If ic = 0 Then
                                    outObject = "0.00"
                                Else
                                    outObject = Format((100 * c) / ic, sFrm)
                                End If
                            End If
                        Case 115, 116, 117
                            'number of students on the current course
                            ic = 0
                            c = 0
                            dta1 = New DORLERABase
                            dta1.OpenConnection()
                            ' Builds the same student list as codes 111 to 114; it is built again
                            ' because each case runs on its own.
                            dta1.SQL = "Select * from [Student courses] where [Course ID] = '" & SqlText(provider.Rows(0)(1)) & "'"
                            dta1.InitialiseCommand()
                            dta1.InitialiseDataAdapter()
                            Dim db1 As New DataTable()
                            dta1.FillDataTable(db1)
                            iTotStud = db1.Rows.Count.ToString
                            s = "|"
                            For i = 0 To iTotStud - 1
                                s = s & Val(db1.Rows(i)(1)).ToString & "|"
                            Next i
                            db1.Dispose()
                            dta1.Dispose()

                            ' Within this case the condition always holds, so the assessment query
                            ' always runs.
                            If lCol = 115 Or lCol = 116 Or lCol = 117 Then
                                dta2 = New DORLERABase
                                dta2.OpenConnection()
                                dta2.SQL = "Select * from [Course Assessments] where [Course ID] = '" & SqlText(provider.Rows(0)(1)) & "'"

                                dta2.InitialiseCommand()
                                dta2.InitialiseDataAdapter()
                                Dim provider1 As New DataTable()
                                dta2.FillDataTable(provider1)

                                If provider1.Rows.Count > 0 Then
                                    'ic is the total number of past exams
                                    ic = iTotStud * provider1.Rows.Count
                                    For i = 0 To provider1.Rows.Count - 1
                                        dta3 = New DORLERABase
                                        dta3.OpenConnection()
                                        ' Assessments take their result code from column 3, not
                                        ' from column 2 as units do.
                                        dta3.SQL = "Select [Result],[Student ID] from [Results] where [Code] = '" & SqlText(provider1.Rows(i)(3)) & "' and [Student ID] > 0"

                                        dta3.InitialiseCommand()
                                        dta3.InitialiseDataAdapter()
                                        Dim provider3 As New DataTable()
                                        dta3.FillDataTable(provider3)

                                        If provider3.Rows.Count > 0 Then

                                            'Lets get through the list of candidates compare it to the last exams for this
                                            'unit and equals 1
                                            For iPass = 0 To provider3.Rows.Count - 1
                                                'Now lets check to see it this result record for the code was for the past exams for this student 
                                                'if so if this is an exemption or a pass the add one to the total passed
                                                If InStr(s, "|" & Val(provider3.Rows(iPass)(1)).ToString & "|") > 0 Then
                                                    If "" & provider3.Rows(iPass)(0) = "X" Then
                                                        'did not sit
                                                        ic = ic - 1
                                                    ElseIf "" & provider3.Rows(iPass)(0) = "Y" Then
                                                        c = c + 1
                                                    End If
                                                End If
                                            Next
                                        End If
                                        provider3.Dispose()
                                        dta3.Dispose()
                                    Next i
                                End If
                                provider1.Dispose()
                                dta2.Dispose()
                            End If
                            If lCol = 115 Then
                                'total actual exams
                                outObject = ic.ToString
                            ElseIf lCol = 116 Then
                                'total passes
                                outObject = c.ToString
                            ElseIf lCol = 117 Then
                                If ic = 0 Then
                                    outObject = "0.00"
                                Else
                                    ' Gives the same percentage as code 114: passes over exams
                                    ' sat, e.g. 5 of 8 gives "62.50".
                                    outObject = Format((100 * c) / ic, sFrm)
                                End If
                            End If
                    End Select
                End If
                ' Runs whether or not a row was found, so the base query objects are released for
                ' every course code.
                provider.Dispose()
                dta.Dispose()
            Case 201 To 299
                'Student course statistics
                dta = New DORLERABase
                dta.OpenConnection()
                ' Only the first Student Courses row for this student is used. Its columns supply
                ' the personal fields, and its column 1 supplies the student ID for the later
                ' queries.
                dta.SQL = "Select * from [Student Courses] WHERE [Student ID] = " & lrecid

                dta.InitialiseCommand()
                dta.InitialiseDataAdapter()
                provider = New DataTable()
                dta.FillDataTable(provider)
                If provider.Rows.Count > 0 Then
                    Select Case lCol
                        Case 201
                            'passport
                            outObject = "" & provider.Rows(0)(3)
                        Case 202
                            'ni
                            outObject = "" & provider.Rows(0)(4)
                        Case 203
                            'gender
                            outObject = "" & provider.Rows(0)(5)
                        Case 204
                            'nationality
                            outObject = "" & provider.Rows(0)(6)
                        Case 205
                            'cohort
                            outObject = "" & provider.Rows(0)(7)
                        Case 206
                            'title
                            outObject = "" & provider.Rows(0)(8)
                        Case 207
                            'NCFE number
                            outObject = "" & provider.Rows(0)(9)
                        ' All seven codes walk the student's enrolments. s collects course names
                        ' for 208, and ic, o and m collect counts or sums for the other codes.
                        Case 208, 209, 210, 211, 212, 213, 214
                            'Number of quals
                            s = ""
                            ic = 0
                            dta1 = New DORLERABase
                            dta1.OpenConnection()
                            ' Column 1 of the first row is converted to a number with Val and
                            ' placed unquoted in the SQL, which lists every course this student is
                            ' on.
                            dta1.SQL = "Select * from [Student courses] where [Student ID] = " & Val("" & provider.Rows(0)(1))
                            dta1.InitialiseCommand()
                            dta1.InitialiseDataAdapter()
                            Dim provider1 As New DataTable()
                            dta1.FillDataTable(provider1)

                            If lCol = 209 Then
                                ' Code 209 is the number of course enrolments, whereas code 210
                                ' counts units.
                                ic = provider1.Rows.Count
                            Else
                                If provider1.Rows.Count > 0 Then
                                    For l = 0 To provider1.Rows.Count - 1
                                        If lCol = 208 Then
                                            dta2 = New DORLERABase
                                            dta2.OpenConnection()
                                            ' Column 2 of each enrolment is matched against the
                                            ' course Code, and column 2 of the course found is
                                            ' appended. An enrolment with no matching course adds
                                            ' nothing.
                                            dta2.SQL = "Select * from [Courses] where [Code] = '" & SqlText(provider1.Rows(l)(2)) & "'"

                                            dta2.InitialiseCommand()
                                            dta2.InitialiseDataAdapter()
                                            Dim provider4 As New DataTable()
                                            dta2.FillDataTable(provider4)
                                            If provider4.Rows.Count > 0 Then
                                                If s <> "" Then
                                                    ' Names are separated by line breaks, which the end
                                                    ' of this method turns into \par markers.
                                                    s = s & vbNewLine
                                                End If
                                                s = s & provider4.Rows(0)(2)
                                                provider4.Dispose()
                                                dta2.Dispose()
                                            End If
                                            provider4.Dispose()
                                            dta2.Dispose()
                                        Else
                                            'we want to know the units in the course
                                            dta3 = New DORLERABase
                                            dta3.OpenConnection()
                                            dta3.SQL = "Select * from [Course units] where [Course ID] = '" & SqlText(provider1.Rows(l)(2)) & "'"

                                            dta3.InitialiseCommand()
                                            dta3.InitialiseDataAdapter()
                                            Dim provider5 As New DataTable()
                                            dta3.FillDataTable(provider5)
                                            If provider5.Rows.Count > 0 Then
                                                For i = 0 To provider5.Rows.Count - 1
                                                    'For each one we want the pass mark.
                                                    ic = ic + 1
                                                    'We want to get the results for this student for the current unit.
                                                    dta4 = New DORLERABase
                                                    dta4.OpenConnection()
                                                    ' Only the first result row for this student and
                                                    ' unit code is examined.
                                                    dta4.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & provider.Rows(0)(1)) & " and [Code] = '" & SqlText(provider5.Rows(i)(2)) & "'"

                                                    dta4.InitialiseCommand()
                                                    dta4.InitialiseDataAdapter()
                                                    Dim provider3 As New DataTable()
                                                    dta4.FillDataTable(provider3)

                                                    If provider3.Rows.Count > 0 Then
                                                        If "" & provider3.Rows(0)(0) = "X" Then
                                                            'Did not sit
                                                            If lCol = 210 Then
                                                                ic = ic - 1
                                                            End If
                                                        Else
                                                            'passed / exemption - Exam
                                                            If lCol = 212 Or lCol = 214 Then
                                                                ' For codes 212 and 214, any result other than "X",
                                                                ' including an empty one, adds the unit's column 5
                                                                ' value to o. o and m are Integers, so these sums
                                                                ' are kept as whole numbers.
                                                                o = o + provider5.Rows(i)(5)
                                                            End If
                                                            'passed / exemption - coursework
                                                            If "" & provider3.Rows(0)(0) = "E" Or
                                                         "" & provider3.Rows(0)(0) = "M" Or
                                                         "" & provider3.Rows(0)(0) = "A" Then
                                                                ' For code 211, o counts the units passed or
                                                                ' exempted instead of summing column 5.
                                                                If lCol = 211 Then
                                                                    o = o + 1
                                                                ElseIf lCol = 213 Or lCol = 214 Then
                                                                    m = m + provider5.Rows(i)(5)
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    provider3.Dispose()
                                                    dta4.Dispose()
                                                Next i
                                            End If
                                            provider5.Dispose()
                                            dta3.Dispose()
                                        End If
                                    Next l
                                End If
                            End If
                            ' Outputs: 208 gives course names, 209 enrolments, 210 units sat, 211
                            ' units passed, 212 the column 5 total for units sat, 213 the column 5
                            ' total for units passed, and 214 a percentage.
                            If lCol = 208 Then
                                outObject = s
                            ElseIf lCol = 209 Then
                                outObject = ic.ToString
                            ElseIf lCol = 210 Then
                                outObject = ic.ToString
                            ElseIf lCol = 211 Then
                                outObject = o.ToString
                            ElseIf lCol = 212 Then
                                outObject = o.ToString
                            ElseIf lCol = 213 Then
                                outObject = m.ToString
                            Else
                                ' Code 214 gives m as a percentage of o. E.g. units with column 5
                                ' values 10, 20 and 30 and results "A", "R" and "X" give o = 30, m
                                ' = 10 and "33.33". For the same units, 210 gives 2, 211 gives 1,
                                ' 212 gives 30 and 213 gives 10.
                                If o = 0 Then
                                    outObject = "0.00"
                                Else
                                    outObject = Format((100 * m) / o, sFrm)
                                End If
                            End If
                            provider1.Dispose()
                            dta1.Dispose()
                        Case 215, 216, 217, 218
                            'find out details
                            ic = 0
                            dta1 = New DORLERABase
                            dta1.OpenConnection()
                            ' Lists the student's enrolments by the student ID in column 1, as
                            ' codes 208 to 214 do.
                            dta1.SQL = "Select * from [Student courses] where [Student ID] = " & Val("" & provider.Rows(0)(1))
                            dta1.InitialiseCommand()
                            dta1.InitialiseDataAdapter()
                            Dim provider1 As New DataTable()
                            dta1.FillDataTable(provider1)
                            s = ""
                            If provider1.Rows.Count > 0 Then

                                For l = 0 To provider1.Rows.Count - 1
                                    ' Code 215 lists course names exactly as code 208 does; the
                                    ' other codes walk each course's assessments.
                                    If lCol = 215 Then
                                        dta2 = New DORLERABase
                                        dta2.OpenConnection()
                                        dta2.SQL = "Select * from [Courses] where [Code] = '" & SqlText(provider1.Rows(l)(2)) & "'"

                                        dta2.InitialiseCommand()
                                        dta2.InitialiseDataAdapter()
                                        Dim provider4 As New DataTable()
                                        dta2.FillDataTable(provider4)
                                        If provider4.Rows.Count > 0 Then
                                            If s <> "" Then
                                                s = s & vbNewLine
                                            End If
                                            s = s & provider4.Rows(0)(2)
                                            provider4.Dispose()
                                            dta2.Dispose()
                                        End If
                                        provider4.Dispose()
                                        dta2.Dispose()
                                    Else
                                        'we want to know the assessments in the course
                                        dta3 = New DORLERABase
                                        dta3.OpenConnection()
                                        dta3.SQL = "Select * from [Course Assessments] where [Course ID] = '" & SqlText(provider1.Rows(l)(2)) & "'"

                                        dta3.InitialiseCommand()
                                        dta3.InitialiseDataAdapter()
                                        Dim provider5 As New DataTable()
                                        dta3.FillDataTable(provider5)
                                        If provider5.Rows.Count > 0 Then
                                            For i = 0 To provider5.Rows.Count - 1
                                                ' ic starts as the total number of assessments
                                                ' across all the student's courses, including
                                                ' assessments with no result row.
                                                ic = ic + 1
                                                'We want to get the results for this student for the current assessment.
                                                dta4 = New DORLERABase
                                                dta4.OpenConnection()
                                                ' Assessment codes come from column 3, and only the
                                                ' first result row for this student is used.
                                                dta4.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & provider.Rows(0)(1)) & " and [Code] = '" & SqlText(provider5.Rows(i)(3)) & "'"

                                                dta4.InitialiseCommand()
                                                dta4.InitialiseDataAdapter()
                                                Dim provider3 As New DataTable()
                                                dta4.FillDataTable(provider3)
                                                If provider3.Rows.Count > 0 Then
                                                    ' Here "X" removes the assessment from ic for every
                                                    ' code from 216 to 218, and only "Y" counts as
                                                    ' passed.
                                                    If "" & provider3.Rows(0)(0) = "X" Then
                                                        'Did not sit
                                                        ic = ic - 1
                                                    ElseIf "" & provider3.Rows(0)(0) = "Y" Then
                                                        'passed
                                                        o = o + 1
                                                    End If
                                                End If
                                                provider3.Dispose()
                                                dta4.Dispose()
                                            Next i
                                        End If
                                        provider5.Dispose()
                                        dta3.Dispose()
                                    End If
                                Next l
                            End If
                            ' Outputs: 215 gives course names, 216 assessments not marked "X", 217
                            ' assessments passed, and 218 the pass percentage.
                            If lCol = 215 Then
                                outObject = s
                            ElseIf lCol = 216 Then
                                outObject = ic.ToString
                            ElseIf lCol = 217 Then
                                outObject = o.ToString
                            Else
                                ' E.g. 4 assessments with one "X" and two "Y" give ic 3, o 2 and
                                ' "66.67".
                                If ic = 0 Then
                                    outObject = "0.00"
                                Else
                                    outObject = Format((100 * o) / ic, sFrm)
                                End If
                            End If
                            provider1.Dispose()
                            dta1.Dispose()
                    End Select
                End If
                provider.Dispose()
                dta.Dispose()
        End Select
        ' vbNewLine is the two-character CR LF pair, so the text after it is Len - i - 1
        ' characters long. E.g. "A" CR LF "B" has length 4 and i = 2, so the counts passed are 1
        ' and 1 and the result is "A \par B". The loop repeats until no pair remains.
        i = InStr(outObject, vbNewLine)
        Do While i > 0
            outObject = sLeft(outObject, i - 1) & " \par " & sRight(outObject, Len(outObject) - i - 1)
            i = InStr(outObject, vbNewLine)
        Loop

        ' Runs after the pair pass, so it replaces each remaining lone CR and skips only one
        ' character. E.g. "A" CR "B" has length 3 and i = 2, so the counts passed are 1 and 1.
        i = InStr(outObject, vbCr)
        Do While i > 0
            outObject = sLeft(outObject, i - 1) & " \par " & sRight(outObject, Len(outObject) - i)
            i = InStr(outObject, vbCr)
        Loop
        ' The result is empty when no branch matched, no base row was found, or the selected value
        ' was empty.
        Return outObject
    End Function
End Class
