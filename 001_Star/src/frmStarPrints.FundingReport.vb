' Builds a multi-section printed return in cpd1 and, in step with it, a CSV file for the same run.
' The sections come in a fixed order: the cover page, Part A course rows from ReturnsA, Part B
' rows from ReturnsB, Tables 1 and 2 from grdHold and the provider counters, Table 3 from
' grdHold2, the excluded-course list, the student outcomes, Table 6 and the financial record from
' the cTotals arrays, and per-category cost details queried from the Courses table. Each section
' reads its data right after the process_, calculate_, combine_ or accumulate_ call placed before
' it, so those calls must keep their position. The form-level counters, arrays and grids are reset
' at the start of every click. At the end, either the fault panel is shown or tab index 9 is
' selected.
Option Strict Off
Option Explicit On
Imports Star.StarPrints
Imports C1.C1PrintDocument

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the printed booklet and the CSV file in one pass. Every PrintLine(iK, ...) writes the CSV
    ''' in step with the rendered section, so reordering sections reorders the file as well.
    ''' </summary>
    Private Sub cmdGenerateFRF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGenerateFRF.Click
        '
        Dim DataTable3 As DataTable
        Dim DORLERATitles As DORLERABase
        Dim sStrand1 As String
        Dim sStrand As String
        Dim sACol3 As String
        Dim sBCol3 As String
        Dim sBCol2 As String
        Dim sOutLine As String
        Dim sOutLinep As String
        Dim sPrint As String
        Dim sProvider As String
        Dim sProvider_code As String
        Dim sTemp As String
        Dim sHeading As String
        Dim sSq As String
        Dim sSq1 As String
        Dim line As String
        Dim sSitename2 As String
        Dim vResult As Single
        Dim vPercent As Single
        Dim vSchool As Single
        Dim vTotal As Single
        ' sTotal is a Single, not a string; in Part E it holds each category's overhead amount
        ' taken from cTotalsC.
        Dim sTotal As Single
        Dim bEnd As Boolean
        Dim bWarning As Boolean
        Dim bstrandNetStudents As Boolean
        Dim iK As Integer
        Dim iJ As Integer
        Dim iAstart As Integer
        Dim iKey As Integer
        Dim iNoness As Integer
        Dim iOrgpage As Integer
        Dim iStart As Integer
        Dim iFirstcolon As Integer
        Dim iPipe As Integer
        Dim iii As Integer
        Dim iH As Integer
        Dim i, j As Integer
        Dim jJ As Integer
        Dim vV As Integer
        Dim iHii As Integer
        Dim iW As Integer
        Dim ilines As Long
        '
        iPurpose = 0
        iStudentsA = 0
        iStudentsB = 0
        iNetProviders = 0
        iStudents = 0
        iNetstudents = 0
        iSchoolprovided = 0
        iNonschoolprovided = 0
        '
        iNounits = 0
        iFaults = 0
        sNetstudents = "|"
        ' ReDim without Preserve throws away the previous run's Part B rows and gives an empty
        ' array with row indices 0 to 400. An index above 400 in either dimension bound throws.
        ReDim ReturnsB(28, 400)
        ' Clearing grdHold2 keeps the earlier run's values out of the Table 3 rows, which read
        ' grdHold2 rows 3 to 11.
        grdHold2.Range(0, 0, grdHold2.Rows - 1, grdHold2.Cols - 1).ClearAll()
        grpFaults2.Visible = False
        grpProgress.Visible = True
        ' The progress dot moves through Top 28, 52, 76, 100 and 124, first at Left 10 and then at
        ' Left 212, as the stages finish. Refresh repaints the group at once because this handler
        ' keeps the UI thread busy until the end.
        picDot.Left = 10
        picDot.Top = 28
        grpProgress.Refresh()
        check_duplicates()
        ' Indices 0 to 20 of all three totals arrays are reset. Table 6, the financial record and
        ' Part E later read indices 8 to 15 after accumulate_CTotals has been called.
        For iii = 0 To 20
            cTotalsA(iii) = 0
            cTotalsB(iii) = 0
            cTotalsC(iii) = 0
        Next iii
        sProviders = ""
        iPages = 0
        sSitename2 = ""
        ' Copies the site name without apostrophes or slashes so it can go into the CSV file name.
        ' For example, "St Mary's" becomes "St Marys", and a slash would otherwise be taken as a
        ' folder separator.
        For i = 1 To Len(sSitename)
            If Mid(sSitename, i, 1) <> "'" And Mid(sSitename, i, 1) <> "/" Then
                sSitename2 = sSitename2 & Mid(sSitename, i, 1)
            End If
        Next i
        ' Val followed by CStr turns the setting into a plain number string. "0123" becomes "123",
        ' and text that does not start with a digit becomes "0".
        sschoolnumber = CStr(Val(get_default("Schoolnumber")))
        lstFaults.Items.Clear() 'don't forget to clear this listbox every time.
        ' grdHold becomes a 14 by 13 grid. Row 0 holds the headings, and column 1 of rows 1 to 12
        ' holds the row labels in two blocks: Years 9 to 13 with Totals at row 6, then the ethnic
        ' groups with Totals at row 12. Table 1 later walks rows 1 to 12 and columns 1 to 13 of
        ' this grid.
        With grdHold
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 14
            .Rows = 13
            .Column(0).Width = 80
            .Column(1).Width = 80
            .Column(2).Width = 80
            .Column(3).Width = 80
            .Column(4).Width = 80
            .Column(5).Width = 80
            .Cell(0, 0).Text = "Student Group"
            .Cell(0, 1).Text = "No Males assisted"
            .Cell(0, 2).Text = "% Males assisted"
            .Cell(0, 3).Text = "No Females assisted"
            .Cell(0, 4).Text = "% Females assisted"
            .Cell(0, 5).Text = "No Total assisted"
            .Cell(0, 6).Text = "% Total assisted"
            .Cell(0, 7).Text = "No Males school"
            .Cell(0, 8).Text = "% Males school"
            .Cell(0, 9).Text = "No Females school"
            .Cell(0, 10).Text = "% Females school"
            .Cell(0, 11).Text = "No Total school"
            .Cell(0, 12).Text = "% Total school"

            .Cell(1, 1).Text = "Year 9"
            .Cell(2, 1).Text = "Year 10"
            .Cell(3, 1).Text = "Year 11"
            .Cell(4, 1).Text = "Year 12"
            .Cell(5, 1).Text = "Year 13"
            .Cell(6, 1).Text = "Totals"
            .Cell(7, 1).Text = "European"
            .Cell(8, 1).Text = "Māori"
            .Cell(9, 1).Text = "Pasifika"
            .Cell(10, 1).Text = "Asian"
            '
            .Cell(11, 1).Text = "Other"
            .Cell(12, 1).Text = "Totals"
            '
        End With
        '***PART A
        Cursor = Windows.Forms.Cursors.WaitCursor
        ' sCMPath is only tested before Table 1, to decide whether the note about whole-school
        ' data is printed.
        sCMPath = get_default("CMPath")
        '
        'draw the first page of the booklet, which contains the school name etc
        '
        iK = FreeFile()
        ' OpenMode.Output truncates an existing file, so a second run on the same day replaces
        ' that day's CSV. The "Emailed returns" folder under sApppath must already exist, or
        ' FileOpen throws.
        FileOpen(iK, sApppath & "\Emailed returns\Returns data " & sSitename2 & " " & Format(Today, "ddMMyyyy") & ".csv", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        PrintLine(iK, "Returns summary information from " & sSitename)
        PrintLine(iK, "Date " & Format(Today, "dd/MM/yyyy"))
        PrintLine(iK, "")
        ' bFoot is raised only for the setup_printer call and lowered straight after it.
        bOrientation = True
        bFoot = True
        setup_printer(cpd1, "", bOrientation, False)
        bFoot = False
        cpd1.PageSettings.Margins.Left = 2
        cpd1.PageSettings.Margins.Right = 2
        cpd1.PageSettings.Margins.Top = 2
        cpd1.PageSettings.Margins.Bottom = 2
        ' Everything rendered between StartDoc and the EndDoc after Part E goes into one document.
        cpd1.StartDoc()
        Call print_page1()
        ' ReturnsA and iCountA are read only after process_A. When iCountA is 0, Part A gets no
        ' page and no CSV heading, and the Do loop is never entered.
        Call process_A()
        iPurpose = 101
        If iCountA > 0 Then
            iNoness = 0
            iKey = 0
            iJ = 0
            iOrgpage = 97
            sPage = "2"
            bEnd = False
            '
            cpd1.PageSettings.Margins.Left = 60
            cpd1.PageSettings.Margins.Right = 60
            cpd1.NewPage()
            PrintLine(iK, "Part A : Courses with Unit Standards")
            PrintLine(iK, "")
            PrintLine(iK, "Course,Domain,Students,Standards,Achieved,Credits,Length,Provider,Prov. Code")
            PrintLine(iK, "")
            '
            'draw the A columns.
            '
            Do While bEnd = False
                iJ = iJ + 1
                sStrand1 = ReturnsA(16, iJ)
                sACol3 = sStrand1 & "|"
                ' sOutLine collects the CSV copy of the row: the title, fields 0 to 5, the
                ' provider (or "Own school") and field 17, each followed by a comma.
                sOutLine = sStrand1 & "," 'used for logfile only
                bstrandNetStudents = False
                If ReturnsA(16, iJ) <> "" Then 'indicates a course, strand or grand total entry, i.e. not a blank line
                    ' A titled "Grand totals" row prints its own heading. Blanking field 0 stops
                    ' the label from appearing a second time in the row's cells.
                    If ReturnsA(0, iJ) = "Grand totals" Then
                        ReturnsA(0, iJ) = ""
                        cpd1.RenderBlockText(vbCr & "Grand Totals" & vbCr & vbCr, lDocstyleA16B)
                    Else
                        ' This is a new course header. iAstart keeps the header row for the
                        ' getgenderlineA calls, and iKey restarts the six gender lines. iNoness
                        ' counts every header row, including "Net Students", so after two courses
                        ' the third header gets the number 3.
                        iAstart = iJ
                        iKey = 0
                        iNoness = iNoness + 1
                        If sStrand1 = "Net Students" Then
                            sStrand1 = "Net Students|"
                        Else
                            sStrand1 = vbCr & iNoness.ToString & " " & sStrand1 & "|"
                            bstrandNetStudents = True
                        End If
                    End If
                ElseIf ReturnsA(0, iJ) <> "Grand totals" Then
                    ' On a course totals row (field 2 exactly three spaces then "Totals"), gender
                    ' lines iKey+1 to 6 that were not yet used are rendered as rows of their own
                    ' before the totals. A result of "|" means there is nothing for that key, so
                    ' it is skipped.
                    If ReturnsA(2, iJ) = "   Totals" Then
                        If iKey < 6 Then
                            For jJ = iKey + 1 To 6
                                sACol3 = getgenderlineA(jJ, iAstart)
                                If sACol3 <> "|" Then
                                    sPrint = sStrand1 & sACol3 & "|"
                                    Dim rtGender As New C1.C1PrintDocument.RenderTable(cpd1)
                                    set_table(rtGender, 0)
                                    For iii = 0 To 8
                                        iStart = InStr(sPrint, "|")
                                        ' Each pass takes the text before the first pipe into cell
                                        ' iii and keeps the rest for the next pass, filling cells
                                        ' 0 to 8 from left to right.
                                        rtGender.Body.Cell(0, iii).RenderText.Text = sLeft(sPrint, iStart - 1)
                                        sPrint = sRight(sPrint, Len(sPrint) - iStart)
                                    Next iii
                                    cpd1.RenderBlock(rtGender)
                                    rtGender.Dispose()
                                End If
                            Next jJ
                        End If
                        'print the subtotal line and then put in the strandline
                        sACol3 = "|"
                    ElseIf ReturnsA(0, iJ) <> "Net students" Then
                        If iKey < 6 Then
                            iKey = iKey + 1
                            sACol3 = getgenderlineA(iKey, iAstart)
                            sPrint = sStrand1 & sACol3 & "|" 'this has been put here or get gross duplication.
                        End If
                    End If
                ElseIf ReturnsA(0, iJ) = "Grand totals" Then
                    If iKey < 6 Then
                        For jJ = iKey + 1 To 6
                            sACol3 = getgenderlineA(jJ, iAstart)
                            If Trim(sACol3) <> "|" Then
                                sPrint = sStrand1 & sACol3 & "|"
                                Dim rtGender As New C1.C1PrintDocument.RenderTable(cpd1)
                                set_table(rtGender, 0)
                                For iii = 0 To 8
                                    iStart = InStr(sPrint, "|")
                                    rtGender.Body.Cell(0, iii).RenderText.Text = sLeft(sPrint, iStart - 1)
                                    sPrint = sRight(sPrint, Len(sPrint) - iStart)
                                Next iii
                                cpd1.RenderBlock(rtGender)
                                rtGender.Dispose()
                            End If
                        Next jJ
                    End If
                    'print the subtotal line and then put in the strandline
                    sACol3 = "|"
                    ReturnsA(0, iJ) = ""
                    cpd1.RenderBlockText(vbCr & "Grand Totals" & vbCr & vbCr, lDocstyleA16B)
                    ReturnsA(1, iJ) = ReturnsA(1, iJ) & " courses"
                End If

                ' Fields 0 to 5 go into the pipe-separated booklet row and the comma-separated CSV
                ' line in the same order.
                sStrand = ReturnsA(0, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(1, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(2, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(3, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(4, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(5, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                ' UCase makes the match case-insensitive. A provider equal to this school's name
                ' is written as "Own school" in both the booklet and the CSV.
                If UCase(ReturnsA(6, iJ)) = UCase(sSitename) Then
                    sStrand = "Own school"
                Else
                    sStrand = ReturnsA(6, iJ)
                End If
                '
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsA(17, iJ)
                sACol3 = sACol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                '
                If InStr(sACol3, "Net number of providers") > 0 Then
                    iFirstcolon = InStr(sACol3, "|")
                    If iFirstcolon > 0 Then
                        ' " Courses" is appended to the first field and a "Total Students" field
                        ' is inserted after it. Every later field moves one cell to the right in
                        ' the nine-cell split below.
                        sACol3 = sLeft(sACol3, iFirstcolon - 1) & " Courses" & "|Total Students" & sRight(sACol3, Len(sACol3) - iFirstcolon)
                    End If
                End If
                ' The trailing pipe adds an empty field at the end of the row text before it is
                ' split into cells.
                sACol3 = sACol3 & "|"
                Dim rtRow As New C1.C1PrintDocument.RenderTable(cpd1)
                set_table(rtRow, 0)
                ' The flag is set only for numbered course headers, so their first cell is bold 10
                ' pt. Every other row uses regular 8 pt.
                If bstrandNetStudents = True Then
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 10, FontStyle.Bold)
                Else
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 8, FontStyle.Regular)
                End If

                For iii = 0 To 8
                    iStart = InStr(sACol3, "|")
                    rtRow.Body.Cell(0, iii).RenderText.Text = sLeft(sACol3, iStart - 1)
                    sACol3 = sRight(sACol3, Len(sACol3) - iStart)
                Next iii

                ' Cell 3 holds field 2, so this catches course totals rows. They are relabelled "
                ' Course Totals" in bold, the marker text is cleared, and a blank line follows to
                ' separate one course from the next.
                If rtRow.Body.Cell(0, 3).RenderText.Text = "   Totals" Then
                    rtRow.Body.Cell(0, 0).RenderText.Text = " Course Totals"
                    rtRow.Body.Cell(0, 3).RenderText.Text = ""
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 8, FontStyle.Bold)
                    bWarning = True
                Else
                    bWarning = False
                End If
                cpd1.RenderBlock(rtRow)
                rtRow.Dispose()

                If bWarning = True Then
                    cpd1.RenderBlockText(vbCr)
                End If
                ' A CSV line is written for every ReturnsA row, including headers and totals, in
                ' the same order as the booklet.
                PrintLine(iK, sOutLine)
                ' The row before the last supplies the standards and credits totals (fields 3 and
                ' 4). The last row supplies the student total (field 1).
                If iJ = iCountA - 1 Then 'one less than the number of the courses processed.
                    iTotalStandards = ReturnsA(3, iJ)
                    iTotalCredits = ReturnsA(4, iJ)
                End If
                If iJ = iCountA Then
                    bEnd = True
                    iTotalStudents = ReturnsA(1, iJ)
                End If
            Loop
        End If
        PrintLine(iK, "")
        PrintLine(iK, "")
        picDot.Top = 52
        picDot.Left = 10
        grpProgress.Refresh()
        ' process_B runs before ReturnsB and iCountB are read. With iCountB at 0, Part B, its
        ' notes and its CSV section are all omitted.
        process_B()
        If iCountB > 0 Then
            iJ = 0
            sPage = "3a"
            bEnd = False
            iNoness = 0
            iPurpose = 102
            cpd1.NewPage()
            PrintLine(iK, "Part B : Courses with other assessments")
            PrintLine(iK, "")
            PrintLine(iK, "Course,Students,Outcome,Passes,Length,Provider,Prov. Code")
            PrintLine(iK, "")
            '
            ' finally, do part B
            '
            Do While bEnd = False
                iJ = iJ + 1
                sStrand1 = ReturnsB(16, iJ) 'course title
                sBCol3 = sStrand1 & "|"
                sOutLine = sStrand1 & "," 'used for logfile only
                If ReturnsB(16, iJ) <> "" Then 'indicates a course, strand or grand total entry, i.e. not a blank line,
                    If ReturnsB(0, iJ) = "Grand totals" Then
                        ReturnsB(0, iJ) = ""
                        cpd1.RenderBlockText(vbCr & "Grand Totals" & vbCr & vbCr, lDocstyleA16B)
                    Else
                        iAstart = iJ
                        iKey = 0
                        iNoness = iNoness + 1
                        ' The match is exact, with a lowercase "s", unlike Part A's "Net
                        ' Students". A header with this text is not given a number.
                        If sStrand1 = "Net students" Then
                            sBCol3 = sStrand1 & "|"
                        Else
                            sBCol3 = vbCr & iNoness & " " & sStrand1 & "|"
                        End If
                    End If
                ElseIf ReturnsB(0, iJ) <> "Grand totals" Then
                    ' The Part B totals marker has four leading spaces, not three. Unused gender
                    ' lines iKey+1 to 6 are flushed as their own rows first.
                    If ReturnsB(2, iJ) = "    Totals" Then
                        If iKey < 6 Then
                            For jJ = iKey + 1 To 6
                                ' The two-space prefix means an empty result comes back as "  |",
                                ' which is why the test trims before comparing with "|".
                                sBCol3 = "  " & getgenderlineB(jJ, iAstart)
                                If Trim(sBCol3) <> "|" Then
                                    sPrint = sStrand1 & sBCol3 & "|"
                                    Dim rtGender As New C1.C1PrintDocument.RenderTable(cpd1)
                                    set_table(rtGender, 1)
                                    For iii = 0 To 6
                                        iStart = InStr(sPrint, "|")
                                        rtGender.Body.Cell(0, iii).RenderText.Text = sLeft(sPrint, iStart - 1)
                                        sPrint = sRight(sPrint, Len(sPrint) - iStart)
                                    Next iii
                                    cpd1.RenderBlock(rtGender)
                                    rtGender.Dispose()
                                End If
                            Next jJ
                        End If
                        'print the subtotal line and then put in the strandline
                        sBCol3 = "|"
                    Else
                        If iKey < 6 Then
                            ' Skips blank gender lines for this course. If keys 1 and 2 return
                            ' nothing and key 3 returns a line, this row takes key 3 and iKey is
                            ' left at 3. The loop stops after six.
                            While iKey < 6 And Trim(sBCol3) = "|"
                                iKey = iKey + 1
                                sBCol3 = "  " & getgenderlineB(iKey, iAstart)
                            End While
                        End If
                    End If
                Else
                    If ReturnsB(0, iJ) = "Grand totals" Then
                        If iKey < 6 Then
                            For jJ = iKey + 1 To 6
                                sBCol3 = "  " & getgenderlineB(jJ, iAstart)
                                If sBCol3 <> "|" Then
                                    sPrint = sStrand1 & sBCol3 & "|"
                                    Dim rtGender As New C1.C1PrintDocument.RenderTable(cpd1)
                                    set_table(rtGender, 1)
                                    For iii = 0 To 6
                                        iStart = InStr(sPrint, "|")
                                        rtGender.Body.Cell(0, iii).RenderText.Text = sLeft(sPrint, iStart - 1)
                                        sPrint = sRight(sPrint, Len(sPrint) - iStart)
                                    Next iii
                                    cpd1.RenderBlock(rtGender)
                                    rtGender.Dispose()
                                End If

                            Next jJ
                        End If
                        'print the subtotal line and then put in the strandline
                        sBCol3 = "|"
                        ReturnsB(0, iJ) = ""
                        cpd1.RenderBlockText(vbCr & "Grand Totals" & vbCr & vbCr, lDocstyleA16B)
                    End If
                End If
                sStrand = ReturnsB(1, iJ)
                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsB(2, iJ)
                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsB(3, iJ)
                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsB(5, iJ)
                '

                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                If UCase(ReturnsB(6, iJ)) = UCase(sSitename) Then
                    sStrand = "Own school"
                Else
                    sStrand = ReturnsB(6, iJ)
                End If
                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                sStrand = ReturnsB(17, iJ)
                sBCol3 = sBCol3 & sStrand & "|"
                sOutLine = sOutLine & sStrand & ","
                ' Part B joins " Courses" and "Total Students" into one cell, with spaces between
                ' them, instead of inserting a new field.
                If InStr(sBCol3, "Net number of providers") > 0 Then
                    iFirstcolon = InStr(sBCol3, "|")
                    If iFirstcolon > 0 Then
                        sBCol3 = sLeft(sBCol3, iFirstcolon - 1) & " Courses            Total Students|" & sRight(sBCol3, Len(sBCol3) - iFirstcolon)
                    End If
                End If
                '
                ' ***
                Dim rtRow As New C1.C1PrintDocument.RenderTable(cpd1)
                set_table(rtRow, 1)

                If bstrandNetStudents = True Then
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 10, FontStyle.Bold)
                Else
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 8, FontStyle.Regular)
                End If
                For iii = 0 To 6
                    iStart = InStr(sBCol3, "|")
                    rtRow.Body.Cell(0, iii).RenderText.Text = sLeft(sBCol3, iStart - 1)
                    sBCol3 = sRight(sBCol3, Len(sBCol3) - iStart)
                Next iii

                If rtRow.Body.Cell(0, 2).RenderText.Text = "    Totals" Then
                    rtRow.Body.Cell(0, 0).RenderText.Text = " Course Totals"
                    rtRow.Body.Cell(0, 2).RenderText.Text = ""
                    rtRow.Body.Cell(0, 0).StyleTableCell.Font = New Font("Arial", 8, FontStyle.Bold)
                    bWarning = True
                Else
                    bWarning = False
                End If

                cpd1.RenderBlock(rtRow)
                rtRow.Dispose()

                If bWarning = True Then
                    cpd1.RenderBlockText(vbCr)
                End If
                PrintLine(iK, sOutLine)
                If iJ = iCountB Then
                    bEnd = True
                End If
            Loop
            ' The notes are placed at fixed positions starting at 7.0. If less than one unit of
            ' flow height is left, a new page is started first.
            ilines = cpd1.AvailableBlockFlowHeight
            If ilines < 1 Then
                cpd1.NewPage()
            End If
            sBCol3 = "Expanatory notes:"
            cpd1.RenderDirectText(0, 7.0, sBCol3, 10, 1, lDocstyleA12B)
            sBCol3 = "(1) Examples:  NZIM Cert; Short Introductory course; Maths 101 at UC"
            cpd1.RenderDirectText(0, 7.18, sBCol3, 10, 1, lDocstyleA12R)
            sBCol3 = "With student achievement in a Tertiary Institution the result is known to the school and the Ministry through this form, and is credited to the student"
            cpd1.RenderDirectText(0, 7.35, sBCol3, 10, 1, lDocstyleA12R)
            sBCol3 = "by the institution through a banking system awaiting their enrolment at that institution."
            cpd1.RenderDirectText(0, 7.51, sBCol3, 10, 1, lDocstyleA12R)
            PrintLine(iK, "")
            PrintLine(iK, "")
        End If
        picDot.Top = 76
        picDot.Left = 10
        grpProgress.Refresh()

        ' Process_C runs before the summary page, and Tables 1 and 2 read grdHold and the provider
        ' and student counters right after it.
        Process_C()


        iPurpose = 103
        cpd1.NewPage()
        sBCol3 = "Overall summary information"
        cpd1.RenderDirectText(0, 0.85, sBCol3, 10, 1, lDocstyleA12B)
        sBCol3 = "Table 1    Students by Gender and Ethnicity"
        cpd1.RenderDirectText(0, 1.07, sBCol3, 10, 1, lDocstyleA12B)
        cpd1.RenderBlockText(vbCr & vbCr)
        ' An empty CM path, "Not using CM" and "Neither" all add the note that whole-school
        ' figures are not available.
        If sCMPath = "" Or sCMPath = "Not using CM" Or sCMPath = "Neither" Then
            sBCol3 = "N.B. Data relating to the whole school population is not available to this program."
            cpd1.RenderBlockText(sBCol3)
        End If
        ' The three heading rows narrow step by step: the two main groups, then Male/Female/Total,
        ' then No./%. Here and in the other rendertable calls, the row text has one
        ' pipe-terminated field for each column spec.
        sBCol3 = "^1.0|^0.05|^3.3|^0.05|^3.3|"
        sBCol2 = "Student Group||Students assisted by STAR||Total School Roll (Star assisted years only (3))|"
        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")
        sOutLinep = "Student Group,Students assisted by STAR,Total School Roll"
        PrintLine(iK, sOutLinep)

        sBCol3 = "^1.0|^0.05|^1.1|^1.1|^1.1|^0.05|^1.1|^1.1|^1.1|"
        sBCol2 = "||Male|Female|Total||Male|Female|Total|"
        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")
        sOutLinep = ",Male,Female,Total,Male,Female,Total"
        PrintLine(iK, sOutLinep)
        sBCol3 = "^1.0|^0.05|^0.55|^0.55|^0.55|^0.55|^0.55|^0.55|^0.05|^0.55|^0.55|^0.55|^0.55|^0.55|^0.55|"
        sBCol2 = "||No.|% (1)|No.|%|No.|%||No.|% (2)|No.|%|No.|%|"
        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")

        sBCol3 = "^1.0|>0.05|>0.55|>0.55|>0.55|>0.55|>0.55|>0.55|>0.05|>0.55|>0.55|>0.55|>0.55|>0.55|>0.55|"
        ' Rows 1 to 12 of grdHold become 15 cells each: the label, a spacer, six left-hand values,
        ' a spacer and six right-hand values. Row 6 (the year totals) is not printed; a blank line
        ' takes its place.
        For vV = 1 To 12
            If vV <> 6 Then
                sBCol2 = ""
                sOutLinep = ""
                For iH = 1 To 13
                    Select Case iH
                        ' Columns 1, 2, 4, 6, 8, 10 and 12 are copied as they stand. The empty
                        ' field after column 1 fills the narrow spacer column.
                        Case 1, 2, 4, 6, 8, 10, 12
                            sBCol2 = sBCol2 & grdHold.Cell(vV, iH).Text & "|"
                            sOutLinep = sOutLinep & grdHold.Cell(vV, iH).Text & ","
                            If iH = 1 Then
                                sBCol2 = sBCol2 & "|"
                            End If
                        ' Each left-hand percentage divides column iH-1 by column iH+5. For iH =
                        ' 3, column 2 holding 12 and column 8 holding 48 give "25.00". A zero or
                        ' blank divisor leaves the cell empty.
                        Case 3, 5, 7
                            If Val(grdHold.Cell(vV, iH + 5).Text) > 0 Then
                                sProvider = Format(100 * CLng(Val(grdHold.Cell(vV, iH - 1).Text)) / CLng(Val(grdHold.Cell(vV, iH + 5).Text)), "##0.00")
                            Else
                                sProvider = ""
                            End If
                            sBCol2 = sBCol2 & sProvider & "|"
                            sOutLinep = sOutLinep & sProvider & ","
                            If iH = 7 Then
                                sBCol2 = sBCol2 & "|"
                            End If
                        ' Each right-hand percentage divides by the row total in column 12. For iH
                        ' = 9, 30 over 120 gives "25.00", and iH = 13 always gives 100.00 when
                        ' column 12 is non-zero.
                        Case 9, 11, 13
                            If Val(grdHold.Cell(vV, 12).Text) > 0 Then
                                sProvider = Format(100 * CLng(Val(grdHold.Cell(vV, iH - 1).Text)) / CLng(Val(grdHold.Cell(vV, 12).Text)), "##0.00")
                            Else
                                sProvider = ""
                            End If
                            sBCol2 = sBCol2 & sProvider & "|"
                            sOutLinep = sOutLinep & sProvider & ","
                    End Select
                Next iH
                ' Only the last row, the ethnic totals, is drawn with the True flag and the 0.3
                ' value; the other rows are drawn plainly.
                If vV < 12 Then
                    rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
                Else
                    rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.White, 0.3, "")
                End If
                PrintLine(iK, sOutLinep)
            Else
                cpd1.RenderBlockText(vbCr)
            End If
        Next vV
        sBCol3 = vbCr & "(1)  Percentages on the left hand side of the table are calculated as proportions of the same group on the right hand side." & vbCr
        cpd1.RenderBlockText(sBCol3, lDocstyleA12R)
        sBCol3 = "(2)  Percentages on the right hand side of the table are calculated as proportions of the total number of students in the row concerned." & vbCr
        cpd1.RenderBlockText(sBCol3, lDocstyleA12R)
        sBCol3 = "(3)  Only those years for which there are students assistend by Star are shown." & vbCr
        cpd1.RenderBlockText(sBCol3, lDocstyleA12R)
        picDot.Top = 100
        picDot.Left = 10
        grpProgress.Refresh()
        sBCol3 = vbCr & vbCr & "Table 2     Global Statistics" & vbCr & vbCr
        cpd1.RenderBlockText(sBCol3, lDocstyleA12B)
        PrintLine(iK, "")
        sBCol3 = "^0.5|<6.45|>0.75|"
        PrintLine(iK, "Parts A and B : Overall summary information")
        ' Each Table 2 line is written to the CSV before being rendered, with the same label and
        ' value.
        sBCol2 = "1|Net number of courses / experiences|" & (iSchoolprovided + iNonschoolprovided) & "|"
        sOutLinep = "Net number of courses / experiences," & (iSchoolprovided + iNonschoolprovided)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        sBCol2 = "2|Total number of enrolments in courses / experiences|" & iNetstudents & "|"
        sOutLinep = "Total number of enrolments in courses / experiences," & iNetstudents
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        sBCol2 = "3|Net number of students taking courses / experiences|" & iStudents & "|"
        sOutLinep = "Net number of students taking courses / experiences," & iStudents
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        ' With 6 school-provided and 4 external courses, this gives 60.00 here and 40.00 in the
        ' next line. With no courses, both are guarded to 0.
        If (iSchoolprovided + iNonschoolprovided) > 0 Then
            sProvider = Format(100 * iSchoolprovided / (iSchoolprovided + iNonschoolprovided), "##0.00")
        Else
            ' Under Option Strict Off, the integer 0 is stored in the string as "0".
            sProvider = 0
        End If
        sBCol2 = "4|Percentage of all courses / experiences which are school-provided *|" & sProvider.ToString & "|"
        sOutLinep = "Percentage of all courses / experiences which are school-provided," & sProvider
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        If (iSchoolprovided + iNonschoolprovided) > 0 Then
            sProvider = Format(100 * iNonschoolprovided / (iSchoolprovided + iNonschoolprovided), "##0.00")
        Else
            sProvider = 0
        End If
        sBCol2 = "5|Percentage of all courses / experiences which are provided externally|" & sProvider.ToString & "|"
        sOutLinep = "Percentage of all courses / experiences which are provided externally," & sProvider
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        sBCol2 = "6|Net number of providers used|" & iNetProviders.ToString & "|"
        sOutLinep = "Net number of providers used," & iNetProviders
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        sBCol2 = vbCr & "* School-provided courses are deemed to be those for whom the provider code of the first assessment is that of the school itself."
        cpd1.RenderBlockText(sBCol2, lDocstyleA12R)
        picDot.Top = 124
        picDot.Left = 10
        grpProgress.Refresh()


        '
        '                                           PART C : AGGREGATE VALUES

        cpd1.NewPage()
        cpd1.RenderBlockText(vbCr & vbCr)

        sBCol3 = vbCr & "Overall summary information"
        cpd1.RenderDirectText(0, 0.85, sBCol3, 10, 1, lDocstyleA12B)
        sBCol3 = vbCr & "Table 3    Statistics by Gender and Ethnicity"
        cpd1.RenderDirectText(0, 1.07, sBCol3, 10, 1, lDocstyleA12B)
        cpd1.RenderBlockText(vbCr & vbCr)
        '
        ' render the header  
        '
        sBCol3 = "^0.2|^1.37|^1.45|^1.45|^1.45|^1.45|^1.45|^1.45|"
        sBCol2 = "|Analysis|European|Māori|Pasifika|Asian|Other|Total|"
        sOutLinep = "Analysis,Europen,Māori,Pasifika,Asian,Other,Total"

        PrintLine(iK, sOutLinep)

        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")
        sBCol3 = "^0.2|^1.37|^0.46|^0.52|^0.47|^0.46|^0.52|^0.47|^0.46|^0.52|^0.47|^0.46|^0.52|^0.47|^0.46|^0.52|^0.47|^0.46|^0.52|^0.47|"
        sBCol2 = "||Male|Female|Total|Male|Female|Total|Male|Female|Total|Male|Female|Total|Male|Female|Total|Male|Female|Total|"
        sOutLinep = ",Male,Female,Total,Male,Female,Total,Male,Female,Total,Male,Female,Total,Male,Female,Total,Male,Female,Total"
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")
        picDot.Top = 28
        picDot.Left = 212
        grpProgress.Refresh()
        '
        ' *************** calculate the number of units assessed        
        '
        calculate_numbers_of_units_taken()
        '
        ' Render row 1

        sBCol2 = "1|Number of unit standards being pursued|"
        ' Columns 1 to 18 are six groups (European to Total) of Male, Female and Total, matching
        ' the two header rows. The grid text is copied without change.
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(3, iH).Text & "|"
        Next iH
        sOutLinep = "1|Number of unit standards being pursued," & sBCol2

        PrintLine(iK, sOutLinep)

        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")

        sBCol2 = "2|Number of unit standards achieved|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(4, iH).Text & "|"
        Next iH
        sOutLinep = "2|Number of unit standards achieved," & sBCol2
        PrintLine(iK, sOutLinep)

        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")

        sBCol2 = "3|Success rate for students pursuing unit standards|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(5, iH).Text & "|"
        Next iH
        sOutLinep = "3|Success rate for students pursuing unit standards," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        '
        ' render a second line or two
        '
        calculate_numbers_of_others_taken()
        sBCol2 = "4|Number of Part B outcomes being pursued|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(6, iH).Text & "|"
        Next iH
        sOutLinep = "4|Number of Part B outcomes being pursued," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")

        sBCol2 = "5|Number of Part B outcomes achieved|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(7, iH).Text & "|"
        Next iH
        sOutLinep = "5|Number of Part B outcomes achieved," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")


        sBCol2 = "6|Success rate for students pursuing Part B outcomes|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(8, iH).Text & "|"
        Next iH
        sOutLinep = "6|Success rate for students pursuing Part B outcomes," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")
        '
        ' render the combined results second set of lines
        '

        combine_the_results()
        sBCol2 = "7|Total number of outcomes / assesments being pursued|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(9, iH).Text & "|"
        Next iH
        sOutLinep = "7|Total number of outcomes / assesments being pursued," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")

        sBCol2 = "8|Total number of outcomes / assessments achieved|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(10, iH).Text & "|"
        Next iH
        sOutLinep = "8|Total number of outcomes / assessments achieved," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")

        sBCol2 = "9|Overall success rate|"
        For iH = 1 To 18
            sBCol2 = sBCol2 & grdHold2.Cell(11, iH).Text & "|"
        Next iH
        sOutLinep = "9|Overall success rate," & sBCol2
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, False, Drawing.Color.White, 0, "")


        picDot.Top = 52
        picDot.Left = 212
        grpProgress.Refresh()
        '
        '********************************
        ' Print out missing units separately. 
        '
        cpd1.NewPage()
        ' The excluded courses go only to lstFaults, not to the booklet. bBegun makes sure the
        ' explanatory heading is added once, before the first entry.
        bBegun = False 'mark that the missing units heading has not yet been printed

        DORLERATitles = New DORLERABase
        Call DORLERATitles.OpenConnection()
        DORLERATitles.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        Call DORLERATitles.InitialiseCommand()
        Call DORLERATitles.InitialiseDataAdapter()
        DataTable3 = New DataTable
        DORLERATitles.FillDataTable(DataTable3)
        If DataTable3.Rows.Count > 0 Then
            For iHii = 0 To DataTable3.Rows.Count - 1
                'list all the missing units
                If InStr(sCoursesdone, "|" & DataTable3.Rows(iHii).Item(1) & "|") = 0 Then
                    If bBegun = False Then
                        bBegun = True
                        lstFaults.Items.Add("")
                        lstFaults.Items.Add("The following do not constitute faults which would stop you from submitting your returns." & vbCr)
                    End If
                    ' iNounits is added to iFaults at the end to decide whether Label25 and its
                    ' buttons are shown and what count they report.
                    iNounits = iNounits + 1
                    lstFaults.Items.Add("Course " & DataTable3.Rows(iHii).Item(1) & " " & DataTable3.Rows(iHii).Item(2) & " was excluded from the returns as it had neither unit standards nor other assessments")
                End If
            Next iHii
        End If

        DataTable3.Dispose()
        DORLERATitles.Dispose()
        PrintLine(iK, "")
        PrintLine(iK, "")
        picDot.Top = 76
        picDot.Left = 212
        grpProgress.Refresh()
        ' print_student_outcomes draws into the same cpd1, so its pages fall between Table 3 and
        ' Table 6.
        Call print_student_outcomes(cpd1)
        picDot.Top = 100
        picDot.Left = 212
        grpProgress.Refresh()
        cpd1.NewPage()
        ' Table 6 reads the combined A, B and C totals at indices 8 to 15 only after this call.
        accumulate_CTotals()
        '

        sBCol3 = "Table 6    Proportions of Star Expenditure" & vbCr & vbCr & vbCr
        cpd1.RenderBlockText(sBCol3, lDocstyleA12B)
        ' row 1 
        '
        sBCol3 = "<3.5|^1.5|^0.75|"
        sBCol2 = "Cost centre|Total Expenditure|Percentage of total|"
        sOutLinep = "Cost centre,Total Expenditure,Percentage of total"
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sBCol2, 8, True, Drawing.Color.Cornsilk, 0, "")
        sBCol3 = "<3.5|>1.5|>0.75|"
        ' vResult is the grand total over the eight cost centres and is the base for every
        ' percentage in Table 6.
        vResult = 0
        For iH = 8 To 15
            vResult = vResult + cTotalsA(iH) + cTotalsB(iH) + cTotalsC(iH)
        Next iH
        line = Format(cTotalsA(8) + cTotalsB(8) + cTotalsC(8), Style1)
        ' Each share is worked out from the amount formatted with Style1 and read back with Val.
        ' Administration of 500 out of a total of 2000 gives 25. A zero total gives 0 instead of
        ' dividing.
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Administration costs|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Administration costs," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(9) + cTotalsB(9) + cTotalsC(9), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Staffing provided by the school|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Staffing provided by the school," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(10) + cTotalsB(10) + cTotalsC(10), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Staffing - support|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Staffing - support," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(11) + cTotalsB(11) + cTotalsC(11), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Course costs (fees to external providers)|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Course costs (fees to external providers)," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(12) + cTotalsB(12) + cTotalsC(12), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Cost of materials|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Cost of materials," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(13) + cTotalsB(13) + cTotalsC(13), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Travel (transport to and from venues)|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Travel (transport to and from venues)," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(14) + cTotalsB(14) + cTotalsC(14), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Capital equipment|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Capital equipment," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(cTotalsA(15) + cTotalsB(15) + cTotalsC(15), Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Other costs|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Other costs," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        line = Format(vResult, Style1)
        ' The total row always shows 100.00 instead of computing it.
        sTemp = "Total Expenditure" & "|" & Format(Val(line), Style1) & "|100.00|"
        sOutLinep = "Total expenditure," & sTemp & ",100.00"
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        sTemp = "|||"
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        ' The school-provided figure adds the staffing-by-school, materials and capital centres
        ' (indices 9, 12 and 14) over A, B and C.
        vSchool = cTotalsA(9) + cTotalsB(9) + cTotalsC(9) + cTotalsA(12) + cTotalsB(12) + cTotalsC(12) + cTotalsA(14) + cTotalsB(14) + cTotalsC(14)
        line = Format(vSchool, Style1)
        If vResult <> 0 Then
            vPercent = 100 * Val(line) / vResult
        Else
            vPercent = 0
        End If
        sTemp = "Expenditure on school-provided courses" & "|" & Format(Val(line), Style1) & "|" & Format(vPercent, Style1) & "|"
        sOutLinep = "Expenditure on school-provided courses," & sTemp & "," & Format(vPercent, Style1)
        PrintLine(iK, sOutLinep)
        rendertable(cpd1, sBCol3, sTemp, 8, False, Drawing.Color.White, 0, "")

        ' Clearing sHigh first means a missing setting leaves every category without an overhead
        ' heading in Part E.
        For iH = 0 To 7
            sHigh(iH) = ""
        Next iH
        ' After a pipe is added, the first field of the setting is dropped, then eight more are
        ' skipped. The next eight fields are spread into sHigh out of order. With 17 fields, the
        ' tenth ends up in sHigh(1).
        sTemp = get_default("High_level_costs")
        If sTemp <> "" Then
            sTemp = sTemp & "|"
            iPipe = InStr(sTemp, "|")
            If iPipe > 0 Then
                sTemp = sRight(sTemp, Len(sTemp) - iPipe)
            End If
            For iH = 0 To 7
                iPipe = InStr(sTemp, "|")
                If iPipe > 0 Then
                    sTemp = sRight(sTemp, Len(sTemp) - iPipe)
                End If
            Next iH
            'now fill the array with the positions of cTotals(8 - 15)
            For iH = 0 To 7
                iPipe = InStr(sTemp, "|")
                If iPipe > 0 Then
                    ' sHigh(n) is read as the overhead text for Part E category n+1. Field 0 goes
                    ' to school staff, 1 to support staff, 2 to materials, 3 to capital, 4 to
                    ' other, 5 to administration, 6 to course costs and 7 to travel.
                    Select Case iH
                        Case 0
                            sHigh(1) = sLeft(sTemp, iPipe - 1)
                        Case 1
                            sHigh(2) = sLeft(sTemp, iPipe - 1)
                        Case 2
                            sHigh(4) = sLeft(sTemp, iPipe - 1)
                        Case 3
                            sHigh(6) = sLeft(sTemp, iPipe - 1)
                        Case 4
                            sHigh(7) = sLeft(sTemp, iPipe - 1)
                        Case 5
                            sHigh(0) = sLeft(sTemp, iPipe - 1)
                        Case 6
                            sHigh(3) = sLeft(sTemp, iPipe - 1)
                        Case 7
                            sHigh(5) = sLeft(sTemp, iPipe - 1)
                    End Select
                    sTemp = sRight(sTemp, Len(sTemp) - iPipe)
                End If
            Next iH
        End If

        ' 
        '                                           PART D : Financial summary information
        iPurpose = 104
        cpd1.NewPage()
        PrintLine(iK, "Financial summary information")
        PrintLine(iK, "")
        '
        'now to print the page 4 headings
        '
        sProviders = ""
        sHeadings = ""
        ' sProviders and sHeadings are emptied before the page bottom is drawn for page "4".
        outline_page_bottom("4", 0)
        cpd1.RenderDirectRectangle(0, 0.5, 9.75, 1.14, lBlocksolid)
        PrintLine(iK, "Part C : Financial Record")
        PrintLine(iK, "")

        sBCol3 = "STAR PROGRAMME PART C: FINANCIAL RECORD"
        cpd1.RenderDirectText(2.1, 0.55, sBCol3, 8, 1, lDocstyle20TB)
        sBCol3 = "Details of your STAR funding and expenditure net of GST"
        cpd1.RenderDirectText(2.5, 0.85, sBCol3, 8, 1, lDocstyle16TB)
        ' row 1 
        '
        cpd1.RenderBlockText(vbCr & vbCr & vbCr)
        ' Funding received (A) is the sum of the settings "Income 1" to "Income 4". Each is read
        ' with Val, so a blank or non-numeric setting counts as 0.
        cTot1 = 0
        For iW = 1 To 4
            cTot1 = cTot1 + Val(get_default("Income " & iW.ToString))
        Next iW
        line = Format(cTot1, Style3)
        cTot2 = 0
        PrintLine(iK, "STAR Funding received for current year (A)*," & line)

        sBCol2 = "STAR Funding received for current year (A)*|" & Format(cTot1, Style3) & "|" & "Administration costs (1)|" & Format(cTotalsA(8) + cTotalsB(8) + cTotalsC(8), Style3) & "|"

        sBCol3 = "<3.75|>1.0|<3.75|>1.25|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        line = Format(cTotalsA(8) + cTotalsB(8) + cTotalsC(8), Style3)
        PrintLine(iK, "Administration costs (1)," & line)
        sBCol2 = "||Staffing provided by the school (2) (Details attached)|" & Format(cTotalsA(9) + cTotalsB(9) + cTotalsC(9), Style3) & "|"

        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Staffing provided by the school (2) (Details attached)," & Format(cTotalsA(9) + cTotalsB(9) + cTotalsC(9), Style3))
        ' cTot2 briefly holds the amount rolled over (B) from the "Income forward" setting. A few
        ' lines below it is reused for total expenditure.
        cTot2 = Val(get_default("Income forward"))
        sBCol2 = "STAR Funding rolled over from previous year (B)|" & Format(cTot2, Style3) & "|" & "Staffing - support (3) (Details attached)|" & Format(cTotalsA(10) + cTotalsB(10) + cTotalsC(10), Style3) & "|"
        PrintLine(iK, "STAR Funding rolled over from previous year (B)," & Format(cTot2, Style3))
        PrintLine(iK, "Staffing - support (3) (Details attached)," & Format(cTotalsA(10) + cTotalsB(10) + cTotalsC(10), Style3))

        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        sBCol2 = "||Course costs (fees to external providers)|" & Format(cTotalsA(11) + cTotalsB(11) + cTotalsC(11), Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Course costs (fees to external providers)," & Format(cTotalsA(11) + cTotalsB(11) + cTotalsC(11), Style3))
        sBCol2 = "||Cost of materials (4) (Details attached)|" & Format(cTotalsA(12) + cTotalsB(12) + cTotalsC(12), Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Cost of materials (4) (Details attached)," & Format(cTotalsA(12) + cTotalsB(12) + cTotalsC(12), Style3))
        sBCol2 = "||Travel (transport to and from venues)|" & Format(cTotalsA(13) + cTotalsB(13) + cTotalsC(13), Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Travel (transport to and from venues)," & Format(cTotalsA(13) + cTotalsB(13) + cTotalsC(13), Style3))

        sBCol2 = "||Capital equipment (5) (Details attached)|" & Format(cTotalsA(14) + cTotalsB(14) + cTotalsC(14), Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Capital equipment (5) (Details attached)," & Format(cTotalsA(14) + cTotalsB(14) + cTotalsC(14), Style3))

        sBCol2 = "||Other costs (Details attached)|" & Format(cTotalsA(15) + cTotalsB(15) + cTotalsC(15), Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Other costs (Details attached)," & Format(cTotalsA(15) + cTotalsB(15) + cTotalsC(15), Style3))

        ' put in lines and totals which are missing
        cTot1 = cTot1 + cTot2
        cTot2 = 0
        For iH = 8 To 15
            cTot2 = cTot2 + cTotalsA(iH) + cTotalsB(iH) + cTotalsC(iH)
        Next iH

        sBCol2 = "Total STAR funding available in year " & sYear & " (A + B)|" & Format(cTot1, Style3) & "|" & "Total STAR Funding Expenditure (C)|" & Format(cTot2, Style3) & "|"
        PrintLine(iK, "Total STAR funding available in year " & sYear & " (A + B)," & Format(cTot1, Style3))
        PrintLine(iK, "Total STAR Funding Expenditure (C)," & Format(cTot2, Style3))
        rendertable(cpd1, sBCol3, sBCol2, 10, True, Drawing.Color.White, 0, "T")
        sBCol2 = "||Leftover to be rolled over to next year - difference (A+B)-C|" & Format(cTot1 - cTot2, Style3) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Leftover to be rolled over to next year - difference (A+B)-C," & Format(cTot1 - cTot2, Style3))

        ' With the figures above, 100 × 3000 / 12000 gives 25. No funding at all gives 0 instead
        ' of dividing by zero.
        If cTot1 = 0 Then
            vPercent = 0
        Else
            vPercent = 100 * (cTot1 - cTot2) / cTot1
        End If
        sBCol2 = "||Percentage left over|" & Format(vPercent, Style1) & "|"
        rendertable(cpd1, sBCol3, sBCol2, 10, False, Drawing.Color.White, 0, "T")
        PrintLine(iK, "Percentage left over," & Format(vPercent, Style1))
        PrintLine(iK, "")
        PrintLine(iK, "")
        sBCol2 = vbCr & vbCr & vbCr & "Explanatory notes:" & vbCr

        cpd1.RenderBlockText(sBCol2, lDocstyle16TB)
        sBCol2 = "(A)  Initially this will be the amount, less GST, recorded for 'Star' under 'initial calculation' on page 2 of the 'Operations Grant Entitlement" & vbCr

        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "Notice'. This notice is sent to schools in September of the previous year.  It will need to be adjusted up or down as per the 'recalculation" & vbCr

        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "adjustments' section of the 'Operations Grant Entitlement Notice' received in June of the current year." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)

        sBCol2 = "The latter reflects any changes in the school roll." & vbCr & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(B) This figure is the amount, less any sent back to the Ministry, brought forward from the previous year. Please write '0' if none was rolled over." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "It is a Ministry requirement (see Appendix A in the STAR Handbook) that the left over amount be rolled over. STAR is tagged money!" & vbCr & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(1) Including photo-copying, Compact Discs, related office expenses." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(2) The portion of the salary of a teacher. This will be documented as a journal transfer to salaries approved by the STAR coordinator." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(3) Including the Coordinator, office assistant, staffing administration time allowances." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(4) Including course booklets, write-on notes, and course textbooks." & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)
        sBCol2 = "(5) For STAR courses, e.g. automotive hoist etc" & vbCr
        cpd1.RenderBlockText(sBCol2, lDocstyle16TR)

        '
        '                                           PART E : Cost Analysis, 8 sections
        '
        iPurpose = 105
        cpd1.NewPage()
        cpd1.RenderBlockText(vbCr)
        PrintLine(iK, "Course cost details")
        PrintLine(iK, "")
        sBCol2 = ""
        sHeading = ""
        sTotal = 0
        ' Runs once for each of the eight cost categories, in the same order as the cost centres
        ' at indices 8 to 15. The CSV heading is written for every category, but the booklet
        ' section appears only when there are rows or overheads.
        For iOrgpage = 1 To 8
            sTotal = 0
            Select Case iOrgpage
                Case 1
                    sHeading = "Administration costs"
                    sBCol2 = "Select [Title], [Admin], [Details admin] from [Courses] where val('' & [Admin]) <> 0 order by [Title], [Code]"  'number sorts out the annoying characters!!
                    ' The overhead amount for each category comes from cTotalsC alone, not from
                    ' the A and B totals.
                    sTotal = cTotalsC(8)
                Case 2
                    sHeading = "Staff costs - school"
                    sBCol2 = "Select [Title], [School staff], [Details school staff] from [Courses] where val('' & [School staff])<>0 order by [Title], [Code]" 'number sorts out the annoying characters!!
                    sTotal = cTotalsC(9)
                Case 3
                    sHeading = "Staff costs - support"
                    sBCol2 = "Select [Title], [Support staff], [Details support staff] from [Courses] where val('' & [Support staff]) <> 0 order by [Title], [Code]" 'number sorts out the annoying characters!!

                    sTotal = cTotalsC(10)
                Case 4
                    sHeading = "Course costs"
                    sBCol2 = "Select [Title], [Course], [Details course] from [Courses] where val('' & [Course]) <> 0 order by [Title], [Code]" 'number sorts out the annoying characters!!
                    sTotal = cTotalsC(11)
                Case 5
                    sHeading = "Materials costs"
                    sBCol2 = "Select [Title], [Materials], [Details materials] from [Courses] where val('' & [Materials]) <>0 order by [Title], [Code]"
                    sTotal = cTotalsC(12)
                Case 6
                    sHeading = "Travel costs"
                    sBCol2 = "Select [Title], [Travel], [Details travel] from [Courses] where val('' & [Travel]) <> 0 order by [Title], [Code]" 'number sorts out the annoying characters!!
                    sTotal = cTotalsC(13)
                Case 7
                    sHeading = "Capital costs"
                    sBCol2 = "Select [Title], [Capital], [Details capital] from [Courses] where val('' & [Capital]) <> 0 order by [Title], [Code]" 'number sorts out the annoying characters!!
                    sTotal = cTotalsC(14)

                Case 8
                    sHeading = "Other costs"
                    sBCol2 = "Select [Title], [Other], [Details other] from [Courses] where val('' & [Other]) <>0 order by [Title], [Code]" 'number sorts out the annoying characters!!
                    sTotal = cTotalsC(15)
            End Select
            PrintLine(iK, sHeading)
            PrintLine(iK, "")
            PrintLine(iK, "Course,Cost,Details")
            PrintLine(iK, "")
            ' Each category opens its own connection and data table and disposes of both at the
            ' bottom of the loop.
            Dim DORLERA As New DORLERABase
            Call DORLERA.OpenConnection()

            DORLERA.SQL = sBCol2

            Call DORLERA.InitialiseCommand()

            Call DORLERA.InitialiseDataAdapter()
            Dim DataTable2 As New DataTable

            Call DORLERA.FillDataTable(DataTable2)


            ' A category with no course rows is still printed when its overhead total is positive.
            If DataTable2.Rows.Count > 0 Or sTotal > 0 Then
                sBCol3 = "<8.0|"
                sBCol2 = sHeading & "|"
                rendertable(cpd1, sBCol3, sBCol2, 12, True, Drawing.Color.White, 0, "")
                sBCol2 = "Course|Cost|Details|"
                sBCol3 = "^2.5|^1.0|^4.5|"
                rendertable(cpd1, sBCol3, sBCol2, 10, True, Drawing.Color.White, 0, "")
                vTotal = 0
                For j = 0 To DataTable2.Rows.Count - 1
                    ' The Details text holds pieces separated by "~", and each piece holds parts
                    ' separated by "^". For "Fees^120^Level 2 workshop" the row shows the title,
                    ' 120 formatted with Style1, and "Fees Level 2 workshop". A piece with no "^"
                    ' shows only the title.
                    sTemp = "" & DataTable2.Rows(j).Item(2) & "~"
                    iPipe = InStr(sTemp, "~")
                    Do While iPipe > 0
                        sProvider_code = sLeft(sTemp, iPipe - 1)
                        sTemp = sRight(sTemp, Len(sTemp) - iPipe)
                        If sProvider_code <> "" Then
                            sSq = "" & DataTable2.Rows(j).Item(0) 'name
                            iPipe = InStr(sProvider_code, "^")
                            If iPipe > 0 Then
                                sSq1 = sLeft(sProvider_code, iPipe - 1)
                                sProvider_code = sRight(sProvider_code, Len(sProvider_code) - iPipe)
                                iPipe = InStr(sProvider_code, "^")
                                If iPipe > 0 Then
                                    sSq = sSq & "|" & Format(Val(sLeft(sProvider_code, iPipe - 1)), Style1)
                                    sProvider_code = sRight(sProvider_code, Len(sProvider_code) - iPipe)
                                    If sProvider_code <> "" Then
                                        iPipe = InStr(sProvider_code, "^")
                                        If iPipe > 0 Then
                                            sSq = sSq & "|" & sSq1 & " " & sLeft(sProvider_code, iPipe - 1) 'now contains description

                                        Else
                                            sSq = sSq & "|" & sSq1 & " " & sProvider_code
                                        End If
                                    End If
                                End If
                            End If
                            sBCol3 = "<2.5|>1.0|<4.5|"
                            rendertable(cpd1, sBCol3, sSq & "|", 10, False, Drawing.Color.White, 0, "")
                            ' The CSV line carries the record's Cost column and its whole Details
                            ' text, and is written once for each non-empty piece.
                            PrintLine(iK, DataTable2.Rows(j).Item(0) & "," & Format(Val("" & DataTable2.Rows(j).Item(1)), Style1) & "," & DataTable2.Rows(j).Item(2))
                        End If
                        iPipe = InStr(sTemp, "~")
                    Loop
                    ' The section total adds the Cost column once per record, whatever amounts are
                    ' written inside the Details pieces.
                    vTotal = vTotal + Val("" & DataTable2.Rows(j).Item(1))
                Next j
                ' The overhead text for this category is parsed with the same "~" and "^" rules.
                ' The "Overhead costs" heading appears only when the text is not empty.
                sTemp = sHigh(iOrgpage - 1) & "~"
                If sTemp <> "~" Then
                    sBCol3 = "<8.0|"
                    sBCol2 = sHeading
                    rendertable(cpd1, sBCol3, "Overhead costs|", 11, True, Drawing.Color.White, 0, "")
                End If
                iPipe = InStr(sTemp, "~")
                Do While iPipe > 0
                    sProvider_code = sLeft(sTemp, iPipe - 1)
                    sTemp = sRight(sTemp, Len(sTemp) - iPipe)
                    If sProvider_code <> "" Then
                        ' sSq starts empty, so overhead rows have a blank first cell where course
                        ' rows show the title.
                        sSq = ""
                        iPipe = InStr(sProvider_code, "^")
                        If iPipe > 0 Then
                            sSq1 = sLeft(sProvider_code, iPipe - 1)
                            sProvider_code = sRight(sProvider_code, Len(sProvider_code) - iPipe)
                            iPipe = InStr(sProvider_code, "^")
                            If iPipe > 0 Then
                                sSq = sSq & "|" & Format(Val(sLeft(sProvider_code, iPipe - 1)), Style1)
                                sProvider_code = sRight(sProvider_code, Len(sProvider_code) - iPipe)
                                If sProvider_code <> "" Then
                                    iPipe = InStr(sProvider_code, "^")
                                    If iPipe > 0 Then
                                        sSq = sSq & "|" & sSq1 & " " & sLeft(sProvider_code, iPipe - 1) 'now contains description

                                    Else
                                        sSq = sSq & "|" & sSq1 & " " & sProvider_code
                                    End If
                                End If
                            End If
                        End If
                        sBCol3 = "<2.5|>1.0|<4.5|"
                        rendertable(cpd1, sBCol3, sSq & "|", 10, False, Drawing.Color.White, 0, "")
                    End If
                    iPipe = InStr(sTemp, "~")
                Loop
                ' The overhead CSV line gives sTotal with the fixed format "####0.00" and then the
                ' raw overhead text.
                PrintLine(iK, "Overhead costs," & Format(sTotal, "####0.00") & "," & sHigh(iOrgpage - 1))
                ' The section total adds the overhead amount to the course costs. Course costs of
                ' 800 plus 200 of overhead print as a total of 1000.
                vTotal = vTotal + sTotal
                sBCol3 = "<2.5|>1.0|<4.5|"
                rendertable(cpd1, sBCol3, "Total|" & Format(vTotal, Style1) & "|", 10, True, Drawing.Color.White, 0, "")
                PrintLine(iK, "Total," & Format(vTotal, Style1))
                PrintLine(iK, "")
                cpd1.RenderBlockText(vbCr)

            End If
            DataTable2.Dispose()

            DORLERA.Dispose()
        Next iOrgpage
        ' This closes the document that was opened with StartDoc. The counts that follow use grid
        ' values that are already filled.
        cpd1.EndDoc()
        picDot.Top = 124
        picDot.Left = 212
        grpProgress.Refresh()
        '
        Call Count_missing_units()
        Call Count_missing_outcomes()
        grpProgress.Visible = False
        ' The CSV is closed only after the whole report, so every PrintLine above lands in one
        ' file.
        FileClose(iK)

        Cursor = System.Windows.Forms.Cursors.Arrow
        ' The panel opens if any of the four counts is above zero. Each label and its buttons
        ' appear only for its own count.
        If iFaults > 0 Or iNounits > 0 Or iMissingResults > 0 Or iMissingOutcomes > 0 Then
            grpFaults2.Visible = True
            lstFaults.Visible = True
            If iFaults > 0 Or iNounits > 0 Then
                Label25.Visible = True
                Button2.Visible = True
                Button6.Visible = True
            Else
                Label25.Visible = False
                Button2.Visible = False
                Button6.Visible = False
            End If
            If iMissingResults > 0 Then
                Label26.Visible = True
                Button3.Visible = True
                Button7.Visible = True
                ' The missing count is the total in grdHold2 row 3, column 18, minus iaResults;
                ' Option Strict Off lets the cell text be subtracted. Pursued 250 with 240 results
                ' gives "There are 10 results".
                Label26.Text = "There are " & CStr(grdHold2.Cell(3, 18).Text - iaResults) & " results of" & vbCr & "unit standards missing *"

            Else
                Label26.Visible = False
                Button3.Visible = False
                Button7.Visible = False
            End If
            If iMissingOutcomes > 0 Then
                Label28.Visible = True
                Button4.Visible = True
                Button8.Visible = True
                ' Row 6, column 18 holds the Part B total, and ibresults is subtracted from it in
                ' the same way.
                Label28.Text = "There are " & CStr(grdHold2.Cell(6, 18).Text - ibresults) & " results of" & vbCr & "other objectives missing *"
            Else
                Label28.Visible = False
                Button4.Visible = False
                Button8.Visible = False
            End If
            If iMissingResults > 0 Or iMissingOutcomes > 0 Then
                Label27.Visible = True

            Else
                Label27.Visible = False
            End If
            Label25.Text = "A total of " & CStr(iFaults + iNounits) & " fault(s) were found." & vbCr & "You should NOT submit your returns" & vbCr & "until these have been repaired."
            '

        Else
            ' With nothing to report, the form moves straight to tab index 9.
            TabControl1.SelectedIndex = 9
        End If
        '
        sProviders = ""
    End Sub

End Class
