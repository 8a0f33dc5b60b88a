Option Strict Off
Option Explicit On

Imports C1.Win.C1PrintPreview
Imports System.Drawing.Printing
Imports Ionic.Zip
Imports C1.C1PrintDocument
Imports C1.C1PrintDocument.Style
Imports System.Math
Imports System.Drawing


Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form
#Region "Register form events"

    ''' <summary>
    ''' The handler runs in three phases: encode and save the options, open the output target, then
    ''' loop over students. Inside the loop, modes 4, 5 and 6 take the file branch and modes 1, 2
    ''' and 3 take the print branch. The file number in ires is shared by every Print call,
    ''' whichever file mode opened it.
    ''' </summary>
    Private Sub cmdGenerateStudentLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateStudentLists.Click
        ' ipl and ik are reused as loop counters by several loops that run one after another. irl
        ' is set but not read in this handler.
        Dim ipl As Integer, irl As Integer
        Dim sfile As String, sname As String
        Dim bprintverbose As Boolean, bbyonestudent As Boolean, bprintstudent1 As Boolean

        Dim trd As DataTable
        Dim ids As Integer, idc As Integer, idr As Integer

        ' Indexed by unit level. Only slots 1 to 5 are ever incremented, because every update is
        ' guarded by a level check of greater than 0 and less than 6.
        Dim idt(6) As Integer

        Dim ires As Integer

        Dim ik As Integer, ilevel As Integer
        Dim rsdd As DORLERABase
        Dim atemp As String, ares As String, aprov As String, aid As String, aresblank As String, aresdate As String, asuccess As String, acresult As String, asort As String, atitle As String
        ' ivtc holds credits attempted per level, iposs credits gained per level, and ipass the
        ' number of units passed per level; idt counts units attempted per level. Together they
        ' feed the level summaries.
        Dim ivtc(6) As Integer
        Dim iposs(6) As Integer
        Dim ipass(6) As Integer

        ' iallure and iallgained are rebuilt from ivtc and iposs each time a detailed summary is
        ' printed, and they give the success percentage.
        Dim iallcreds As Integer, iallure As Integer, iallsuc As Integer, iallgained As Integer

        Dim renderTable As C1.C1PrintDocument.RenderTable

        ' sYear is used below only to build the default text and CSV file names.
        sYear = sRight(frmStarMain.lblYear.Text, 4)

        'check for user options
        sUser_courses3 = Space(25)
        ' If no include button is checked, position 1 keeps the space that Space(25) put there.
        If optInclude1.Checked Then
            Mid(sUser_courses3, 1, 1) = "0"
        ElseIf optInclude2.Checked Then
            Mid(sUser_courses3, 1, 1) = "1"
        ElseIf optInclude3.Checked Then
            Mid(sUser_courses3, 1, 1) = "2"
        ElseIf optInclude4.Checked Then
            Mid(sUser_courses3, 1, 1) = "3"
        ElseIf optInclude5.Checked Then
            Mid(sUser_courses3, 1, 1) = "4"
        ElseIf optInclude6.Checked Then
            Mid(sUser_courses3, 1, 1) = "5"
        End If

        If optOrderBy1.Checked Then
            Mid(sUser_courses3, 2, 1) = "0"
        Else
            Mid(sUser_courses3, 2, 1) = "1"
        End If

        ' bprintverbose decides below whether the print document is started at once or lazily at
        ' the first student, so that each student can begin on a new page.
        If optPrintFormat1.Checked Then
            Mid(sUser_courses3, 3, 1) = "0"
            bprintverbose = True
        Else
            Mid(sUser_courses3, 3, 1) = "1"
            bprintverbose = False
        End If

        ' bOrientation and sHeadertext are read by setup_printer when the document is prepared.
        bOrientation = True
        sHeadertext = "List of Students"

        ' The options are passed to save_default before any file dialog appears, so this call
        ' happens even when the user later cancels the text file choice.
        Call save_default("User_students", sUser_courses3)

        ' Every mode except the per-student text files switches the form's tab control to index 9;
        ' a second check later repeats this for the print modes only.
        If optInclude4.Checked = False Then
            Me.TabControl1.SelectedIndex = 9
        End If
        ' sfile starts empty. Mode 4 rebuilds it for each student, while modes 5 and 6 set it once
        ' here and show it in the completion message.
        irl = -1
        sfile = ""

        ' Modes 1 and 3 need no file set-up, so these branches do nothing beyond setting the
        ' orientation flag.
        If optInclude1.Checked Then
            'Print to C1PrintDocument

        ElseIf optInclude3.Checked Then
            'verbose
            bOrientation = True

        ElseIf optInclude4.Checked Then
            ' Dir with the Directory attribute returns an empty string when the results folder is
            ' absent. Creating the folder here is needed so that opening each student's file
            ' inside it later does not fail.
            If Dir(sApppath & "\results", FileAttribute.Directory) = "" Then
                MkDir(sApppath & "\results")
            End If


            'less verbose
        ElseIf optInclude5.Checked Then
            ' Mode 5 offers a default name built from the year. A cancelled dialog, an empty name
            ' or the bare "*.txt" pattern leaves the handler before the printer is set up or any
            ' file is opened.
            sfd1.FileName = "Star results " & sYear & ".txt"
            If sfd1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            If sfd1.FileName = "" Or sfd1.FileName = "*.txt" Then
                Exit Sub
            End If

            ' ".txt" is added only when the file name has no extension.
            If System.IO.Path.GetExtension(sfd1.FileName) = "" Then
                ' For example, "report" becomes "report.txt", while "report.csv" is kept
                ' unchanged.
                sfd1.FileName = sfd1.FileName & ".txt"
            End If

            sfile = sfd1.FileName
            ' FreeFile returns the next unused VB file number. That number, kept in ires, is the
            ' handle for every Print call until the file is closed at the end of the handler.
            ires = FreeFile()
            FileOpen(ires, sfile, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

            'for excel
        ElseIf optInclude6.Checked Then
            'Create Excel output file to input results

            sAppDesktop = My.Computer.FileSystem.SpecialDirectories.Desktop

            ' The CSV file goes straight to the desktop under a fixed name, with no dialog. Output
            ' mode replaces any existing file with that name.
            sfd1.FileName = "Star Students Standards " & sYear & ".csv" 'excel

            sfile = sAppDesktop & "\" & sfd1.FileName
            ires = FreeFile()
            FileOpen(ires, sfile, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

            'Header Line
            Print(ires, "Student,Unit,Version,Title,Level,Credits,Result,Credits gained,Provider,Code" & vbNewLine)
        End If

        ' Every mode except CSV sets up cpd1. The document is started now for mode 1 or for the
        ' compact format. For the verbose format in modes 2 and 3, it is started at the first
        ' student instead, and NewPage is used for each later student.
        If optInclude6.Checked = False Then

            Call setup_printer(cpd1, sHeadertext, bOrientation, True)
            If bprintverbose = False Or optInclude1.Checked = True Then
                cpd1.StartDoc()
                bPrinterstarted = True
            End If
        End If
        ' The wait cursor stays on through the query loops. It is set back to the arrow after each
        ' student in the file modes and once more at the end.
        Me.Cursor = Cursors.WaitCursor

        'Establish RDs
        rsdd = New DORLERABase

        ' The student query returns eight columns that are later read by position: 0 ID, 1 family
        ' name, 2 first names, 3 year, 4 gender, 5 ethnicity, 6 NSID, 7 comment.
        rsdd.OpenConnection()

        If Me.optOrderBy1.Checked Then
            ' Distinct applies to all eight columns, so a student whose rows in Student courses
            ' differ in any of them, such as Comment, appears more than once.
            rsdd.SQL = "Select Distinct [Student ID],[Family name], [First names], [Year], [Gender], [Ethncity],[NSID], [Comment] from [Student courses] ORDER BY [Family name],[First names]"
        Else
            ' Year is padded to two characters before sorting so that text order matches number
            ' order: " 9" sorts before "10", whereas "9" would sort after it.
            rsdd.SQL = "Select Distinct [Student ID],[Family name], [First names], right('  ' & [Year],2), [Gender], [Ethncity],[NSID],[Comment] from [Student courses] ORDER BY right('  ' & [Year],2),[Family name],[First names]"
        End If

        If optInclude4.Checked = False And optInclude5.Checked = False And optInclude6.Checked = False Then
            Me.TabControl1.SelectedIndex = 9
        End If

        ' Every query in this handler follows the same sequence: OpenConnection, set SQL,
        ' InitialiseCommand, InitialiseDataAdapter, then FillDataTable into a new DataTable.
        rsdd.InitialiseCommand()
        rsdd.InitialiseDataAdapter()
        trd = New DataTable
        rsdd.FillDataTable(trd)

        ' With no students, nothing is written, but EndDoc and the completion message below still
        ' run.
        If trd.Rows.Count > 0 Then
            For ids = 0 To trd.Rows.Count - 1
                ' File branch for modes 4, 5 and 6. All output goes through Print to the file
                ' number in ires.
                If optInclude4.Checked = True Or optInclude5.Checked = True Or optInclude6.Checked = True Then
                    If optInclude4.Checked = True Then
                        ' The file name keeps only letters and spaces from "family first". For
                        ' example, "O'Brien" and "Sean" give "OBrien Sean.txt". Two students whose
                        ' names reduce to the same letters share one file name, and the later file
                        ' replaces the earlier one.
                        sname = "" & trd.Rows(ids).Item(1) & " " & trd.Rows(ids).Item(2)
                        sfile = ""
                        For ipl = 1 To Len(sname)
                            ' The lower-cased character is tested for membership, but the original
                            ' character is kept, so capitals survive in the file name.
                            If InStr("qwertyuiopasdfghjklzxcvbnm ", LCase(Mid(sname, ipl, 1)), CompareMethod.Binary) > 0 Then
                                sfile = sfile & Mid(sname, ipl, 1)
                            End If
                        Next ipl
                        sfile = sfile & ".txt"
                        ires = FreeFile()
                        ' Each student's file is opened here and closed once all of that student's
                        ' courses have been written.
                        FileOpen(ires, sApppath & "\results\" & sfile, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                        lblKid.Text = "Creating a results text file for : " & trd.Rows(ids).Item(1) & ", " & trd.Rows(ids).Item(2)
                        lblKid.Refresh()
                    End If
                    'Write student heading
                    If Not optInclude6.Checked Then
                        ' In CSV mode no heading line is written. Instead, asort holds "family
                        ' first" with a space rather than a comma, so that it stays a single CSV
                        ' field at the start of every unit row.
                        Print(ires, "" & trd.Rows(ids).Item(1) & ", " & trd.Rows(ids).Item(2) & vbNewLine)
                    Else
                        asort = "" & trd.Rows(ids).Item(1) & " " & trd.Rows(ids).Item(2)
                    End If

                    ' The counters are reset per student, not per course. The level totals printed
                    ' after each course therefore also include that student's earlier courses.
                    iallcreds = 0
                    iallsuc = 0
                    idc = 0
                    For ipl = 0 To 5
                        iposs(ipl) = 0
                        ivtc(ipl) = 0
                        idt(ipl) = 0
                        ipass(ipl) = 0
                    Next

                    'get all courses studied
                    Dim rsc As DORLERABase

                    ' Each lookup opens its own DORLERABase connection and disposes it when its rows
                    ' are done, so connections nest student, course, unit and result deep.
                    rsc = New DORLERABase

                    rsc.OpenConnection()
                    ' Val turns the student ID into a number for the unquoted SQL comparison. The
                    ' course columns read by position are 0 title, 1 code and 2 comment.
                    rsc.SQL = "SELECT Courses.Title, Courses.Code, Courses.Comment FROM [Student courses] INNER JOIN Courses ON [Student courses].[Course ID] = Courses.Code Where ((([Student courses].[Student ID]) = " & Val("" & trd.Rows(ids).Item(0)) & ")) order by Courses.Title"
                    rsc.InitialiseCommand()
                    rsc.InitialiseDataAdapter()
                    Dim trc As DataTable
                    trc = New DataTable
                    rsc.FillDataTable(trc)
                    If trc.Rows.Count > 0 Then
                        For ipl = 0 To trc.Rows.Count - 1
                            If Not optInclude6.Checked Then
                                ' idc counts the student's courses but is not printed.
                                Print(ires, "   Course : " & trc.Rows(ipl).Item(0) & vbCrLf)
                            End If
                            idc = idc + 1

                            'show units studied for each course in standards number order
                            Dim rsd As DORLERABase

                            rsd = New DORLERABase

                            rsd.OpenConnection()
                            ' Single quotes in the course code are doubled to keep the SQL string
                            ' literal intact, so AB'1 becomes 'AB''1'. Unit columns by position
                            ' are 0 code, 1 version, 2 level, 3 credits, 4 provider name, 5 title,
                            ' 6 provider.
                            rsd.SQL = "SELECT [Code], [Version], [Level], [Credits], [Provider name], [Title], [Provider] FROM [Course units] Where [Course ID] = '" & Replace("" & trc.Rows(ipl).Item(1), "'", "''") & "' order by [Code]"
                            rsd.InitialiseCommand()
                            rsd.InitialiseDataAdapter()
                            Dim trd2 As DataTable
                            trd2 = New DataTable
                            rsd.FillDataTable(trd2)
                            If trd2.Rows.Count > 0 Then
                                For ik = 0 To trd2.Rows.Count - 1
                                    aid = ""
                                    ' ares starts each CSV row with the student name and a comma;
                                    ' the unit fields are appended later.
                                    ares = asort & ","
                                    Dim rsr As DORLERABase

                                    rsr = New DORLERABase

                                    rsr.OpenConnection()
                                    ' Only the first matching result row is read. A student with
                                    ' several rows for the same code shows just that first one.
                                    rsr.SQL = "Select [Result], [Date] from [Results] where [Student ID] = " & Val("" & trd.Rows(ids).Item(0)) & " and [Code] = '" & Replace("" & trd2.Rows(ik).Item(0), "'", "''") & "'"
                                    rsr.InitialiseCommand()
                                    rsr.InitialiseDataAdapter()
                                    Dim trr As DataTable
                                    trr = New DataTable
                                    rsr.FillDataTable(trr)
                                    ' The result fields are cleared for every unit. This stops the
                                    ' previous unit's result or credits from leaking into a unit
                                    ' that has no result row.
                                    aresdate = ""
                                    aid = ""
                                    acresult = ""
                                    atemp = ""
                                    aresblank = ""
                                    If trr.Rows.Count > 0 Then
                                        aresdate = "" & trr.Rows(0).Item(0)
                                        aid = aresdate
                                        ' For A, M or E the credits are added to iallcreds, and
                                        ' aresdate gets a suffix. For example, M with 4 credits
                                        ' becomes "M  Cr:4". That suffix never equals "X", so the
                                        ' X checks below are unaffected.
                                        If aresdate = "A" Or aresdate = "M" Or aresdate = "E" Then
                                            aresdate = aresdate & "  Cr:" & trd2.Rows(ik).Item(3)
                                            iallcreds = CInt(iallcreds + Val("" & trd2.Rows(ik).Item(3)))
                                        End If
                                        aresblank = "" & trr.Rows(0).Item(1)
                                        ' A result of X skips the unit completely: no text line,
                                        ' no CSV row and no counting. Any other code, such as N,
                                        ' counts as attempted.
                                        If aresdate <> "X" Then
                                            atemp = ""
                                            ' Val of a blank or non-numeric level gives 0. Such a
                                            ' unit, or one above level 5, is still printed but is
                                            ' left out of the level counters.
                                            idr = CInt(Val("" & trd2.Rows(ik).Item(2))) 'this is the level for the result record
                                            If idr > 0 And idr < 6 Then
                                                ' Example: a level 2 unit worth 5 credits with
                                                ' result A adds 1 to idt(2) and ipass(2) and 5 to
                                                ' ivtc(2) and iposs(2), and sets the credits-gained
                                                ' field to "5". With result N, only idt(2) and
                                                ' ivtc(2) change.
                                                idt(idr) = idt(idr) + 1 'no of possibles
                                                ivtc(idr) = CInt(ivtc(idr) + Val("" & trd2.Rows(ik).Item(3)))
                                                If aid = "A" Or aid = "M" Or aid = "E" Then
                                                    iposs(idr) = CInt(iposs(idr) + Val("" & trd2.Rows(ik).Item(3)))
                                                    acresult = "" & trd2.Rows(ik).Item(3)
                                                    ipass(idr) = ipass(idr) + 1
                                                End If
                                            End If
                                            If Not optInclude6.Checked Then
                                                Print(ires, "      Standard : " & trd2.Rows(ik).Item(0) & "  Version : " & trd2.Rows(ik).Item(1) & "  Level : " & trd2.Rows(ik).Item(2) & "    Result : " & trr.Rows(0).Item(0) & " Credits gained : " & trd2.Rows(ik).Item(3) & vbNewLine)
                                            End If
                                        End If
                                    Else
                                        ' With no result row, the text modes print "not yet
                                        ' entered". aresdate stays empty, so CSV mode still writes
                                        ' the unit row, with blank result and credits-gained
                                        ' fields.
                                        If Not optInclude6.Checked Then
                                            Print(ires, "      Standard : " & trd2.Rows(ik).Item(0) & "  Version : " & trd2.Rows(ik).Item(1) & "  Level : " & trd2.Rows(ik).Item(2) & "    Result : not yet entered" & vbNewLine)
                                        End If
                                    End If
                                    If aresdate <> "X" And optInclude6.Checked Then

                                        'need these source fields in the order of the destination results table columns
                                        atitle = "" & trd2.Rows(ik).Item(5)
                                        ' Commas in the title are replaced one at a time with
                                        ' spaces, so "Read, write" becomes "Read  write" and does
                                        ' not add a CSV column. Only the title and provider name
                                        ' are treated this way.
                                        Do While InStr(atitle, ",") > 0
                                            Mid(atitle, (InStr(atitle, ",")), 1) = " "
                                        Loop
                                        aprov = "" & trd2.Rows(ik).Item(4)
                                        Do While InStr(aprov, ",") > 0
                                            Mid(aprov, (InStr(aprov, ",")), 1) = " "
                                        Loop
                                        ares = ares & "" & trd2.Rows(ik).Item(0) & "," & trd2.Rows(ik).Item(1) & "," & atitle & "," & trd2.Rows(ik).Item(2) & "," & trd2.Rows(ik).Item(3) & "," & aid & "," & acresult & "," & aprov & "," & trd2.Rows(ik).Item(6)

                                        Print(ires, ares & vbNewLine)

                                    End If
                                    ' The result table and its DORLERABase are disposed for each
                                    ' unit, before the next unit opens its own.
                                    trr.Dispose()
                                    rsr.Dispose()

                                Next ik
                            End If
                            trd2.Dispose()
                            rsd.Dispose()

                            'display total creds gainable and gained for the course
                            If optInclude4.Checked = True Or optInclude5.Checked = True Then
                                'calc level results here
                                For ilevel = 1 To 5
                                    If Val("" & ivtc(ilevel).ToString) > 0 Then
                                        Print(ires, "      Level " & ilevel & " units attempted : " & idt(ilevel) & vbCrLf)
                                        Print(ires, "      Level " & ilevel & " units passed : " & ipass(ilevel) & vbCrLf)
                                        Print(ires, "      Level " & ilevel & " credits attempted : " & ivtc(ilevel) & vbCrLf)
                                        Print(ires, "      Level " & ilevel & " credits gained : " & iposs(ilevel) & vbCrLf)
                                    End If
                                Next ilevel
                            End If

                            'look for C RB D for a course code
                            If Not optInclude6.Checked Then
                                'Check for other results but for courses not yet studied
                                Dim rso As DORLERABase

                                rso = New DORLERABase

                                rso.OpenConnection()
                                rso.SQL = "SELECT * FROM [Course assessments] Where [Course ID] = '" & Replace("" & trc.Rows(ipl).Item(1), "'", "''") & "' order by [Code]"
                                rso.InitialiseCommand()
                                rso.InitialiseDataAdapter()
                                Dim trt As DataTable
                                trt = New DataTable
                                rso.FillDataTable(trt)
                                If trt.Rows.Count > 0 Then
                                    For ik = 0 To trt.Rows.Count - 1
                                        aid = ""
                                        Dim rsv As DORLERABase
                                        rsv = New DORLERABase
                                        rsv.OpenConnection()
                                        rsv.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & trd.Rows(ids).Item(0)) & " and [Code] = '" & Replace("" & trt.Rows(ik).Item(3), "'", "''") & "'"
                                        rsv.InitialiseCommand()
                                        rsv.InitialiseDataAdapter()
                                        Dim trv As DataTable
                                        trv = New DataTable
                                        rsv.FillDataTable(trv)
                                        aresdate = ""
                                        If trv.Rows.Count > 0 Then
                                            aresdate = "" & trv.Rows(0).Item(0)
                                            aid = aresdate
                                            If aresdate <> "X" Then
                                                ' Y prints Passed and adds to iallsuc. N prints Not
                                                ' passed. Any other code prints "Not yet assessed"
                                                ' directly followed by the assessment name, with no
                                                ' separator, and X is left out.
                                                If aresdate = "Y" Then
                                                    iallsuc = iallsuc + 1
                                                    Print(ires, "      Other assessment : " & trt.Rows(ik).Item(2) & " Passed" & vbNewLine)
                                                ElseIf aresdate = "N" Then
                                                    Print(ires, "      Other assessment : " & trt.Rows(ik).Item(2) & "  Not passed" & vbNewLine)
                                                Else
                                                    Print(ires, "      Other assessment : Not yet assessed" & trt.Rows(ik).Item(2) & vbNewLine)
                                                End If
                                                If optInclude5.Checked = True Then
                                                    If aresdate = "Y" Then
                                                        iallsuc = iallsuc + 1
                                                    End If
                                                End If
                                            End If
                                        Else
                                            ' An assessment with no result row is printed the same
                                            ' way as an unrecognised code.
                                            Print(ires, "      Other assessment : Not yet assessed" & trt.Rows(ik).Item(2) & vbNewLine)
                                        End If
                                        trv.Dispose()
                                        rsv.Dispose()
                                    Next ik
                                End If
                                trt.Dispose()
                                rso.Dispose()

                                'Display comment for course if there is one
                                If "" & trd.Rows(ids).Item(7) <> "" Then
                                    Print(ires, "      Teacher comment : " & trd.Rows(ids).Item(7) & vbCrLf)
                                End If
                                ' A blank line separates one course's block from the next.
                                Print(ires, vbCrLf)

                            End If
                        Next ipl

                    End If

                    trc.Dispose()
                    rsc.Dispose()

                    '****** Close and save this file here **********

                    If optInclude4.Checked = True Then
                        ' Only the per-student files are closed here. The single text file and the
                        ' CSV file stay open across all students and are closed after the loop.
                        FileClose(ires)
                    End If

                    Me.Cursor = Cursors.Arrow
                Else
                    'Print results  now each course is sorted it is possible to print out an average
                    If (Me.optInclude2.Checked = True Or Me.optInclude3.Checked = True) And Me.optPrintFormat1.Checked Then
                        If bPrinterstarted = False Then
                            cpd1.StartDoc()
                            bPrinterstarted = True
                        Else
                            cpd1.NewPage()
                            bPrinterstarted = True
                        End If
                    End If
                    bbyonestudent = False
                    Dim bPrintstudentheading2 As Boolean
                    Dim bPrintstudentheading1 As Boolean

                    bPrintstudentheading2 = False
                    bPrintstudentheading1 = False
                    bbyonestudent = False
                    'output only one line of student courses
                    If Me.optInclude1.Checked = True Then

                        renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                        renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                        renderTable.Columns.AddSome(4)
                        renderTable.Body.Rows.AddSome(1)
                        renderTable.Columns(0).WidthStr = "5.0cm"
                        renderTable.Columns(1).WidthStr = "1.5cm"
                        renderTable.Columns(2).WidthStr = "3.0cm"
                        renderTable.Columns(3).WidthStr = "4.0cm"
                        renderTable.StyleTableCell.BackColor = Color.White

                        renderTable.Body.Cell(0, 0).RenderText.Text = "" & trd.Rows(ids).Item(1) & ", " & trd.Rows(ids).Item(2)
                        renderTable.Body.Cell(0, 1).RenderText.Text = "" & trd.Rows(ids).Item(3)
                        ' Only "M" or "Male" prints Male. Every other value, blank included,
                        ' prints Female.
                        If ("" & trd.Rows(ids).Item(4) = "M" Or "" & trd.Rows(ids).Item(4) = "Male") Then
                            renderTable.Body.Cell(0, 2).RenderText.Text = "Male"
                        Else
                            renderTable.Body.Cell(0, 2).RenderText.Text = "Female"
                        End If

                        renderTable.Body.Cell(0, 3).RenderText.Text = "" & trd.Rows(ids).Item(5)
                        cpd1.RenderBlock(renderTable)
                        renderTable.Dispose()
                    ElseIf Me.optInclude2.Checked = True Then
                        bPrintstudentheading2 = False

                        'get all courses studied
                        Dim rscourse As DORLERABase

                        rscourse = New DORLERABase

                        rscourse.OpenConnection()
                        rscourse.SQL = "SELECT Courses.Title FROM [Student courses] INNER JOIN Courses ON [Student courses].[Course ID] = Courses.Code Where ((([Student courses].[Student ID]) = " & Val("" & trd.Rows(ids).Item(0)) & ")) order by Courses.Title"
                        rscourse.InitialiseCommand()
                        rscourse.InitialiseDataAdapter()
                        Dim trcourse As DataTable
                        trcourse = New DataTable
                        rscourse.FillDataTable(trcourse)
                        If trcourse.Rows.Count > 0 Then
                            For ipl = 0 To trcourse.Rows.Count - 1

                                renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                                renderTable.Columns.AddSome(5)
                                renderTable.Body.Rows.AddSome(1)
                                renderTable.Columns(0).WidthStr = "5.0cm"
                                renderTable.Columns(1).WidthStr = "1.5cm"
                                renderTable.Columns(2).WidthStr = "2.5cm"
                                renderTable.Columns(3).WidthStr = "3.0cm"
                                renderTable.Columns(4).WidthStr = "5.0cm"
                                renderTable.StyleTableCell.BackColor = Color.White
                                If bPrintstudentheading2 = False Then
                                    bPrintstudentheading2 = True

                                    renderTable.Body.Cell(0, 0).RenderText.Text = "" & trd.Rows(ids).Item(1) & ", " & trd.Rows(ids).Item(2)
                                    renderTable.Body.Cell(0, 1).RenderText.Text = "" & trd.Rows(ids).Item(3)
                                    If ("" & trd.Rows(ids).Item(4) = "M" Or "" & trd.Rows(ids).Item(4) = "Male") Then
                                        renderTable.Body.Cell(0, 2).RenderText.Text = "Male"
                                    Else
                                        renderTable.Body.Cell(0, 2).RenderText.Text = "Female"
                                    End If

                                    renderTable.Body.Cell(0, 3).RenderText.Text = "" & trd.Rows(ids).Item(5)
                                End If
                                renderTable.Body.Cell(0, 4).RenderText.Text = "" & trcourse.Rows(ipl).Item(0)
                                cpd1.RenderBlock(renderTable)
                                renderTable.Dispose()
                            Next ipl
                        End If
                        trcourse.Dispose()

                        rscourse.Dispose()
                    ElseIf Me.optInclude3.Checked = True Then
                        'Print to C1PrintDocument
                        iallcreds = 0
                        iallsuc = 0

                        For ipl = 0 To 6
                            iposs(ipl) = 0
                            ivtc(ipl) = 0
                        Next

                        ' bprintstudent1 is reset only per student. Once any course has units, the
                        ' level summary is printed after that course and every later course of the
                        ' same student.
                        bprintstudent1 = False
                        cpd1.RenderBlockText(vbCrLf & "Student : " & trd.Rows(ids).Item(1) & ", " & trd.Rows(ids).Item(2) & Chr(13) & Chr(13), lDocstyleA14B)

                        'get all courses studied
                        Dim rscourse As DORLERABase

                        rscourse = New DORLERABase

                        rscourse.OpenConnection()
                        rscourse.SQL = "SELECT Courses.Title, Courses.Code, Courses.Comment FROM [Student courses] INNER JOIN Courses ON [Student courses].[Course ID] = Courses.Code Where ((([Student courses].[Student ID]) = " & Val("" & trd.Rows(ids).Item(0)) & ")) order by Courses.Title"
                        rscourse.InitialiseCommand()
                        rscourse.InitialiseDataAdapter()
                        Dim trcourse As DataTable
                        trcourse = New DataTable
                        rscourse.FillDataTable(trcourse)

                        If trcourse.Rows.Count > 0 Then
                            For ipl = 0 To trcourse.Rows.Count - 1
                                ' Each course heading shows its title and code, followed by two
                                ' carriage returns.
                                cpd1.RenderBlockText("Course : " & trcourse.Rows(ipl).Item(0) & "   Code : " & trcourse.Rows(ipl).Item(1) & Chr(13) & Chr(13), lDocstyleA14B)

                                ' The flag is reused here to mean that the unit header row has
                                ' been printed for this course, so the header appears once before
                                ' the first unit that is not X.
                                bPrintstudentheading2 = False

                                'show units studied for each course in standards number order
                                Dim rsd As DORLERABase

                                rsd = New DORLERABase

                                rsd.OpenConnection()
                                ' This unit query orders its columns differently from the file
                                ' branch: 0 code, 1 title, 2 version, 3 level, 4 credits, 5
                                ' provider name. Credits are therefore read from position 4 here,
                                ' not 3.
                                rsd.SQL = "SELECT [Code], [Title], [Version], [Level], [Credits], [Provider name] FROM [Course units] Where [Course ID] = '" & Replace("" & trcourse.Rows(ipl).Item(1), "'", "''") & "' order by [Code]"
                                rsd.InitialiseCommand()
                                rsd.InitialiseDataAdapter()
                                Dim trd2 As DataTable
                                trd2 = New DataTable
                                rsd.FillDataTable(trd2)
                                If trd2.Rows.Count > 0 Then
                                    bprintstudent1 = True

                                    For ik = 0 To trd2.Rows.Count - 1
                                        aid = ""
                                        aresdate = ""

                                        Dim rsr As DORLERABase

                                        rsr = New DORLERABase

                                        rsr.OpenConnection()
                                        rsr.SQL = "Select [Result], [Date] from [Results] where [Student ID] = " & Val("" & trd.Rows(ids).Item(0)) & " and [Code] = '" & Replace("" & trd2.Rows(ik).Item(0), "'", "''") & "'"
                                        rsr.InitialiseCommand()
                                        rsr.InitialiseDataAdapter()
                                        Dim trr As DataTable
                                        trr = New DataTable
                                        rsr.FillDataTable(trr)
                                        aresdate = ""
                                        aresblank = ""
                                        If trr.Rows.Count > 0 Then
                                            aresdate = "" & trr.Rows(0).Item(0)
                                            aid = aresdate
                                            If aresdate = "A" Or aresdate = "M" Or aresdate = "E" Then
                                                aresdate = aresdate & "  Cr:" & trd2.Rows(ik).Item(4)
                                                iallcreds = CInt(iallcreds + Val("" & trd2.Rows(ik).Item(4)))
                                            End If
                                            aresblank = "" & trr.Rows(0).Item(1)
                                            ' Both X and a missing result are kept out of the
                                            ' level totals. Any other code adds its credits to
                                            ' attempted, and A, M or E also adds them to gained.
                                            If aid <> "X" And aid <> "" Then
                                                idr = CInt(Val("" & trd2.Rows(ik).Item(3))) 'this is the level for the result record
                                                If idr > 0 And idr < 6 Then
                                                    ivtc(idr) = CInt(ivtc(idr) + Val("" & trd2.Rows(ik).Item(4)))
                                                    If aid = "A" Or aid = "M" Or aid = "E" Then
                                                        iposs(idr) = CInt(iposs(idr) + Val("" & trd2.Rows(ik).Item(4)))
                                                    End If
                                                End If
                                            End If
                                        Else
                                            ' With no result row, aid stays empty. The unit is
                                            ' still printed, with a blank result.
                                            aid = ""
                                        End If

                                        trr.Dispose()
                                        rsr.Dispose()

                                        ' Every unit except those marked X is printed, including
                                        ' units with no result yet.
                                        If aid <> "X" Then

                                            If bPrintstudentheading2 = False Then
                                                bPrintstudentheading2 = True

                                                ' The header and each data row are separate one-row
                                                ' tables with identical column widths
                                                ' (1.8+10.3+2+2+2+5+2+2 = 27.1 cm), which is what
                                                ' keeps their columns lined up.
                                                renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                                renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Bold)
                                                renderTable.Columns.AddSome(8)
                                                renderTable.Body.Rows.AddSome(1)
                                                renderTable.Columns(0).WidthStr = "1.8cm"
                                                renderTable.Columns(1).WidthStr = "10.3cm"
                                                renderTable.Columns(2).WidthStr = "2.0cm"
                                                renderTable.Columns(3).WidthStr = "2.0cm"
                                                renderTable.Columns(4).WidthStr = "2.0cm"
                                                renderTable.Columns(5).WidthStr = "5.0cm"
                                                renderTable.Columns(6).WidthStr = "2.0cm"
                                                renderTable.Columns(7).WidthStr = "2.0cm"
                                                renderTable.StyleTableCell.BackColor = Color.Goldenrod

                                                renderTable.Body.Cell(0, 0).RenderText.Text = "Standard"
                                                renderTable.Body.Cell(0, 1).RenderText.Text = "Title"
                                                renderTable.Body.Cell(0, 2).RenderText.Text = "Ver"
                                                renderTable.Body.Cell(0, 3).RenderText.Text = "Level"
                                                renderTable.Body.Cell(0, 4).RenderText.Text = "Credits"
                                                renderTable.Body.Cell(0, 5).RenderText.Text = "Provider"
                                                renderTable.Body.Cell(0, 6).RenderText.Text = "Result"
                                                renderTable.Body.Cell(0, 7).RenderText.Text = "Creds Gained"

                                                cpd1.RenderBlock(renderTable)
                                                renderTable.Dispose()

                                            End If
                                            'print out units that have been attempted.
                                            renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                            renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                                            renderTable.Columns.AddSome(8)
                                            renderTable.Body.Rows.AddSome(1)
                                            renderTable.Columns(0).WidthStr = "1.8cm"
                                            renderTable.Columns(1).WidthStr = "10.3cm"
                                            renderTable.Columns(2).WidthStr = "2.0cm"
                                            renderTable.Columns(3).WidthStr = "2.0cm"
                                            renderTable.Columns(4).WidthStr = "2.0cm"
                                            renderTable.Columns(5).WidthStr = "5.0cm"
                                            renderTable.Columns(6).WidthStr = "2.0cm"
                                            renderTable.Columns(7).WidthStr = "2.0cm"
                                            renderTable.StyleTableCell.BackColor = Color.White

                                            renderTable.Body.Cell(0, 0).RenderText.Text = "" & trd2.Rows(ik).Item(0) 'Standard
                                            renderTable.Body.Cell(0, 1).RenderText.Text = "" & trd2.Rows(ik).Item(1) 'Title
                                            renderTable.Body.Cell(0, 2).RenderText.Text = "" & trd2.Rows(ik).Item(2) 'Version
                                            renderTable.Body.Cell(0, 3).RenderText.Text = "" & trd2.Rows(ik).Item(3) 'Level
                                            renderTable.Body.Cell(0, 4).RenderText.Text = "" & trd2.Rows(ik).Item(4) 'Credits
                                            renderTable.Body.Cell(0, 5).RenderText.Text = "" & trd2.Rows(ik).Item(5) 'Provider name
                                            renderTable.Body.Cell(0, 6).RenderText.Text = aid

                                            ' The credits-gained cell is filled only for A, M or
                                            ' E. Other results leave it blank.
                                            If aid = "A" Or aid = "M" Or aid = "E" Then
                                                renderTable.Body.Cell(0, 7).RenderText.Text = "" & trd2.Rows(ik).Item(4)
                                            End If

                                            cpd1.RenderBlock(renderTable)
                                            renderTable.Dispose()


                                        End If

                                    Next ik
                                End If
                                trd2.Dispose()
                                rsd.Dispose()

                                ' A blank spacer line goes between the unit rows and the summary.
                                cpd1.RenderBlockText("  " & Chr(13))
                                If bprintstudent1 Then
                                    renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                    renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Bold)
                                    ' The 17 summary columns are a label, then five groups of
                                    ' level, attempted and gained, then the success percentage.
                                    ' Their widths add up to 2.1 + 5×(1.2+1.9+1.5) + 2.0 = 27.1
                                    ' cm, matching the unit table.
                                    renderTable.Columns.AddSome(17)
                                    renderTable.Body.Rows.AddSome(1)
                                    renderTable.Columns(0).WidthStr = "2.1cm"
                                    renderTable.Columns(1).WidthStr = "1.2cm"
                                    renderTable.Columns(2).WidthStr = "1.9cm"
                                    renderTable.Columns(3).WidthStr = "1.5cm"
                                    renderTable.Columns(4).WidthStr = "1.2cm"
                                    renderTable.Columns(5).WidthStr = "1.9cm"
                                    renderTable.Columns(6).WidthStr = "1.5cm"
                                    renderTable.Columns(7).WidthStr = "1.2cm"
                                    renderTable.Columns(8).WidthStr = "1.9cm"
                                    renderTable.Columns(9).WidthStr = "1.5cm"
                                    renderTable.Columns(10).WidthStr = "1.2cm"
                                    renderTable.Columns(11).WidthStr = "1.9cm"
                                    renderTable.Columns(12).WidthStr = "1.5cm"
                                    renderTable.Columns(13).WidthStr = "1.2cm"
                                    renderTable.Columns(14).WidthStr = "1.9cm"
                                    renderTable.Columns(15).WidthStr = "1.5cm"
                                    renderTable.Columns(16).WidthStr = "2.0cm"
                                    renderTable.StyleTableCell.BackColor = Color.Goldenrod
                                    renderTable.Body.Cell(0, 0).RenderText.Text = "Credits"
                                    renderTable.Body.Cell(0, 1).RenderText.Text = "Level"
                                    renderTable.Body.Cell(0, 2).RenderText.Text = "Attempted"
                                    renderTable.Body.Cell(0, 3).RenderText.Text = "Gained"
                                    renderTable.Body.Cell(0, 4).RenderText.Text = "Level"
                                    renderTable.Body.Cell(0, 5).RenderText.Text = "Attempted"
                                    renderTable.Body.Cell(0, 6).RenderText.Text = "Gained"
                                    renderTable.Body.Cell(0, 7).RenderText.Text = "Level"
                                    renderTable.Body.Cell(0, 8).RenderText.Text = "Attempted"
                                    renderTable.Body.Cell(0, 9).RenderText.Text = "Gained"
                                    renderTable.Body.Cell(0, 10).RenderText.Text = "Level"
                                    renderTable.Body.Cell(0, 11).RenderText.Text = "Attempted"
                                    renderTable.Body.Cell(0, 12).RenderText.Text = "Gained"
                                    renderTable.Body.Cell(0, 13).RenderText.Text = "Level"
                                    renderTable.Body.Cell(0, 14).RenderText.Text = "Attempted"
                                    renderTable.Body.Cell(0, 15).RenderText.Text = "Gained"
                                    renderTable.Body.Cell(0, 16).RenderText.Text = "Success %"

                                    cpd1.RenderBlock(renderTable)
                                    renderTable.Dispose()

                                    renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                    renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                                    renderTable.Columns.AddSome(17)
                                    renderTable.Body.Rows.AddSome(1)
                                    renderTable.Columns(0).WidthStr = "2.1cm"
                                    renderTable.Columns(1).WidthStr = "1.2cm"
                                    renderTable.Columns(2).WidthStr = "1.9cm"
                                    renderTable.Columns(3).WidthStr = "1.5cm"
                                    renderTable.Columns(4).WidthStr = "1.2cm"
                                    renderTable.Columns(5).WidthStr = "1.9cm"
                                    renderTable.Columns(6).WidthStr = "1.5cm"
                                    renderTable.Columns(7).WidthStr = "1.2cm"
                                    renderTable.Columns(8).WidthStr = "1.9cm"
                                    renderTable.Columns(9).WidthStr = "1.5cm"
                                    renderTable.Columns(10).WidthStr = "1.2cm"
                                    renderTable.Columns(11).WidthStr = "1.9cm"
                                    renderTable.Columns(12).WidthStr = "1.5cm"
                                    renderTable.Columns(13).WidthStr = "1.2cm"
                                    renderTable.Columns(14).WidthStr = "1.9cm"
                                    renderTable.Columns(15).WidthStr = "1.5cm"
                                    renderTable.Columns(16).WidthStr = "2.0cm"
                                    ' Every cell except the label is right-aligned so that the
                                    ' figures line up under their headers.
                                    renderTable.Body.Cell(0, 1).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 4).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 5).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 6).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 7).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 8).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 9).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 10).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 11).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 12).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 13).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 14).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 15).Style.TextAlignHorz = AlignHorzEnum.Right
                                    renderTable.Body.Cell(0, 16).Style.TextAlignHorz = AlignHorzEnum.Right

                                    renderTable.StyleTableCell.BackColor = Color.White

                                    renderTable.Body.Cell(0, 0).RenderText.Text = "Attempted/Gained"
                                    renderTable.Body.Cell(0, 1).RenderText.Text = "1"
                                    renderTable.Body.Cell(0, 2).RenderText.Text = ivtc(1).ToString
                                    renderTable.Body.Cell(0, 3).RenderText.Text = iposs(1).ToString
                                    renderTable.Body.Cell(0, 4).RenderText.Text = "2"
                                    renderTable.Body.Cell(0, 5).RenderText.Text = ivtc(2).ToString
                                    renderTable.Body.Cell(0, 6).RenderText.Text = iposs(2).ToString
                                    renderTable.Body.Cell(0, 7).RenderText.Text = "3"
                                    renderTable.Body.Cell(0, 8).RenderText.Text = ivtc(3).ToString
                                    renderTable.Body.Cell(0, 9).RenderText.Text = iposs(3).ToString
                                    renderTable.Body.Cell(0, 10).RenderText.Text = "4"
                                    renderTable.Body.Cell(0, 11).RenderText.Text = ivtc(4).ToString
                                    renderTable.Body.Cell(0, 12).RenderText.Text = iposs(4).ToString
                                    renderTable.Body.Cell(0, 13).RenderText.Text = "5"
                                    renderTable.Body.Cell(0, 14).RenderText.Text = ivtc(5).ToString
                                    renderTable.Body.Cell(0, 15).RenderText.Text = iposs(5).ToString
                                    ' The percentage is gained credits over attempted credits
                                    ' across levels 1 to 5. For example, 15 of 20 gives "75.00".
                                    ' Zero attempted credits gives "0.00", which avoids dividing
                                    ' by zero. Because the arrays are per student, this percentage
                                    ' covers all of the student's courses printed so far.
                                    iallure = 0
                                    iallgained = 0
                                    For ilevel = 1 To 5
                                        iallure = iallure + ivtc(ilevel)
                                        iallgained = iallgained + iposs(ilevel)
                                    Next ilevel
                                    If iallure = 0 Then
                                        asuccess = "0.00"
                                    Else
                                        asuccess = Format((100 * iallgained) / iallure, "##0.00")
                                    End If

                                    renderTable.Body.Cell(0, 16).RenderText.Text = asuccess
                                    cpd1.RenderBlock(renderTable)
                                    renderTable.Dispose()
                                    cpd1.RenderBlockText("  " & Chr(13))

                                End If

                                'Check for other results but for courses not yet studied
                                bPrintstudentheading2 = False

                                Dim rso As DORLERABase

                                rso = New DORLERABase

                                rso.OpenConnection()
                                ' Assessment columns read by position are 2 name, 3 code used for
                                ' the result lookup, and 4 provider.
                                rso.SQL = "SELECT * FROM [Course assessments] Where [Course ID] = '" & Replace("" & trcourse.Rows(ipl).Item(1), "'", "''") & "' order by [Code]"
                                rso.InitialiseCommand()
                                rso.InitialiseDataAdapter()
                                Dim trv As DataTable
                                trv = New DataTable
                                rso.FillDataTable(trv)

                                If trv.Rows.Count > 0 Then
                                    For ik = 0 To trv.Rows.Count - 1
                                        aid = ""
                                        Dim rsv As DORLERABase
                                        rsv = New DORLERABase
                                        rsv.OpenConnection()
                                        rsv.SQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & trd.Rows(ids).Item(0)) & " and [Code] = '" & Replace("" & trv.Rows(ik).Item(3), "'", "''") & "'"
                                        rsv.InitialiseCommand()
                                        rsv.InitialiseDataAdapter()
                                        Dim trr As DataTable
                                        trr = New DataTable
                                        rsv.FillDataTable(trr)
                                        aid = ""
                                        aresdate = ""
                                        If trr.Rows.Count > 0 Then
                                            aresdate = "" & trr.Rows(0).Item(0)
                                            aid = aresdate
                                        End If

                                        trr.Dispose()
                                        rsv.Dispose()
                                        ' Assessments without a result are still printed, with an
                                        ' empty result cell. Only X is left out.
                                        If aid <> "X" Then

                                            If bPrintstudentheading2 = False Then
                                                bPrintstudentheading2 = True

                                                renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                                renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Bold)
                                                renderTable.Columns.AddSome(3)
                                                renderTable.Body.Rows.AddSome(1)
                                                renderTable.Columns(0).WidthStr = "6.1cm"
                                                renderTable.Columns(1).WidthStr = "6.0cm"
                                                renderTable.Columns(2).WidthStr = "2.0cm"
                                                renderTable.StyleTableCell.BackColor = Color.Goldenrod

                                                renderTable.Body.Cell(0, 0).RenderText.Text = "Other Outcomes"
                                                renderTable.Body.Cell(0, 1).RenderText.Text = "Provider"
                                                renderTable.Body.Cell(0, 2).RenderText.Text = "Result"

                                                cpd1.RenderBlock(renderTable)
                                                renderTable.Dispose()
                                            End If
                                            renderTable = New C1.C1PrintDocument.RenderTable(cpd1)
                                            renderTable.Body.StyleTableCell.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular)
                                            renderTable.Columns.AddSome(3)
                                            renderTable.Body.Rows.AddSome(1)
                                            renderTable.Columns(0).WidthStr = "6.1cm"
                                            renderTable.Columns(1).WidthStr = "6.0cm"
                                            renderTable.Columns(2).WidthStr = "2.0cm"
                                            renderTable.StyleTableCell.BackColor = Color.White

                                            renderTable.Body.Cell(0, 0).RenderText.Text = "" & trv.Rows(ik).Item(2)
                                            renderTable.Body.Cell(0, 1).RenderText.Text = "" & trv.Rows(ik).Item(4)
                                            renderTable.Body.Cell(0, 2).RenderText.Text = aid

                                            cpd1.RenderBlock(renderTable)
                                            renderTable.Dispose()
                                        End If
                                    Next ik
                                    ' The spacer is added only when the course has assessments.
                                    cpd1.RenderBlockText("  " & Chr(13))
                                End If
                                trv.Dispose()
                                rso.Dispose()

                            Next ipl
                        End If
                        trcourse.Dispose()

                        rscourse.Dispose()

                    End If

                End If
            Next ids
        End If
        ' The student table and its DORLERABase are disposed only after every student has been
        ' processed.
        trd.Dispose()
        rsdd.Dispose()

        Me.Cursor = Cursors.Arrow
        ' EndDoc is called for every mode, after all students are done.
        cpd1.EndDoc()
        ' Mode 4 files were closed per student, so only the message is shown here. Modes 5 and 6
        ' close their single shared file and report its full path.
        If optInclude4.Checked = True Then
            lblKid.Text = ""
            MsgBox("Results file created in " & sApppath & "\results subdirectory")
        ElseIf optInclude5.Checked = True Or optInclude6.Checked = True Then
            FileClose(ires)
            MsgBox(sfile & " complete")
        End If
    End Sub
#End Region

End Class
