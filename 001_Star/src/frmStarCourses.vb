' Maintains courses and their students' results: a course list loads from [Courses], and clicking
' a course fills sDetails and the detail boxes, then rebuilds the standards, other-assessment and
' student grids in that order, because the student grid takes its result columns from the first
' two. Detail boxes and check boxes each save one field through save_course as focus leaves or
' text changes; bSetting holds these saves off while show_details fills the boxes, and sDatain
' keeps the value each box or cell had on entry. In the student grid, LeaveCell checks and saves a
' single result, date or comment. A right-click on a name removes or edits that enrolment, and a
' right-click on a column heading fills the whole column. Students are attached from a school list
' read once into lstHold and filtered by year, and currid is -999 for an unsaved course, 0 when
' none is loaded and the [Courses] ID otherwise.
Partial Public Class frmStarCourses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sDatain is set by RowColChange and the GotFocus handler, so LeaveCell and the LostFocus
    ''' handlers can tell whether text changed and can put the old text back when they refuse it.
    ''' sFillDate is the date written beside a newly entered result: it starts blank, becomes
    ''' today's date on first use, and a column fill replaces it with the date entered there.
    ''' </summary>
    Dim sDatain, sFillDate As String
    ''' <summary>
    ''' Student detail cells in columns 1-7 may be typed over only while this is True; LeaveCell
    ''' sets it back to False after every cell it handles, so any permission lasts for one cell
    ''' only.
    ''' </summary>
    Dim bAdded As Boolean
    ''' <summary>
    ''' Widths for student-grid columns 0-7; the zeros keep the enrolment ID and student ID hidden,
    ''' and cmdHideDetails and show_school_students restore detail widths from here.
    ''' </summary>
    Dim iStudentwidths() As Integer = {0, 0, 160, 40, 50, 90, 80, 80}

    ''' <summary>
    ''' Checks the cell just left against sDatain and then reverts it, deletes or blanks the stored
    ''' result, or fills sRDetails for one save_result call at the end. sRDetails slots are 1
    ''' student ID, 2 code from row 0, 3 version from row 1, 4 result and 6 date; slot 5 is never
    ''' set here.
    ''' </summary>
    Private Sub grdStudents_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdStudents.LeaveCell
        Dim ash As String
        Dim i As Integer
        'result details
        ReDim sRDetails(6)
        Dim bSaverequired As Boolean = False
        ' Other-assessment columns carry the type "Y/N/X" and are saved with a blank version; a
        ' standard column, typed for example "A/N/M/X/Y", keeps the version from header row 1.
        sRDetails(1) = grdStudents.Cell(e.Row, 1).Text
        If grdStudents.Cell(2, e.Col).Text = "Y/N/X" Then
            sRDetails(2) = grdStudents.Cell(0, e.Col).Text
            sRDetails(3) = ""
        Else
            sRDetails(2) = grdStudents.Cell(0, e.Col).Text
            sRDetails(3) = grdStudents.Cell(1, e.Col).Text
        End If
        bSaverequired = False
        ' Rows 0-2 are headings, so only student rows are handled, and only when the text now
        ' differs from the text on entry.
        If e.Row > 2 And sDatain <> grdStudents.Cell(e.Row, e.Col).Text Then 'changed the result
            ' Column 0 lies outside this test, and the Comment column is handled further down.
            If e.Col > 0 And e.Col < 8 Then 'Student details 
                If bAdded = False Then
                    MsgBox("Right-click on a student name to make a detail change.")
                    grdStudents.Cell(e.Row, e.Col).Text = sDatain
                    Exit Sub
                End If
            End If
            ' A row with no name is not an enrolment, so nothing is stored and the typed text is
            ' dropped.
            If Trim(grdStudents.Cell(e.Row, 2).Text) = "" Then
                MsgBox("No student")
                grdStudents.Cell(e.Row, e.Col).Text = sDatain
            ElseIf grdStudents.Cell(1, e.Col).Text = "Comment" Then
                ' The Comment column is recognised by its row-1 heading; its text goes into
                ' sSDetails(10), and save_enrolment writes [Comment] for the enrolment ID in
                ' column 0.
                sSDetails(10) = grdStudents.Cell(e.Row, e.Col).Text
                Dim WDAl As New DORLERABase
                WDAl.save_enrolment(Val(grdStudents.Cell(e.Row, 0).Text), "[Comment]")
                WDAl.Dispose()
            ElseIf Trim(grdStudents.Cell(e.Row, e.Col).Text) = "" Then
                'is it a score or a date
                If grdStudents.Cell(2, e.Col).Text <> "Date" Then
                    ' A cleared cell is taken as a request to delete. MsgBox style 4 shows Yes and
                    ' No buttons and returns 6 for Yes: Yes deletes the [Results] row, and No puts
                    ' the old text back.
                    i = MsgBox("Remove this result?", 4)
                    If i = 6 Then
                        sRDetails(4) = ""
                        sRDetails(6) = ""
                        ' Clearing a result also clears its date cell to the right and drops the
                        ' pink marking of an X.
                        grdStudents.Cell(e.Row, e.Col + 1).Text = ""
                        grdStudents.Cell(e.Row, e.Col).BackColor = Color.White
                        Dim WDAl As New DORLERABase
                        Dim s(4) As String
                        ' The delete matches on the student ID and the code; the student ID goes
                        ' through Val so it is numeric, and single quotes in the code are doubled
                        ' to keep the SQL string well formed.
                        s(0) = "Delete * from [Results] where [Student ID] = "
                        s(1) = CStr(Val(sRDetails(1)))
                        s(2) = " and [Code] = '"
                        s(3) = Replace(sRDetails(2), "'", "''")
                        s(4) = "'"
                        ash = s(0) + s(1) + s(2) + s(3) + s(4)
                        WDAl.update(ash)
                        WDAl.Dispose()
                    Else
                        grdStudents.Cell(e.Row, e.Col).Text = sDatain
                    End If
                Else
                    ' In a date column the same Yes/No question nulls only [Date], leaving the
                    ' result in place.
                    i = MsgBox("Remove this date?", 4)
                    If i = 6 Then
                        ' A date column's version and result sit in the result column to its left.
                        sRDetails(3) = grdStudents.Cell(1, e.Col - 1).Text
                        sRDetails(4) = grdStudents.Cell(e.Row, e.Col - 1).Text
                        sRDetails(6) = ""
                        Dim WDAl As New DORLERABase
                        Dim s(4) As String
                        s(0) = "Update [Results] set [Date] = Null where [Student ID] = "
                        s(1) = CStr(Val(sRDetails(1)))
                        s(2) = " and [Code] = '"
                        s(3) = Replace(sRDetails(2), "'", "''")
                        s(4) = "'"
                        ash = s(0) + s(1) + s(2) + s(3) + s(4)
                        WDAl.update(ash)
                        WDAl.Dispose()
                    Else
                        grdStudents.Cell(e.Row, e.Col).Text = sDatain
                        ' Refusing to remove a date also clears sFillDate, so the next result
                        ' entered gets today's date again.
                        sFillDate = ""
                    End If
                End If
            Else
                ' Entries are upper-cased before checking, so a typed "a" is accepted as "A".
                grdStudents.Cell(e.Row, e.Col).Text = UCase(grdStudents.Cell(e.Row, e.Col).Text)
                If grdStudents.Cell(2, e.Col).Text <> "Date" Then
                    ' Other-assessment columns, whose type starts "Y/N", accept only N, Y or X;
                    ' standard columns go to the wider check below.
                    If sLeft(grdStudents.Cell(2, e.Col).Text, 3) = "Y/N" Then
                        ' InStr returns 0 when the text is not found within "NXY". For example,
                        ' "Y" gives 3 and is accepted, while "A" gives 0 and is refused.
                        If InStr("NXY", grdStudents.Cell(e.Row, e.Col).Text) = 0 Then
                            MsgBox("Result must be " & vbCr & "  N = Not passed" & vbCr & "  Y = Passed" & vbCr & "  X = Not taking")
                            grdStudents.Cell(e.Row, e.Col).Text = sDatain
                        Else
                            ' X means not taking and is shown pink; any other accepted result sets
                            ' the cell back to white.
                            If grdStudents.Cell(e.Row, e.Col).Text = "X" Then
                                grdStudents.Cell(e.Row, e.Col).BackColor = Color.Pink
                            Else
                                grdStudents.Cell(e.Row, e.Col).BackColor = Color.White
                            End If
                            ' The date cell to the right is filled only when it is blank, using
                            ' sFillDate or, when that is unset, today's date as dd/MM/yyyy. An
                            ' existing date is kept, and it is that date which is saved.
                            If sFillDate = "" Then sFillDate = Format(Today, "dd/MM/yyyy")
                            If grdStudents.Cell(e.Row, e.Col + 1).Text = "" Then
                                grdStudents.Cell(e.Row, e.Col + 1).Text = sFillDate
                            End If
                            sRDetails(4) = grdStudents.Cell(e.Row, e.Col).Text
                            sRDetails(6) = grdStudents.Cell(e.Row, e.Col + 1).Text
                            bSaverequired = True
                        End If
                    Else
                        ' Only the first letter is kept, so "NE" becomes "N" before the check.
                        If Len(grdStudents.Cell(e.Row, e.Col).Text) > 1 Then 'e.g. NE
                            grdStudents.Cell(e.Row, e.Col).Text = sLeft(grdStudents.Cell(e.Row, e.Col).Text, 1)
                        End If
                        ' Standards accept A, N, X, M and Y, and also E when the site name starts
                        ' with the prefix tested here; setup_grdstudents applies the same rule to
                        ' the column type.
                        If (InStr("ANXMY", grdStudents.Cell(e.Row, e.Col).Text) = 0 And sLeft(LCase(sSitename), 6) <> "oakdal") Or (InStr("ANXMEY", grdStudents.Cell(e.Row, e.Col).Text) = 0 And sLeft(LCase(sSitename), 6) = "oakdal") Then
                            MsgBox("Result must be " & vbCr & "  N = Not achieved" & vbCr & "  A = Achieved" & vbCr & "  M = Merit (for particular units)" & vbCr & "  X = Not taking" & vbCr & "  Y = Failed to sit")
                            grdStudents.Cell(e.Row, e.Col).Text = sDatain
                        Else
                            If grdStudents.Cell(e.Row, e.Col).Text = "X" Then
                                grdStudents.Cell(e.Row, e.Col).BackColor = Color.Pink
                            Else
                                grdStudents.Cell(e.Row, e.Col).BackColor = Color.White
                            End If
                            If sFillDate = "" Then sFillDate = Format(Today, "dd/MM/yyyy")
                            If grdStudents.Cell(e.Row, e.Col + 1).Text = "" Then
                                grdStudents.Cell(e.Row, e.Col + 1).Text = sFillDate
                            End If
                            sRDetails(4) = grdStudents.Cell(e.Row, e.Col).Text
                            sRDetails(6) = grdStudents.Cell(e.Row, e.Col + 1).Text
                            bSaverequired = True
                        End If
                    End If
                Else
                    ' Date column: a parseable entry passes through nodots and is rewritten as
                    ' dd/MM/yyyy; anything else is refused and the old text is restored.
                    If IsDate(grdStudents.Cell(e.Row, e.Col).Text) Then
                        grdStudents.Cell(e.Row, e.Col).Text = nodots(grdStudents.Cell(e.Row, e.Col).Text)
                        grdStudents.Cell(e.Row, e.Col).Text = Format(CDate(grdStudents.Cell(e.Row, e.Col).Text), "dd/MM/yyyy")
                        ' The saved record takes its version and result from the result column on
                        ' the left, so a date typed beside a blank result is saved with a blank
                        ' result.
                        sRDetails(3) = grdStudents.Cell(1, e.Col - 1).Text
                        sRDetails(4) = grdStudents.Cell(e.Row, e.Col - 1).Text
                        sRDetails(6) = grdStudents.Cell(e.Row, e.Col).Text
                        bSaverequired = True
                    Else
                        MsgBox("Invalid Date")
                        grdStudents.Cell(e.Row, e.Col).Text = sDatain
                    End If
                End If
            End If
        End If
        ' One save covers whichever branch accepted an entry; save_result takes no arguments and
        ' is called only after sRDetails has been filled.
        If bSaverequired Then
            Dim WDAl As New DORLERABase
            WDAl.save_result()
            WDAl.Dispose()
        End If
        bAdded = False
    End Sub

    ''' <summary>
    ''' Handles right-clicks only. On a student's name it offers to remove or edit that enrolment;
    ''' on a heading cell of a result or date column it fills that column for every enrolled
    ''' student. MouseRow and MouseCol are -1 outside the cells.
    ''' </summary>
    Private Sub grdStudents_MouseDown(ByVal Sender As Object, ByVal e As MouseEventArgs) Handles grdStudents.MouseDown
        Dim bCorrect, bAsked As Boolean
        Dim i, j, yy, z As Integer
        Dim k, l, m As Long
        Dim ash, sData, st As String
        Dim bFillColumn As Boolean
        m = grdStudents.MouseRow
        l = grdStudents.MouseCol
        If m > -1 And l > -1 Then
            ' Column 2 holds the "Family, First names" text, and student rows start at row 3.
            If e.Button = Windows.Forms.MouseButtons.Right And m > 2 And l = 2 Then 'student
                If "" & grdStudents.Cell(m, l).Text <> "" Then
                    ' Style 3 shows Yes, No and Cancel. Yes (6) removes the student, No (7) opens
                    ' the details editor, and Cancel (2) falls to the final Else and shows the
                    ' "Not a valid student entry" message.
                    i = MsgBox("Remove " & grdStudents.Cell(m, l).Text & " from this course?" & vbCr & "This will also change any results to 'Not taking'" & vbCr & "Reply = Yes" & vbCr & vbCr & "Edit the student's details?" & vbCr & "Reply = No", 3)
                    If i = 6 Then 'remove the student from the course
                        ' Every non-blank cell from column 3 on is treated as a result and deleted
                        ' by student ID together with the code and version from heading rows 0 and
                        ' 1. Each delete opens and closes its own connection.
                        For j = 3 To grdStudents.Cols - 1
                            If grdStudents.Cell(m, j).Text <> "" Then 'remove the student's result
                                Dim WDAl As New DORLERABase
                                WDAl.OpenConnection()
                                WDAl.SQL = "Delete * from [Results] where [Student Id] = " & Val(grdStudents.Cell(m, 1).Text) & " and [Code] = '" & Replace(grdStudents.Cell(0, j).Text, "'", "''") & "' and [Version] = '" & Replace(grdStudents.Cell(1, j).Text, "'", "''") & "'"
                                WDAl.InitialiseCommand()
                                k = WDAl.Command.ExecuteNonQuery()
                                WDAl.CloseConnection()
                                WDAl.Dispose()
                            End If
                        Next
                        Dim lStudentid As Long
                        lStudentid = Val(grdStudents.Cell(m, 1).Text)
                        Dim DORLERA As New DORLERABase
                        DORLERA.OpenConnection()
                        ' The enrolment row is deleted by the ID in column 0; then the grid row is
                        ' removed and the student count is recalculated.
                        DORLERA.SQL = "Delete * from [Student courses] where [ID] = " & Val(grdStudents.Cell(m, 0).Text)
                        DORLERA.InitialiseCommand()
                        k = DORLERA.Command.ExecuteNonQuery()
                        DORLERA.CloseConnection()
                        DORLERA.Dispose()
                        grdStudents.RemoveItem(m)
                        update_caption()
                    ElseIf i = 7 Then 'change student details
                        sData = grdStudents.Cell(m, 2).Text
                        ' The name is split at the first comma: "Smith, Jo" gives z = 6, the
                        ' family part "Smith" and, after trimming, "Jo". A name with no comma
                        ' skips the editor.
                        z = InStr(sData, ",")
                        If z > 0 Then
                            frmStarName.sFname = sLeft(sData, z - 1)
                            frmStarName.sFirstnames = Trim(sRight(sData, Len(sData) - z))
                            frmStarName.sYearhere = grdStudents.Cell(m, 3).Text
                            frmStarName.sGender = grdStudents.Cell(m, 4).Text
                            frmStarName.sEthnicity = grdStudents.Cell(m, 5).Text
                            frmStarName.sNSID = grdStudents.Cell(m, 6).Text
                            frmStarName.sDateofBirth = grdStudents.Cell(m, 7).Text
                            ' The editor is the default instance of frmStarName. Its public fields
                            ' are loaded before ShowDialog and read back from the same fields when
                            ' bOK is set.
                            frmStarName.setup(0)
                            frmStarName.ShowDialog()
                            If frmStarName.bOK Then
                                ' bFillColumn is reused here as a "something changed" flag and is
                                ' set when any returned field differs from the grid.
                                bFillColumn = False
                                If frmStarName.sFname <> sLeft(sData, z - 1) Then bFillColumn = True
                                If frmStarName.sFirstnames <> Trim(sRight(sData, Len(sData) - z)) Then bFillColumn = True
                                If frmStarName.sYearhere <> grdStudents.Cell(m, 3).Text Then bFillColumn = True
                                If frmStarName.sGender <> grdStudents.Cell(m, 4).Text Then bFillColumn = True
                                If frmStarName.sEthnicity <> grdStudents.Cell(m, 5).Text Then bFillColumn = True
                                If frmStarName.sNSID <> grdStudents.Cell(m, 6).Text Then bFillColumn = True
                                If frmStarName.sDateofBirth <> grdStudents.Cell(m, 7).Text Then bFillColumn = True
                                ' An empty sFname abandons the whole edit, even when other fields
                                ' changed.
                                If frmStarName.sFname = "" Then
                                    MsgBox("Woops - no first name specified - changes abandoned")
                                    frmStarName.Close()
                                    Exit Sub
                                End If
                                If bFillColumn = True Then 'changes have been made
                                    sSDetails(3) = frmStarName.sFname
                                    sSDetails(4) = frmStarName.sFirstnames
                                    sSDetails(5) = frmStarName.sYearhere
                                    sSDetails(6) = frmStarName.sGender
                                    sSDetails(7) = frmStarName.sEthnicity
                                    sSDetails(8) = frmStarName.sNSID
                                    sData = frmStarName.sDateofBirth
                                    ' A date of birth that parses is stored as dd/MM/yyyy;
                                    ' anything else is stored as typed.
                                    If IsDate(sData) Then
                                        sData = Format(CDate(sData), "dd/MM/yyyy")
                                    End If
                                    sSDetails(9) = sData
                                    frmStarName.sDateofBirth = sData
                                    Dim WDAl As New DORLERABase
                                    ' sSDetails(3)-(9) are filled before save_enrolment, which
                                    ' gets the enrolment ID and the list of fields to write; the
                                    ' grid row is updated only after that.
                                    WDAl.save_enrolment(Val(grdStudents.Cell(m, 0).Text), "[Family name],[First names],[Year],[Gender],[Ethncity],[NSID],[DOB]")
                                    WDAl.Dispose()
                                    grdStudents.Cell(m, 2).Text = frmStarName.sFname & ", " & frmStarName.sFirstnames
                                    grdStudents.Cell(m, 3).Text = frmStarName.sYearhere
                                    grdStudents.Cell(m, 4).Text = frmStarName.sGender
                                    grdStudents.Cell(m, 5).Text = frmStarName.sEthnicity
                                    grdStudents.Cell(m, 6).Text = frmStarName.sNSID
                                    grdStudents.Cell(m, 7).Text = frmStarName.sDateofBirth
                                End If
                            End If
                        End If
                        frmStarName.Close()
                    Else
                        MsgBox("Not a valid student entry")
                    End If
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right And m < 3 And l > 7 And l < grdStudents.Cols - 1 Then 'result column
                ' Reached by a right-click in heading rows 0-2 of a column from 8 up to, but not
                ' including, the Comment column; the type in row 2 decides between a result fill
                ' and a date fill.
                If grdStudents.Cell(2, l).Text <> "Date" Then 'not a date column
                    ' sData becomes the list of allowed letters shown in prompts and error
                    ' messages; a type containing "Y/N" marks an other-assessment column.
                    sData = grdStudents.Cell(2, l).Text
                    If InStr(sData, "Y/N") > 0 Then
                        sData = "Y, N or X"
                    Else
                        If sLeft(LCase(sSitename), 6) = "oakdal" Then
                            sData = "N, A, M, E, X or Y"
                        Else
                            sData = "N, A, M, X or Y"
                        End If
                    End If
                    ash = InputBox("Fill the column with " & sData & vbCr & vbCr & "N.B. You cannot overwrite existing X results" & vbCr & vbCr & "Enter the required result below", "Fill column with ...")
                    ash = Trim(UCase(ash))
                    ' An empty reply, as from Cancel, matches no branch and does nothing; a reply
                    ' longer than one letter is refused.
                    If Len(ash) = 1 Then
                        ' E is accepted only when the site-name prefix test passes, matching the
                        ' single-cell check in LeaveCell.
                        If InStr("NAMYX", ash) > 0 Or (InStr("NAMEYX", ash) > 0 And sLeft(LCase(sSitename), 6) = "oakdal") Then
                            ' The letter must also appear in the column's own type string. So "A"
                            ' is refused for a "Y/N/X" column, while "Y" is accepted for both
                            ' kinds.
                            If InStr(grdStudents.Cell(2, l).Text, ash) > 0 Then
                                ' The date prompt defaults to today. An unparseable date is
                                ' reported and dropped, and the results are then saved without a
                                ' date.
                                st = InputBox("Fill the column with date passed too", "Fill column with ...", Format(Today, "dd/MM/yyyy"))
                                st = Trim(UCase(st))
                                If IsDate(st) Then
                                    st = nodots(st)
                                    st = Format(CDate(st), "dd/MM/yyyy")
                                    sFillDate = st
                                Else
                                    MsgBox("Invalid date (" & st & ") - omitted")
                                    st = ""
                                End If
                                bCorrect = True
                                bFillColumn = False
                                'need to check that no results have been entered
                                For i = 3 To grdStudents.Rows - 1
                                    ' First pass: finds whether any enrolled row (enrolment ID
                                    ' above 0) already holds a result other than X.
                                    If Val(grdStudents.Cell(i, 0).Text) > 0 And grdStudents.Cell(i, l).Text <> "X" And grdStudents.Cell(i, l).Text <> "" Then
                                        bFillColumn = True
                                    End If
                                Next
                                'check if results have been entered
                                bCorrect = False
                                ' bCorrect ends up True only when the user agrees to overwrite.
                                ' bAsked is local and starts False, so this question is asked at
                                ' most once per fill.
                                If bFillColumn = True AndAlso bAsked = False Then
                                    bAsked = True
                                    j = MsgBox("Overwrite existing results (except 'X' results)?", 4)
                                    If j = 6 Then
                                        bCorrect = True
                                    End If
                                End If
                                Me.Cursor = Cursors.WaitCursor
                                ' Second pass: X results are never touched, blank cells are always
                                ' filled, and an existing different result is replaced only with
                                ' consent and only by a better one.
                                For i = 3 To grdStudents.Rows - 1
                                    If Val(grdStudents.Cell(i, 0).Text) > 0 And grdStudents.Cell(i, l).Text <> "X" Then
                                        If (grdStudents.Cell(i, l).Text = "" Or grdStudents.Cell(i, l).Text <> ash) Then ' student present on course, result empty or different
                                            bFillColumn = False
                                            If grdStudents.Cell(i, l).Text = "" Then
                                                bFillColumn = True 'no result
                                            ElseIf bCorrect Then 'only overwrite when the new result is better than the existing result
                                                ' Rank is the position in "YNAME": Y 1, N 2, A 3, M
                                                ' 4, E 5. Filling with A replaces N (3 > 2) but
                                                ' keeps M (3 < 4); filling with X gives 0, so X only
                                                ' ever fills blank cells.
                                                yy = InStr("YNAME", grdStudents.Cell(i, l).Text) 'existing result
                                                z = InStr("YNAME", ash) 'new result
                                                If z > yy Then bFillColumn = True 'new result is better
                                            End If
                                            If bFillColumn = True Then
                                                ReDim sRDetails(6)
                                                sRDetails(1) = grdStudents.Cell(i, 1).Text
                                                sRDetails(2) = grdStudents.Cell(0, l).Text
                                                ' Other-assessment results are saved with a blank
                                                ' version, as in LeaveCell.
                                                If sData = "Y, N or X" Then
                                                    sRDetails(3) = ""
                                                Else
                                                    sRDetails(3) = grdStudents.Cell(1, l).Text
                                                End If
                                                sRDetails(4) = ash
                                                sRDetails(6) = st
                                                Dim WDAl As New DORLERABase
                                                WDAl.save_result()
                                                WDAl.Dispose()
                                                grdStudents.Cell(i, l).Text = ash
                                                If ash = "X" Then
                                                    grdStudents.Cell(i, l).BackColor = Color.Pink
                                                Else
                                                    grdStudents.Cell(i, l).BackColor = Color.White
                                                End If
                                                ' A valid fill date is written beside each changed
                                                ' result, replacing any date already there; rows
                                                ' left unchanged keep their dates.
                                                If st <> "" Then grdStudents.Cell(i, l + 1).Text = st
                                            End If
                                        End If
                                    End If
                                Next
                                Me.Cursor = Cursors.Arrow
                            Else
                                MsgBox("Invalid entry" & vbCr & "Select from : " & sData)
                            End If
                        Else
                            MsgBox("Invalid entry" & vbCr & "Select from : " & sData)
                        End If
                    ElseIf Len(ash) > 1 Then
                        MsgBox("Invalid entry" & vbCr & "Select from : " & sData)
                    End If
                Else 'date column
                    ' Date-column fill: the date chosen also becomes sFillDate for later single
                    ' entries.
                    ash = InputBox("Fill the column with date passed", "Fill column with ...", Format(Today, "dd/MM/yyyy"))
                    ash = Trim(UCase(ash))
                    If IsDate(ash) Then
                        ash = nodots(ash)
                        ash = Format(CDate(ash), "dd/MM/yyyy")
                        sFillDate = ash
                        bCorrect = True
                        bFillColumn = False
                        'need to check that no dates have been entered
                        For i = 3 To grdStudents.Rows - 1
                            ' Marks whether any enrolled row already has a date, which decides
                            ' whether the overwrite question is asked.
                            If Val(grdStudents.Cell(i, 0).Text) > 0 And grdStudents.Cell(i, l).Text <> "" Then
                                bFillColumn = True
                            End If
                        Next
                        If bFillColumn = True AndAlso bAsked = False Then
                            bAsked = True
                            j = MsgBox("Overwrite existing dates?", 4)
                            If j <> 6 Then
                                bCorrect = False
                            End If
                        End If
                        Me.Cursor = Cursors.WaitCursor
                        For i = 3 To grdStudents.Rows - 1
                            ' Only rows whose result column on the left holds a result other than
                            ' X and whose date cell is blank get the date. Each is saved through
                            ' save_result together with the result from the left-hand column.
                            If Val(grdStudents.Cell(i, 0).Text) > 0 And grdStudents.Cell(i, l - 1).Text <> "X" And grdStudents.Cell(i, l - 1).Text <> "" And grdStudents.Cell(i, l).Text = "" Then 'result present, date column blank
                                ReDim sRDetails(6)
                                sRDetails(1) = grdStudents.Cell(i, 1).Text
                                sRDetails(2) = grdStudents.Cell(0, l).Text
                                sRDetails(3) = grdStudents.Cell(1, l).Text
                                sRDetails(4) = grdStudents.Cell(i, l - 1).Text
                                sRDetails(6) = ash
                                Dim WDAl As New DORLERABase
                                WDAl.save_result()
                                WDAl.Dispose()
                                grdStudents.Cell(i, l).Text = ash
                            End If
                        Next
                        Me.Cursor = Cursors.Arrow
                    Else
                        ' An empty reply, as from Cancel, is silent; any other unparseable text is
                        ' reported.
                        If ash <> "" Then MsgBox("Invalid date")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The course list is filled first; then clear_course sets up empty detail boxes and grids with
    ''' no course selected.
    ''' </summary>
    Private Sub frmStarCourses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_courses()
        clear_course()
    End Sub

    ' Puts the buttons 5 pixels above the panel's bottom, stacks the other controls upwards from
    ' them and stretches cFill down to the lowest of those.
    Private Sub fit_panel(ByVal pnl As Panel, ByVal cFill As Control, ByVal cStack() As Control, ByVal ParamArray cButtons() As Control)
        ' All buttons share the first button's height and top, and each stacked control sits 4
        ' pixels above the one below it with equal left and right margins. For example, on a panel
        ' 400 high with 23-pixel buttons, the buttons go at 372, a 17-pixel label at 351, and
        ' cFill ends at 347.
        Dim iTop As Integer = pnl.Height - cButtons(0).Height - 5
        For Each c As Control In cButtons
            c.Top = iTop
        Next
        For Each c As Control In cStack
            iTop = iTop - c.Height - 4
            c.Top = iTop
            c.Width = Math.Max(20, pnl.Width - 2 * c.Left)
        Next
        cFill.Width = Math.Max(20, pnl.Width - 2 * cFill.Left)
        cFill.Height = Math.Max(20, iTop - cFill.Top - 4)
    End Sub

    Private Sub Panel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.Resize
        fit_panel(Panel3, grdCourses, New Control() {lblCancelled}, cmdAddcourse, cmdDuplicate, cmdDelcourse)
    End Sub

    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        fit_panel(Panel2, grdSelStudents, New Control() {lstSelStudents}, cmdSelect, cmdGoBack, cmdGoAway)
    End Sub

    Private Sub Panel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.Resize
        ' With nothing to stack, the students grid runs down to 4 pixels above the row of buttons.
        fit_panel(Panel4, grdStudents, New Control() {}, cmdAttach1, Button8, Button9, cmdHideDates, cmdHideDetails, cmdPrintGrid, cmdUpdateResults, cmdReturn)
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' The standards and other assessments fill the space below the course's details.
        TabControl3.SetBounds(0, Panel5.Height, Panel1.Width, Math.Max(20, Panel1.Height - Panel5.Height))
    End Sub

    Private Sub Panel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.Resize
        ' Keeps the student count 10 pixels in from the right edge, but never closer than 10
        ' pixels to cmdStandards.
        lblKidcount.Left = Math.Max(cmdStandards.Right + 10, Panel5.Width - lblKidcount.Width - 10)
    End Sub

    Private Sub grdCourses_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCourses.MouseClick
        Dim iRow As Integer = grdCourses.MouseRow
        ' Row 0 is the heading, and rows whose hidden ID is blank are skipped.
        If iRow > 0 Then
            If grdCourses.Cell(iRow, 0).Text <> "" Then show_course(iRow)
        End If
    End Sub

    Private Sub cmdAddcourse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddcourse.Click
        ' clear_course runs show_details, which sets currid to 0 from the empty sDetails(0), so
        ' -999 has to be set after it.
        clear_course()
        ' -999 marks a new course; it is saved once its title is entered.
        currid = -999
        TabControl2.SelectedIndex = 0
        txtTitle.Focus()
    End Sub

    ''' <summary>
    ''' The Click events of the comment and classes boxes also reset sDatain; sender is typed as
    ''' Object, so .Text is resolved late-bound.
    ''' </summary>
    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus, txtCode.GotFocus, txtStart.GotFocus, txtEnd.GotFocus, txtHours.GotFocus, txtComment.GotFocus, txtClasses.GotFocus, txtComment.Click, txtClasses.Click
        ' Keeps the text as it was on entering the box, to tell whether it changed.
        sDatain = sender.Text
    End Sub

    Private Sub txtTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTitle.KeyDown, txtCode.KeyDown, txtStart.KeyDown, txtEnd.KeyDown, txtHours.KeyDown
        ' Enter or Down moves to the next box and Up to the one before; leaving a box saves it.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            ' SelectNextControl moves forward unless the key is Up, through tab stops only,
            ' without nesting or wrapping. SuppressKeyPress keeps the key out of the box, and the
            ' focus move fires the LostFocus save.
            Panel5.SelectNextControl(sender, e.KeyCode <> Keys.Up, True, False, False)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.LostFocus
        ' Unchanged text saves nothing, and a title may not be blank, so the old one is put back.
        If txtTitle.Text = sDatain Then Exit Sub
        If txtTitle.Text = "" Then
            txtTitle.Text = sDatain
            Exit Sub
        End If
        sDetails(2) = txtTitle.Text
        Dim dorlera As New DORLERABase
        ' A new course (-999) writes the full field list, including the code from txtCode and Type
        ' "0" for current; a loaded course writes only [Title]; with currid 0 nothing is written.
        If currid = -999 Then
            ' A new course is saved with what has been entered so far.
            sDetails(1) = txtCode.Text
            sDetails(3) = "0"
            dorlera.save_course(currid, "[Title],[Code],[Type],[Start],[End],[Hours],[Comment],[CMClasses],[RecResults],[AttRecord],[RecCert],[EntResults],[Invoiced]")
        ElseIf currid > 0 Then
            dorlera.save_course(currid, "[Title]")
        End If
        dorlera.Dispose()
        ' sDatain and sOldTitle take the new title so a second LostFocus does not save again. The
        ' list is reloaded because it is sorted by title, and the course is shown again when
        ' load_courses finds its row.
        sDatain = txtTitle.Text
        sOldTitle = txtTitle.Text
        load_courses()
        If irowselected > 0 Then show_course(irowselected)
    End Sub

    Private Sub txtCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.LostFocus
        ' Taken before any MsgBox, because focus moving away and back resets sDatain through
        ' GotFocus. Nothing happens when the code is unchanged or no course is loaded.
        Dim sOld As String = sDatain
        If txtCode.Text = sOld Or currid = 0 Then Exit Sub
        ' A blank code, or one for which retrieve_field returns something from [Courses], is
        ' refused and the old code is restored.
        If Trim(txtCode.Text) = "" Or retrieve_field("Courses", "Code", "Code", txtCode.Text) <> "" Then
            MsgBox("The code '" & txtCode.Text & "' is blank or used by another course")
            txtCode.Text = sOld
            Exit Sub
        End If
        ' A new course (-999) is saved, with this code, once its title is entered.
        If currid < 0 Then Exit Sub
        sDetails(1) = txtCode.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Code]")
        dorlera.Dispose()
        ' The course's units, assessments and students are kept under its code.
        For Each sTable As String In New String() {"Course units", "Course Assessments", "Student courses"}
            dorlera = New DORLERABase
            dorlera.OpenConnection()
            ' OleDb parameters are positional, so values bind to the two "?" marks in the order
            ' added: the new code first, then the old one. The names passed are not used for
            ' matching.
            dorlera.SQL = "Update [" & sTable & "] set [Course ID] = ? where [Course ID] = ?"
            dorlera.InitialiseCommand()
            dorlera.Command.Parameters.AddWithValue("[Course ID]", txtCode.Text)
            dorlera.Command.Parameters.AddWithValue("[Old ID]", sOld)
            dorlera.Command.ExecuteNonQuery()
            dorlera.Dispose()
        Next
        ' Moving sDatain and sOldcode to the new code prevents a repeat save, and the reload shows
        ' the new code in the list.
        sDatain = txtCode.Text
        sOldcode = txtCode.Text
        load_courses()
        update_caption()
    End Sub

    ' Saves a course box that changed through save_course; a date that check_date refuses is put back
    ' (from sOld, as focus moving under the message box sets sDatain again).
    Private Sub txtStart_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStart.LostFocus, txtEnd.LostFocus, txtHours.LostFocus, txtHours.TextChanged, txtComment.TextChanged, txtClasses.TextChanged
        Dim tBox As TextBox = sender
        Dim sOld As String = sDatain
        ' i is the box's place in this array: 0 start, 1 end, 2 hours, 3 comment, 4 classes; only
        ' the first two are dates.
        Dim i As Integer = Array.IndexOf(New TextBox() {txtStart, txtEnd, txtHours, txtComment, txtClasses}, tBox)
        ' bSetting is True while show_details fills the boxes, so loading a course fires these
        ' events without saving anything.
        If bSetting Or tBox.Text = sDatain Then Exit Sub
        ' A blank date is allowed and saved blank; a non-blank one is replaced by what check_date
        ' returns, and an empty return means refused.
        If i < 2 And tBox.Text <> "" Then
            If check_date(tBox.Text) = "" Then
                tBox.Text = sOld
                Exit Sub
            End If
            tBox.Text = check_date(tBox.Text)
        End If
        ' Because TextChanged also runs this handler for hours, comment and classes, each
        ' keystroke saves, and sDatain moves on with the text so the next keystroke is compared
        ' with it.
        sDatain = tBox.Text
        ' Choose is 1-based, hence i + 1. For txtEnd (i = 1) this writes sDetails(5) and [End];
        ' for txtClasses (i = 4) it writes sDetails(27) and [CMClasses].
        sDetails(Choose(i + 1, 4, 5, 6, 7, 27)) = tBox.Text
        ' An unsaved new course (-999) keeps the value only in sDetails until txtTitle_LostFocus
        ' writes it with the other fields.
        If currid > 0 Then
            Dim dorlera As New DORLERABase
            dorlera.save_course(currid, Choose(i + 1, "[Start]", "[End]", "[Hours]", "[Comment]", "[CMClasses]"))
            dorlera.Dispose()
        End If
    End Sub

    Private Sub chkBools0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBools0.CheckedChanged, chkBools1.CheckedChanged, chkBools2.CheckedChanged, chkBools3.CheckedChanged, chkBools4.CheckedChanged
        If bSetting Then Exit Sub
        ' All five flags are copied whichever box changed, as "True" or "False" text, which
        ' show_details compares with "True" when loading.
        sDetails(22) = chkBools0.Checked.ToString
        sDetails(23) = chkBools1.Checked.ToString
        sDetails(24) = chkBools2.Checked.ToString
        sDetails(25) = chkBools3.Checked.ToString
        sDetails(31) = chkBools4.Checked.ToString
        If currid > 0 Then
            Dim dorlera As New DORLERABase
            dorlera.save_course(currid, "[RecResults],[AttRecord],[RecCert],[EntResults],[Invoiced]")
            dorlera.Dispose()
        End If
    End Sub

    Private Sub optCurrent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCurrent.CheckedChanged, optCancelled.CheckedChanged
        ' Switching fires CheckedChanged on both buttons, and only the one becoming checked acts.
        If bSetting Or Not sender.Checked Then Exit Sub
        ' [Type] is 0 for a current course and 1 for a cancelled one.
        sDetails(3) = IIf(optCancelled.Checked, "1", "0")
        If currid > 0 Then
            Dim dorlera As New DORLERABase
            dorlera.save_course(currid, "[Type]")
            dorlera.Dispose()
            ' The list is reloaded so the course's grey marking follows its new type.
            load_courses()
        End If
    End Sub

    Private Sub load_courses()
        Dim X As Integer
        Dim dt As New DataTable
        Dim dorlera As New DORLERABase
        With grdCourses
            ' ClearAll wipes the old rows' text and colours before the grid is cut back to one
            ' heading row; column 0 holds the hidden course ID.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 70
            .Column(2).Width = 200
            .Cell(0, 1).Text = "Code"
            .Cell(0, 2).Text = "Title"
            .Rows = 1
            ' irowselected stays -1 unless a row's ID matches sDetails(0), the loaded course, so
            ' callers can reselect that row after the reload.
            irowselected = -1
            dorlera.OpenConnection()
            dorlera.SQL = "Select [ID],[Code],[Title],[Type] from [Courses] order by [Title], [Code]"
            dorlera.InitialiseCommand()
            dorlera.InitialiseDataAdapter()
            dorlera.FillDataTable(dt)
            dorlera.Dispose()
            For X = 0 To dt.Rows.Count - 1
                .Rows = .Rows + 1
                ' Prefixing "" turns a database null into an empty string.
                .Cell(.Rows - 1, 0).Text = "" & dt.Rows(X)(0)
                .Cell(.Rows - 1, 1).Text = "" & dt.Rows(X)(1)
                .Cell(.Rows - 1, 2).Text = "" & dt.Rows(X)(2)
                ' Cancelled courses ([Type] = 1) stay in the list, greyed.
                If Val("" & dt.Rows(X)(3)) = 1 Then
                    .Cell(.Rows - 1, 1).BackColor = Color.LightGray
                    .Cell(.Rows - 1, 2).BackColor = Color.LightGray
                End If
                If .Cell(.Rows - 1, 0).Text = sDetails(0) Then irowselected = .Rows - 1
            Next
        End With
    End Sub

    Private Sub show_course(ByVal iRow As Integer)
        Dim i As Integer
        Dim dt As New DataTable
        Dim dorlera As New DORLERABase
        dorlera.OpenConnection()
        ' The ID comes from the hidden column 0 of the clicked row.
        dorlera.SQL = "Select * from [Courses] where [ID] = " & Val(grdCourses.Cell(iRow, 0).Text)
        dorlera.InitialiseCommand()
        dorlera.InitialiseDataAdapter()
        dorlera.FillDataTable(dt)
        dorlera.Dispose()
        ' When the course no longer exists, the previous details stay on screen.
        If dt.Rows.Count = 0 Then Exit Sub
        irowselected = iRow
        ReDim sDetails(100)
        ' sDetails takes the [Courses] columns by position, so its slot numbers follow the table's
        ' column order; at most 101 columns are copied.
        For i = 0 To Math.Min(dt.Columns.Count - 1, 100)
            sDetails(i) = "" & dt.Rows(0)(i)
        Next
        ' Slots 4 and 5 are the start and end dates, normalised to dd/MM/yyyy.
        For i = 4 To 5
            If IsDate(sDetails(i)) Then sDetails(i) = Format(CDate(sDetails(i)), "dd/MM/yyyy")
        Next
        ' show_details sets txtCode, which display_others and display_students filter by. Students
        ' come last because setup_grdstudents builds its result columns from the rows just put in
        ' grdStandards and grdOthers.
        show_details()
        display_standards()
        display_others()
        display_students()
    End Sub

    ' Copies sDetails() into the course's fields; the columns are those of save_course.
    Private Sub show_details()
        Dim i As Integer
        ' These arrays pair each cost box with sDetails slots 9-16 and each detail box with the
        ' slots listed in iDetail; the budget labels take slots 32-39.
        Dim iCost() As Integer = {9, 10, 11, 12, 13, 14, 15, 16}
        Dim iDetail() As Integer = {28, 17, 18, 29, 19, 30, 20, 21}
        Dim tCosts() As TextBox = {txtCosts0, txtCosts1, txtCosts2, txtCosts3, txtCosts4, txtCosts5, txtCosts6, txtCosts7}
        Dim tDetails() As TextBox = {txtDetails0, txtDetails1, txtDetails2, txtDetails3, txtDetails4, txtDetails5, txtDetails6, txtDetails7}
        Dim lBits() As Label = {lblBudbit0, lblBudbit1, lblBudbit2, lblBudbit3, lblBudbit4, lblBudbit5, lblBudbit6, lblBudbit7}
        ' bSetting holds the save handlers off while the boxes are filled; currid comes from slot
        ' 0, so an empty sDetails gives 0.
        bSetting = True
        currid = Val(sDetails(0))
        txtCode.Text = sDetails(1) : sOldcode = sDetails(1)
        txtTitle.Text = sDetails(2) : sOldTitle = sDetails(2)
        optCancelled.Checked = (Val(sDetails(3)) = 1)
        optCurrent.Checked = Not optCancelled.Checked
        txtStart.Text = sDetails(4)
        txtEnd.Text = sDetails(5)
        txtHours.Text = sDetails(6)
        txtComment.Text = sDetails(7)
        lblBudget.Text = sDetails(8)
        chkBools0.Checked = (sDetails(22) = "True")
        chkBools1.Checked = (sDetails(23) = "True")
        chkBools2.Checked = (sDetails(24) = "True")
        chkBools3.Checked = (sDetails(25) = "True")
        chkBools4.Checked = (sDetails(31) = "True")
        txtStudentIncome.Text = sDetails(26)
        txtClasses.Text = sDetails(27)
        For i = 0 To 7
            tCosts(i).Text = sDetails(iCost(i))
            tDetails(i).Text = sDetails(iDetail(i))
            lBits(i).Text = sDetails(32 + i)
        Next
        ' Recoveries are kept as "amount|details" (see txtCosts8_Click).
        i = InStr(sDetails(40), "|")
        ' For "150|Grant", i = 4 gives the amount "150" and the details "Grant".
        txtCosts8.Text = sLeft(sDetails(40), i - 1)
        txtDetails8.Text = sRight(sDetails(40), Len(sDetails(40)) - i)
        ' update_totals runs only after bSetting has been cleared.
        bSetting = False
        update_totals()
    End Sub

    Private Sub clear_course()
        ' An empty sDetails makes show_details blank every box and set currid to 0; the three
        ' grids are then reset to their headings.
        ReDim sDetails(100)
        show_details()
        setup_grdStandards()
        setup_grdOthers()
        setup_grdstudents()
        update_caption()
    End Sub

    Private Sub update_caption()
        Dim i, n As Integer
        ' Counts rows from 3 with an enrolment ID above 0, which are the enrolled students.
        For i = 3 To grdStudents.Rows - 1
            If Val(grdStudents.Cell(i, 0).Text) > 0 Then n = n + 1
        Next
        lblKidcount.Text = "Students : " & n
        lblStudents0.Text = txtTitle.Text & " (" & txtCode.Text & ")"
        If txtTitle.Text = "" Then
            Me.Text = "Courses"
        Else
            Me.Text = "Courses - " & txtTitle.Text & " (" & txtCode.Text & ")"
        End If
    End Sub

    Private Sub setup_grdOthers()
        Dim i As Integer
        Dim sHead() As String = {"", "Other assessment", "Code", "Provider", "Prov. code"}
        Dim iWidth() As Integer = {0, 250, 70, 150, 70}
        With grdOthers
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 5
            For i = 0 To 4
                .Column(i).Width = iWidth(i)
                .Cell(0, i).Text = sHead(i)
            Next
            ' Column 1 is a ComboBox cell type, and the grid keeps only its heading row after
            ' setup.
            .Column(1).CellType = FlexCell.CellTypeEnum.ComboBox
            .Rows = 1
        End With
    End Sub

    Private Sub display_others()
        Dim i, k As Integer
        Dim dt As New DataTable
        Dim dorlera As New DORLERABase
        bSetting = True
        setup_grdOthers()
        dorlera.OpenConnection()
        dorlera.SQL = "Select [ID],[Certificate],[Abbreviation],[Provider],[Code] from [Course Assessments] where [Course ID] = ? order by [ID]"
        dorlera.InitialiseCommand()
        ' [Course ID] in this table holds the course code, not the numeric [Courses] ID, which is
        ' why txtCode_LostFocus rewrites it when the code changes.
        dorlera.Command.Parameters.AddWithValue("[Course ID]", txtCode.Text)
        dorlera.InitialiseDataAdapter()
        dorlera.FillDataTable(dt)
        dorlera.Dispose()
        ' The row count is the heading plus the assessments plus ten blank rows for new entries.
        grdOthers.Rows = dt.Rows.Count + 11
        For k = 0 To dt.Rows.Count - 1
            For i = 0 To 4
                grdOthers.Cell(k + 1, i).Text = "" & dt.Rows(k)(i)
            Next
        Next
        bSetting = False
    End Sub

    ' Students grid: rows 0-2 hold code, version and result type ("Date" for a date column);
    ' columns 0-7 enrolment ID, student ID, name, year, gender, ethnicity, NSID, DOB, then a
    ' result and a date column for each standard and other assessment, and a last Comment column.
    Private Sub setup_grdstudents()
        Dim i, j As Integer
        ' For the site whose name starts with the tested prefix, standard results may also be E.
        Dim sType As String = "A/N/M/X/Y"
        Dim sHead() As String = {"", "", "Student", "Year", "Gender", "Ethnicity", "NSID", "DOB"}
        If sLeft(LCase(sSitename), 6) = "oakdal" Then sType = "A/N/M/E/X/Y"
        With grdStudents
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 8
            .Rows = 3
            For i = 0 To 7
                .Cell(0, i).Text = sHead(i)
                .Column(i).Width = iStudentwidths(i)
                ' Detail columns 3-7 start hidden when cmdHideDetails reads "Show Details", that
                ' is, while details are hidden.
                If i > 2 And cmdHideDetails.Text = "Show Details" Then .Column(i).Width = 0
            Next
            For j = 1 To grdStandards.Rows - 1
                ' Each standard with a code in column 1 adds a result/date pair, taking its
                ' version from column 2. Other assessments use their abbreviation from column 2, a
                ' blank version and the type "Y/N/X".
                If grdStandards.Cell(j, 1).Text <> "" Then add_result_columns(grdStandards.Cell(j, 1).Text, grdStandards.Cell(j, 2).Text, sType)
            Next
            For j = 1 To grdOthers.Rows - 1
                If grdOthers.Cell(j, 2).Text <> "" Then add_result_columns(grdOthers.Cell(j, 2).Text, "", "Y/N/X")
            Next
            ' LeaveCell recognises the final column by its row-1 heading "Comment".
            .Cols = .Cols + 1
            .Cell(1, .Cols - 1).Text = "Comment"
            .Column(.Cols - 1).Width = 200
        End With
    End Sub

    Private Sub add_result_columns(ByVal sCode As String, ByVal sVersion As String, ByVal sType As String)
        Dim i As Integer
        With grdStudents
            ' Both new columns get the code, version and type, and the second's type is then
            ' overwritten with "Date". The first standard therefore takes columns 8 and 9, and the
            ' next one 10 and 11.
            .Cols = .Cols + 2
            For i = .Cols - 2 To .Cols - 1
                .Cell(0, i).Text = sCode
                .Cell(1, i).Text = sVersion
                .Cell(2, i).Text = sType
                .Column(i).Width = 80
            Next
            .Cell(2, .Cols - 1).Text = "Date"
            ' A new date column starts hidden when dates are hidden.
            If cmdHideDates.Text = "Show Dates" Then .Column(.Cols - 1).Width = 0
        End With
    End Sub

    Private Sub display_students()
        Dim i, j, k As Integer
        Dim dt As New DataTable
        Dim dtR As DataTable
        Dim dorlera As New DORLERABase
        setup_grdstudents()
        dorlera.OpenConnection()
        ' Enrolment rows are read by position: 0 enrolment ID, 1 student ID, 3 and 4 the names,
        ' 5-9 the details shown in columns 3-7, and 10 the comment put in the last column.
        dorlera.SQL = "Select * from [Student courses] where [Course ID] = ? order by [Family name], [First names]"
        dorlera.InitialiseCommand()
        dorlera.Command.Parameters.AddWithValue("[Course ID]", txtCode.Text)
        dorlera.InitialiseDataAdapter()
        dorlera.FillDataTable(dt)
        dorlera.Dispose()
        With grdStudents
            For k = 0 To dt.Rows.Count - 1
                .Rows = .Rows + 1
                i = .Rows - 1
                .Cell(i, 0).Text = "" & dt.Rows(k)(0)
                .Cell(i, 1).Text = "" & dt.Rows(k)(1)
                .Cell(i, 2).Text = dt.Rows(k)(3) & ", " & dt.Rows(k)(4)
                For j = 3 To 7
                    .Cell(i, j).Text = "" & dt.Rows(k)(j + 2)
                Next
                .Cell(i, .Cols - 1).Text = "" & dt.Rows(k)(10)
                dorlera = New DORLERABase
                dorlera.OpenConnection()
                ' One query per student fetches all of that student's results. Each result is
                ' placed by matching its code with row 0 of the result columns, so codes not on
                ' this course are ignored.
                dorlera.SQL = "Select [Code],[Result],[Date] from [Results] where [Student ID] = ?"
                dorlera.InitialiseCommand()
                dorlera.Command.Parameters.AddWithValue("[Student ID]", Val(.Cell(i, 1).Text))
                dorlera.InitialiseDataAdapter()
                dtR = New DataTable
                dorlera.FillDataTable(dtR)
                dorlera.Dispose()
                For Each dr As DataRow In dtR.Rows
                    ' Result columns are 8, 10 and so on up to Cols-3, since Cols-2 is the last
                    ' date column and Cols-1 the Comment column. With two pairs, Cols is 13 and j
                    ' takes 8 and 10.
                    For j = 8 To .Cols - 3 Step 2
                        If .Cell(0, j).Text = "" & dr(0) Then
                            .Cell(i, j).Text = "" & dr(1)
                            If .Cell(i, j).Text = "X" Then .Cell(i, j).BackColor = Color.Pink
                            If IsDate("" & dr(2)) Then .Cell(i, j + 1).Text = Format(CDate(dr(2)), "dd/MM/yyyy")
                        End If
                    Next
                Next
            Next
        End With
        update_caption()
    End Sub

    Private Sub cmdViewstudents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewstudents.Click
        If txtTitle.Text = "" Then
            MsgBox("No course selected")
            Exit Sub
        End If
        ' The grid is laid out again, as standards or assessments may have changed.
        display_students()
        TabControl2.SelectedIndex = 1
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        TabControl2.SelectedIndex = 0
    End Sub

    Private Sub cmdUpdateResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdateResults.Click
        ' Rebuilds the student grid and its results from the database.
        display_students()
    End Sub

    Private Sub grdStudents_RowColChange(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.RowColChangeEventArgs) Handles grdStudents.RowColChange
        ' Keeps the cell text as it was on entering the cell, for LeaveCell.
        sDatain = grdStudents.Cell(e.Row, e.Col).Text
    End Sub

    Private Sub cmdHideDates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHideDates.Click
        Dim i As Integer
        ' The caption names the action on offer, so "Show Dates" means the dates are hidden now.
        If cmdHideDates.Text = "Hide Dates" Then cmdHideDates.Text = "Show Dates" Else cmdHideDates.Text = "Hide Dates"
        ' Date columns are 9, 11, ...; a date is shown again only beside a result column on view.
        For i = 9 To grdStudents.Cols - 2 Step 2
            If cmdHideDates.Text = "Show Dates" Then
                grdStudents.Column(i).Width = 0
            ElseIf grdStudents.Column(i - 1).Width > 20 Then
                grdStudents.Column(i).Width = 80
            End If
        Next
    End Sub

    Private Sub cmdHideDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHideDetails.Click
        Dim i As Integer
        If cmdHideDetails.Text = "Hide Details" Then cmdHideDetails.Text = "Show Details" Else cmdHideDetails.Text = "Hide Details"
        For i = 3 To 7
            ' Same convention as the dates button: "Show Details" means the details are hidden,
            ' and showing restores the widths from iStudentwidths.
            grdStudents.Column(i).Width = IIf(cmdHideDetails.Text = "Show Details", 0, iStudentwidths(i))
        Next
    End Sub

    ' The school's students, from selbetor.csv (KAMAR or The Edge) or MUSAC's cm.mdb as the
    ' Defaults CMPath (bKamar, sCMPath) says, go into lstHold as "ID|Family|First names|Year|Gender|Ethnicity|NSID|DOB".
    Private Sub load_school_students()
        Dim i As Integer
        Dim sLine As String
        Dim s() As String
        lstHold.Items.Clear()
        ' The school list comes either from the selbetor.csv export in the application folder or
        ' from cm.mdb under sCMPath; any other setting leaves lstHold empty after a message.
        If bKamar Or sCMPath = "KAMAR" Or sCMPath = "The Edge" Then
            If Dir(sApppath & "\selbetor.csv") = "" Then
                MsgBox("The export file 'selbetor.csv' cannot be found in the star folder.")
                Exit Sub
            End If
            ' Student lines: S,ID,NSID,Family name,First names,Year,DOB,...,13 age,14 gender,15 ethnicity
            i = FreeFile()
            FileOpen(i, sApppath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(i)
                sLine = sTidy(LineInput(i) & ",")
                s = Split(sLine, ",")
                ' Only lines whose first field is "S" and which split into more than 15 fields are
                ' kept; field 2 goes into the NSID place, and fields 13 and 14 into the gender and
                ' ethnicity places.
                If s(0) = "S" And s.Length > 15 Then lstHold.Items.Add(s(1) & "|" & s(3) & "|" & s(4) & "|" & s(5) & "|" & s(13) & "|" & s(14) & "|" & s(2) & "|" & s(6))
            Loop
            ' FileClose releases the file number taken from FreeFile.
            FileClose(i)
        ElseIf sCMPath <> "" And sCMPath <> "Neither" And sCMPath <> "Not using CM" Then
            ' MUSAC keeps one row per student: names, NSID and DOB in Cells1, the year level in
            ' Cells0 and gender and ethnicity as Enumerated entries in Cells4.
            Dim dt As New DataTable
            ' The Jet OLE DB connection to cm.mdb is used here only to list the students' row
            ' numbers.
            Dim cn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCMPath & "\cm.mdb;Jet OLEDB:Database Password=YOUR_MUSAC_PASSWORD")
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            ' Each [Cells1] row with a Col 1 entry counts as one student; its Row number becomes
            ' the ID and the key for each field lookup below.
            da.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT [Row] FROM [Cells1] WHERE [Col] = 1", cn)
            da.Fill(dt)
            da.Dispose()
            cn.Dispose()
            lblLoading.Visible = True
            ' The progress bar runs to the row count plus one and advances once per student, since
            ' every field is a separate lookup.
            pb1.Maximum = dt.Rows.Count + 1
            For i = 0 To dt.Rows.Count - 1
                pb1.Value = i + 1
                Dim r As Long = Val("" & dt.Rows(i)(0))
                lstHold.Items.Add(r & "|" & retrievexMUSAC(1, 1, r, "cm.mdb") & "|" & retrievexMUSAC(2, 1, r, "cm.mdb") & "|" & retrievexMUSAC(17, 0, r, "cm.mdb") & "|" _
                    & retrievexMUSAC(22, 4, r, "cm.mdb") & "|" & retrievexMUSAC(244, 4, r, "cm.mdb") & "|" & retrievexMUSAC(3, 1, r, "cm.mdb") & "|" & retrievexMUSAC(4, 1, r, "cm.mdb"))
            Next
            lblLoading.Visible = False
            pb1.Value = 0
        Else
            MsgBox("No student management system is set in Configuration (Defaults CMPath).")
        End If
    End Sub

    ' Fills grdSelStudents from lstHold with the students of the ticked years (all when none is ticked).
    Private Sub show_school_students()
        Dim i, j As Integer
        Dim s() As String
        Dim sYears As String = ""
        Dim chks() As CheckBox = {chk9, chk10, chk11, chk12, chk13, chk14}
        For i = 0 To 5
            ' Ticked years build a delimited string; for example, years 9 and 11 give "|9||11|". A
            ' student matches on "|" & year & "|", so year 1 could not match inside 11.
            If chks(i).Checked Then sYears = sYears & "|" & (i + 9) & "|"
        Next
        lstSelStudents.Items.Clear()
        With grdSelStudents
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 8
            .Rows = 1
            For i = 0 To 7
                .Column(i).Width = iStudentwidths(i)
                ' Choose is 1-based; the ID in column 0 is hidden by its zero width, and column 1
                ' is hidden just below.
                .Cell(0, i).Text = Choose(i + 1, "ID", "", "Student", "Year", "Gender", "Ethnicity", "NSID", "DOB")
            Next
            .Column(1).Width = 0
            For Each sItem As String In lstHold.Items
                s = Split(sItem, "|")
                ' Val reads the year's leading number, so a year text that does not start with
                ' digits gives 0 and is listed only when no year is ticked.
                If sYears = "" Or InStr(sYears, "|" & Val(s(3)) & "|") > 0 Then
                    .Rows = .Rows + 1
                    ' Column 0 holds the school ID, which cmdSelect compares with the student IDs
                    ' already on the course.
                    .Cell(.Rows - 1, 0).Text = s(0)
                    .Cell(.Rows - 1, 2).Text = s(1) & ", " & s(2)
                    For j = 3 To 7
                        .Cell(.Rows - 1, j).Text = s(j)
                    Next
                End If
            Next
        End With
    End Sub

    Private Sub cmdAttach0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAttach0.Click, cmdAttach1.Click
        ' Only a saved course (currid above 0) can take students, so a new course at -999 is
        ' refused too.
        If currid <= 0 Then
            MsgBox("No course selected")
            Exit Sub
        End If
        TabControl2.SelectedIndex = 0
        TabControl1.SelectedIndex = 3
        ' lstHold is read from its source only the first time, and later visits reuse it.
        If lstHold.Items.Count = 0 Then load_school_students()
        show_school_students()
    End Sub

    Private Sub chk9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk9.CheckedChanged, chk10.CheckedChanged, chk11.CheckedChanged, chk12.CheckedChanged, chk13.CheckedChanged, chk14.CheckedChanged
        show_school_students()
    End Sub

    Private Sub grdSelStudents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSelStudents.Click
        Dim k As Integer = grdSelStudents.MouseRow
        If k < 1 Then Exit Sub
        ' A chosen student is shown LightSkyBlue and listed in lstSelStudents; a second click undoes it.
        If grdSelStudents.Cell(k, 2).BackColor = Color.LightSkyBlue Then
            grdSelStudents.Cell(k, 2).BackColor = Color.White
            ' lstSelStudents holds display names only; the selection itself is carried by the cell
            ' colour, which cmdSelect reads.
            lstSelStudents.Items.Remove(grdSelStudents.Cell(k, 2).Text)
        Else
            grdSelStudents.Cell(k, 2).BackColor = Color.LightSkyBlue
            lstSelStudents.Items.Add(grdSelStudents.Cell(k, 2).Text)
        End If
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Dim i, j As Integer
        Dim l As Long
        Dim bOn As Boolean
        ' Rows are chosen by their LightSkyBlue name cell, and a student whose ID already appears
        ' in column 1 of grdStudents is not added again.
        For i = 1 To grdSelStudents.Rows - 1
            If grdSelStudents.Cell(i, 2).BackColor = Color.LightSkyBlue Then
                bOn = False
                For j = 3 To grdStudents.Rows - 1
                    If grdStudents.Cell(j, 1).Text = grdSelStudents.Cell(i, 0).Text Then bOn = True
                Next
                If Not bOn Then
                    ' sSDetails is rebuilt for each student: 1 ID, 2 course code, 3 family name, 4
                    ' first names, then 5-9 year, gender, ethnicity, NSID and DOB.
                    ReDim sSDetails(12)
                    ' A student with no ID gets one below 1000 from save_enrolment.
                    sSDetails(1) = "" & Val(grdSelStudents.Cell(i, 0).Text)
                    sSDetails(2) = txtCode.Text
                    j = InStr(grdSelStudents.Cell(i, 2).Text, ",")
                    sSDetails(3) = sLeft(grdSelStudents.Cell(i, 2).Text, j - 1)
                    sSDetails(4) = Trim(sRight(grdSelStudents.Cell(i, 2).Text, Len(grdSelStudents.Cell(i, 2).Text) - j))
                    For j = 3 To 7
                        sSDetails(j + 2) = grdSelStudents.Cell(i, j).Text
                    Next
                    ' l = -999 tells save_enrolment this is a new enrolment, and the field list
                    ' passed is empty.
                    l = -999
                    Dim WDAl As New DORLERABase
                    WDAl.save_enrolment(l, "")
                    WDAl.Dispose()
                End If
                ' Every chosen row is set back to white whether or not it was added, and the grid
                ' is then rebuilt from the database so new enrolments appear with their result
                ' columns.
                grdSelStudents.Cell(i, 2).BackColor = Color.White
            End If
        Next
        lstSelStudents.Items.Clear()
        display_students()
    End Sub

    Private Sub cmdGoBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoBack.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub cmdGoAway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoAway.Click
        ' Redrawing the list sets every name back to white and empties lstSelStudents, dropping
        ' the current selection.
        show_school_students()
    End Sub

    ''' <summary>
    ''' Shows again the rightmost hidden result column: i steps down through the date columns and
    ''' checks the result column at i - 1, and the date column is shown only when dates are not
    ''' hidden. At i = 7 the column on the left is NSID and row 2 of column 7 is blank, so detail
    ''' columns never match.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim i As Integer
        For i = grdStudents.Cols - 2 To 7 Step -2
            If grdStudents.Column(i - 1).Width <= 20 And grdStudents.Cell(2, i).Text <> "" Then
                If cmdHideDates.Text = "Hide Dates" Then
                    grdStudents.Column(i).Width = 80
                End If
                grdStudents.Column(i - 1).Width = 80
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides the leftmost column from 8 on that is at least 80 wide, together with the column to
    ''' its right, so a result and its date disappear together.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim i As Integer
        For i = 8 To grdStudents.Cols - 2
            If grdStudents.Column(i).Width >= 80 Then
                grdStudents.Column(i).Width = 0
                grdStudents.Column(i + 1).Width = 0
                Exit For
            End If
        Next

    End Sub
End Class
