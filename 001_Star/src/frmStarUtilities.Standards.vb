Imports System.Data.OleDb
Imports System.IO
Imports JRO
Imports System.Net
Imports Ionic.Zip

Partial Public Class frmStarUtilities
    Inherits System.Windows.Forms.Form

#Region "update program"

    Private Sub txtSchoolemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchoolemail.TextChanged

    End Sub

    Dim l As Integer
    ''' <summary>
    ''' Cycles l through 1 to 4 on each tick, adding one to four dots to the sending label. The
    ''' counter starts at 0, so the first tick gives one dot; after four dots the next tick makes l
    ''' 5, which resets to 1. The trailing spaces keep the text the same width. Refresh repaints the
    ''' label straight away, so it changes even while other work is running.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        l += 1
        If l = 5 Then l = 1
        If (l = 1) Then
            lblStep3.Text = "Sending  .    " & sSize & " meg"
            lblStep3.Refresh()
        ElseIf (l = 2) Then
            lblStep3.Text = "Sending  ..   " & sSize & " meg"
            lblStep3.Refresh()
        ElseIf (l = 3) Then
            lblStep3.Text = "Sending  ...  " & sSize & " meg"
            lblStep3.Refresh()
        Else
            lblStep3.Text = "Sending  .... " & sSize & " meg"
            lblStep3.Refresh()
        End If

    End Sub

#End Region

    Private Sub cmdPrint4IT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint4IT.Click
        PrintFile(sApppath & "\SendDatabaseInstructions.txt")

    End Sub

    ''' <summary>
    ''' Reads the whole instructions text file from the application folder and hands it to textprint
    ''' to print. If the file is not there, it shows a message and prints nothing.
    ''' </summary>
    Public Sub PrintFile(ByVal Filename As String)

        If (Dir(sApppath & "\SendDatabaseInstructions.txt") <> "") Then
            Dim s2read As String = My.Computer.FileSystem.ReadAllText(sApppath & "\SendDatabaseInstructions.txt")
            Dim TextPrinter = New textprint(s2read)
            TextPrinter.Print()
        Else
            MsgBox("The file of instructions ('SendDatabaseInstructions.txt') could not be found.")
        End If

    End Sub

#Region "import standards"

    ''' <summary>
    ''' Reports whether standards.txt is in the application folder and whether it has already been
    ''' imported. It compares the file's date with the "Units date" setting that import_standards
    ''' saves, and uses the result to enable Button5 and show grpDone.
    ''' </summary>
    Private Sub check_latest_file()
        Dim vDate As Date
        If Dir(sApppath & "\standards.txt") <> "" Then
            ' vDate stays at its default Date value when the file is missing, and the comparison
            ' further down still uses that value.
            vDate = FileDateTime(sApppath & "\standards.txt")
            Label36.Text = "The file 'standards.txt' dated " & sLeft(vDate, 10) & vbCrLf & "has been found in your \star directory."
            Button5.Enabled = True
        Else
            Label36.Text = "The file 'standards.txt' is NOT" & vbCrLf & "currently in your \star directory."
            Button5.Enabled = False
        End If

        Dim sDate = get_default("Units date")
        Dim stmp As String = sLeft(vDate, 10)
        ' Turns dd/MM/yyyy text into yyyyMMdd: the last four characters, then characters 4–5, then
        ' the first two. This is the form import_standards saves, so equal strings mean this file
        ' has already been loaded.
        stmp = sRight(stmp, 4) & Mid(stmp, 4, 2) & sLeft(stmp, 2)
        If sDate = stmp Then
            ' For the one site name tested here, grpDone is never shown, so that site can always
            ' import again.
            If sLeft(LCase$(sSitename), 6) <> "evbetec" Then

                grpDone.Visible = True
            End If
        Else
            ' The dates differ, so the import button depends only on whether the file exists.
            Button5.Enabled = (Dir(sApppath & "\standards.txt") <> "")
            grpDone.Visible = False
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        import_standards()
    End Sub

    ''' <summary>
    ''' Replaces the whole [Units] table with the rows of standards.txt. It deletes every existing
    ''' unit, then inserts each data line that passes the code, domain and level filters. Every
    ''' hundredth inserted row updates the progress list and bar. It saves the file's yyyyMMdd date
    ''' as "Units date", which check_latest_file and CheckVersionNumber compare against.
    ''' </summary>
    Private Sub import_standards()
        Dim sSQL, sCode, sTitle, sCredits, sLevel, sStandardVersion As String
        Dim con As OleDbConnection

        pgb1.Visible = True
        grpDone.Visible = False
        lstStandards.Items.Clear()
        ' Button5 stays enabled during the import only for the special site name. It is enabled
        ' again for everyone when the import finishes.
        If sLeft(LCase$(sSitename), 6) <> "evbetec" Then
            Button5.Enabled = False
        End If

        ' Delete current standards in database
        Dim n As Long
        Dim i As Integer
        Dim k As Integer
        ' All current standards are removed before the file is read. If the import stops part way,
        ' [Units] holds only the rows inserted up to that point.
        sSQL = "Delete * from [Units]"
        Dim WDAB As New DORLERABase
        WDAB.update(sSQL)
        WDAB.Dispose()

        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";")

        con.Open()
        Dim myCommand As OleDbCommand
        Dim sDate2 As String
        sDate2 = FileDateTime(sApppath & "\standards.txt")
        sDate2 = Format(CDate(sDate2), "dd/MM/yyyy")
        sDate2 = sLeft(sDate2, 10)
        ' Same dd/MM/yyyy to yyyyMMdd conversion as in check_latest_file, so the saved "Units
        ' date" matches the string compared there.
        sDate2 = sRight(sDate2, 4) & Mid(sDate2, 4, 2) & sLeft(sDate2, 2)

        i = FreeFile()
        n = 0
        FileOpen(i, sApppath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Dim s As String
        Dim sCodeAll As String
        Dim sDescAll As String
        ' Reads the first line before the loop and throws it away, so a header line is never
        ' imported.
        s = LineInput(i)
        Do Until EOF(i)
            s = LineInput(i)
            ' Blank lines jump to the label at the end of the loop body and are skipped.
            If Trim(s) = "" Then GoTo nextrecord
            ' The line's fields are read by successive sChop calls in a fixed order: code,
            ' version, title, description, level, credits, then six more fields.
            sCode = sChop(s)
            ' And binds tighter than Or, so a row passes when the code is below 90000 and
            ' chkIgnore is off, or for the special site, or whenever chkIgnore is on. For example,
            ' code 91234 with chkIgnore off passes only at that site.
            If chkIgnore.Checked = False And Val(sCode) < 90000 Or sLeft(LCase$(sSitename), 6) = "evbetec" _
            Or chkIgnore.Checked = True Then
                sStandardVersion = sChop(s)
                ' sTitle is cut to 60 characters but is not inserted. The Title column gets the
                ' description, cut to 140 characters.
                sTitle = choppit(sChop(s), 60)
                sDescAll = choppit(sChop(s), 140)

                sLevel = sChop(s)
                sCredits = sChop(s)
                ' Only the last of the six fields read here is kept. That sixth field is the
                ' domain, which is checked against the exclusions and stored as [Domain].
                For k = 1 To 6
                    sCodeAll = sChop(s)
                Next

                If sCodeAll <> "" Then

                    ' The domain is wrapped in pipes and both sides are uppercased, so only a
                    ' whole, case-insensitive domain name matches an entry in sExclusions. Level
                    ' is compared as a string, so "4" and above (for example "5") pass whatever
                    ' the domain.
                    If InStr(UCase$(sExclusions), "|" & UCase$(sCodeAll) & "|") = 0 Or sLevel >= "4" _
                    Or sLeft(LCase$(sSitename), 6) = "evbetec" Or chkIgnore.Checked = True Then ' one site has a problem with capitalisation of A
                        n = n + 1
                        ' OleDb parameters are matched by position, not by name. The six
                        ' AddWithValue calls must stay in the same order as the six question
                        ' marks.
                        sSQL = "INSERT INTO [Units] ([Code],[Version],[Level],[Credits],[Title],[Domain]) VALUES (?,?,?,?,?,?)"
                        myCommand = New OleDbCommand(sSQL, con)
                        myCommand.CommandType = CommandType.Text
                        myCommand.Parameters.AddWithValue("@Code", sCode)
                        myCommand.Parameters.AddWithValue("@Version", sStandardVersion)
                        myCommand.Parameters.AddWithValue("@Level", sLevel)
                        myCommand.Parameters.AddWithValue("@Credits", sCredits)
                        myCommand.Parameters.AddWithValue("@Title", sDescAll)
                        myCommand.Parameters.AddWithValue("@Domain", sCodeAll)
                        myCommand.ExecuteNonQuery()

                        ' True only when n is a multiple of 100. For n = 2500, n / 100 = 25 and n
                        ' \ 100 = 25, so the row is shown; for n = 2550, 25.5 is not equal to 25,
                        ' so it is not.
                        If n / 100 = n \ 100 Then
                            lstStandards.Items.Add(sCode & " " & sStandardVersion & " " & sDescAll)
                            If lstStandards.Items.Count > 20 Then
                                ' Scrolls the list so the newest 20 entries stay in view.
                                lstStandards.TopIndex = lstStandards.Items.Count - 20
                            End If
                            lstStandards.Refresh()
                            ' The bar moves one step per thousand rows inserted. At n = 2500 it
                            ' shows Int(2.5) = 2.
                            pgb1.Value = Int(n / 1000)
                            pgb1.Refresh()
                        End If

                    End If
                End If
            End If
nextrecord:
        Loop
        FileClose(i)
        ' The date is saved only after the whole file has been read, so the "already imported"
        ' state in check_latest_file holds only after a completed pass.
        save_default("Units date", sDate2)

        con.Close()
        con.Dispose()
        MsgBox("Import process complete")
        pgb1.Visible = False
        Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the standards tab. On first use it asks whether excluded domains should be ignored and
    ''' stores the answer as "Exclusions" ("1" = ignore, "0" = apply). Afterwards it sets chkIgnore
    ''' from the stored value. It then builds sExclusions before check_latest_file runs.
    ''' </summary>
    Private Sub cmdNZQA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNZQA.Click
        clear_buttons()
        TabControl1.Visible = True

        cmdNZQA.Image = picStars.Image
        cmdNZQA.ForeColor = Color.White
        If get_default("Exclusions") = "" Then
            Dim i As Integer
            i = MsgBox("You have the option to INCLUDE ALL standards, ignoring the Excluded Domains." & vbCr _
            & "Would you like to do that? (You can change your mind again later)", MsgBoxStyle.YesNo)
            ' MsgBox returns 6 when the user clicks Yes.
            If i = 6 Then
                chkIgnore.Checked = True
                save_default("Exclusions", "1")
            Else
                chkIgnore.Checked = False
                save_default("Exclusions", "0")
            End If
        ElseIf get_default("Exclusions") = "0" Then
            chkIgnore.Checked = False
        Else
            chkIgnore.Checked = True
        End If
        load_exclusions()
        TabControl1.SelectedIndex = 3
        check_latest_file()
        GroupBox3.Refresh()
        GroupBox3.Visible = False


    End Sub

    ''' <summary>
    ''' Downloads a short text holding the date of the latest standards file and passes it to
    ''' CheckVersionNumber. When that returns True, it downloads the zip archive and extracts it
    ''' into the application folder, where standards.txt is then found.
    ''' </summary>
    Private Sub check_for_new_standards()
        Dim version As String
        Dim myWebClient As WebClient
        myWebClient = New WebClient
        version = myWebClient.DownloadString("http://downloads.example/Downloads/standards.txt")
        myWebClient.Dispose()
        If CheckVersionNumber(version) Then
            ' The old archive is deleted first because DownloadFile without its overwrite argument
            ' fails if the target file already exists.
            If Dir(sApppath & "\standards.zip") <> "" Then Kill(sApppath & "\standards.zip")
            My.Computer.Network.DownloadFile("http://downloads.example/Downloads/standards.zip", sApppath & "\standards.zip")
            Using zip As ZipFile = New ZipFile(sApppath & "\standards.zip")
                zip.ExtractAll(sApppath)
            End Using

        Else
            MsgBox("No New Version")
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the downloaded dd/MM/yyyy text is later than the saved "Units date", or
    ''' when nothing has been imported yet. Empty or non-date text and dates that are not later all
    ''' fall through and return the Boolean default, False.
    ''' </summary>
    Private Function CheckVersionNumber(ByVal version As String) As Boolean
        Dim VersionDate As Date
        If version = "" Then Exit Function
        If Not IsDate(version) Then Exit Function
        VersionDate = Format(CDate(version), "dd/MM/yyyy")
        ' Rearranges the downloaded text into yyyyMMdd, the form import_standards saves, so both
        ' can be compared as numbers with Val.
        Dim sDate = sRight(version, 4) & Mid(version, 4, 2) & sLeft(version, 2)
        Dim mydate = get_default("Units date")
        If mydate = "" Then Return True
        If Val(sDate) > Val(mydate) Then
            MsgBox("There is a new version")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds sExclusions, a single string with every excluded domain between pipes, and fills
    ''' lstExclusions with the same names. The import, cmdCheck_Click and cmdNZQA_Click all rely on
    ''' this string being built before they use it.
    ''' </summary>
    Public Sub load_exclusions()

        lstExclusions.Items.Clear()
        ' The leading pipe, plus one after each name, lets callers search for "|name|". This
        ' matches only whole names, so "History" does not match inside "History of Christianity".
        sExclusions = "|"
        sExclusions &= "Accounting -Generic|"
        sExclusions &= "Agricultural and Horticultural Science|"
        sExclusions &= "Algebra|"
        sExclusions &= "Art History|"
        sExclusions &= "Biblical Studies|"
        sExclusions &= "Biology|"
        sExclusions &= "Calculus|"
        sExclusions &= "Chemistry|"
        sExclusions &= "Chinese|"
        sExclusions &= "Christian Ethics|"
        sExclusions &= "Christian Leadership|"
        sExclusions &= "Christian Mission|"
        sExclusions &= "Christian Theological Studies|"
        sExclusions &= "Christian Worship And Preaching|"
        sExclusions &= "Classical Studies|"
        sExclusions &= "Cook Islands Māori|"
        sExclusions &= "Dance Choreography|"
        sExclusions &= "Dance Performance|"
        sExclusions &= "Dance Perspectives|"
        sExclusions &= "Design - Computer Graphics|"
        sExclusions &= "Design - Graphic Communication|"
        sExclusions &= "Developing Christian Spirituality|"
        sExclusions &= "Drama Creation|"
        sExclusions &= "Drama Performance|"
        sExclusions &= "Drama Studies|"
        sExclusions &= "Earth Science|"
        sExclusions &= "Economics|"
        sExclusions &= "English for Speakers of Other Languages|"
        sExclusions &= "English Oral Language|"
        sExclusions &= "English Visual Language|"
        sExclusions &= "English Written Language|"
        sExclusions &= "Environmental Sustainability|"
        sExclusions &= "Family, Community and Society Studies|"
        sExclusions &= "Food Technology And Nutrition|"
        sExclusions &= "French|"
        sExclusions &= "Generic Computing|"
        sExclusions &= "Generic Design|"
        sExclusions &= "Geography|"
        sExclusions &= "Geometry|"
        sExclusions &= "German|"
        sExclusions &= "Hangarau|"
        sExclusions &= "Health Education|"
        sExclusions &= "History|"
        sExclusions &= "History of Christianity|"
        sExclusions &= "Home and Life Sciences - Textile Technology|"
        sExclusions &= "Indonesian|"
        sExclusions &= "Japanese|"
        sExclusions &= "Korean|"
        sExclusions &= "Korero|"
        sExclusions &= "Korero Me Nga Reo|"
        sExclusions &= "Latin|"
        sExclusions &= "Lea Faka - Tonga|"
        sExclusions &= "Legal Studies|"
        sExclusions &= "Macro Economics|"
        sExclusions &= "Making Music|"
        sExclusions &= "Māori Geography|"
        sExclusions &= "Materials Technology|"
        sExclusions &= "Mathematical Processes|"
        sExclusions &= "Mathematical Studies|"
        sExclusions &= "Measurement|"
        sExclusions &= "Media Studies|"
        sExclusions &= "Micro Economics|"
        sExclusions &= "Music Studies|"
        sExclusions &= "Music Technology|"
        sExclusions &= "Nga Mahi Toi|"
        sExclusions &= "Number|"
        sExclusions &= "Oranga|"
        sExclusions &= "Pangarau|"
        sExclusions &= "Panui|"
        sExclusions &= "Physical Education|"
        sExclusions &= "Physics|"
        sExclusions &= "Practical Art|"
        sExclusions &= "Probability|"
        sExclusions &= "Process Technology|"
        sExclusions &= "Psychology|"
        sExclusions &= "Putaiao|"
        sExclusions &= "Reading|"
        sExclusions &= "Samoan|"
        sExclusions &= "Science - Core|"
        sExclusions &= "Sociology|"
        sExclusions &= "Software Development - Programming|"
        sExclusions &= "Spanish|"
        sExclusions &= "Sports Practice|"
        sExclusions &= "Sports Skills|"
        sExclusions &= "Statistics|"
        sExclusions &= "Systems Technology|"
        sExclusions &= "Te Reo Rangatira|"
        sExclusions &= "Technology - General Education|"
        sExclusions &= "Text and Information Management - Generic|"
        sExclusions &= "Tikanga-a-Iwi|"
        sExclusions &= "Trigonometry|"
        sExclusions &= "Tuhituhi|"
        sExclusions &= "Understanding Religion|"
        sExclusions &= "Vagahau Niue|"
        sExclusions &= "Whakarongo|"
        sExclusions &= "Writing|"

        Dim m As String
        Dim s As String = sExclusions
        ' Drops the leading pipe. Each pass then adds the text before the next pipe and cuts the
        ' string just past that pipe, so the loop stops after the last name, when no pipe is left.
        s = sRight(s, Len(s) - 1)
        m = InStr(s, "|")
        Do Until m = 0
            lstExclusions.Items.Add(sLeft(s, m - 1))
            s = sRight(s, Len(s) - m)
            m = InStr(s, "|")
        Loop

    End Sub

    Private Sub cmdExcludeds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcludeds.Click

        clear_buttons()
        TabControl1.Visible = True

        cmdExcludeds.Image = picStars.Image
        cmdExcludeds.ForeColor = Color.White
        TabControl1.SelectedIndex = 4
        setup_grdCheck()

    End Sub

    ''' <summary>
    ''' Resets grdCheck to a header row only. Columns 2–4 have width 0, so they are hidden but still
    ''' hold the course ID, the standard code and the OK/Excluded result. cmdCheck_Click reads these
    ''' back when it deletes.
    ''' </summary>
    Private Sub setup_grdCheck()

        With grdCheck
            ' Clears every existing cell before the column and row counts change, so nothing from
            ' a previous check is left.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 5
            .Column(0).Width = 400
            .Column(1).Width = 220
            .Column(2).Width = 0
            .Column(3).Width = 0
            .Column(4).Width = 0
            .Column(0).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Column(1).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Column(2).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Column(3).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Column(4).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Cell(0, 0).Text = "Course / Standard"
            .Cell(0, 1).Text = "Domain"
            .Cell(0, 2).Text = "Course"
            .Cell(0, 3).Text = "Standard"
            .Cell(0, 4).Text = "Result"
            .Rows = 1
            .FixedCols = 0
        End With
    End Sub
    ''' <summary>
    ''' Lists each course with its standards below it and marks each standard as OK or Excluded by
    ''' its domain. If any are excluded, it offers to delete them from [Course Units] and to delete
    ''' their results from [Results].
    ''' </summary>
    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click
        load_exclusions()
        Dim dtCourses As DataTable
        Dim i, iCount, j As Integer
        Dim WDAB As New DORLERABase
        WDAB.OpenConnection()
        WDAB.SQL = "Select [Code], [Title] from [Courses] order by [Title]"
        WDAB.InitialiseCommand()
        WDAB.InitialiseDataAdapter()
        dtCourses = New DataTable
        WDAB.FillDataTable(dtCourses)
        iCount = 0
        Dim sSQL As String
        Dim ans As Integer
        Dim dtUnits As DataTable
        Dim WDAB2 As DORLERABase
        Dim WDAB3, WDAB4 As DORLERABase
        If dtCourses.Rows.Count > 0 Then
            For i = 0 To dtCourses.Rows.Count - 1
                grdCheck.Rows = grdCheck.Rows + 1
                ' Course title rows leave column 4 empty, so the deletion loop below never treats
                ' them as excluded.
                grdCheck.Cell(grdCheck.Rows - 1, 0).Text = "" & dtCourses.Rows(i)(1)
                WDAB2 = New DORLERABase
                WDAB2.OpenConnection()
                WDAB2.SQL = "Select * from [Course Units] where [Course ID] = '" & twinapostrophes(dtCourses.Rows(i)(0).ToString()) & "' order by [Code]"
                WDAB2.InitialiseCommand()
                WDAB2.InitialiseDataAdapter()
                dtUnits = New DataTable
                WDAB2.FillDataTable(dtUnits)
                If dtUnits.Rows.Count > 0 Then
                    For j = 0 To dtUnits.Rows.Count - 1
                        grdCheck.Rows = grdCheck.Rows + 1
                        grdCheck.Cell(grdCheck.Rows - 1, 0).Text = "     " & dtUnits.Rows(j)(2) & " " & dtUnits.Rows(j)(3) & " " & dtUnits.Rows(j)(6)
                        grdCheck.Cell(grdCheck.Rows - 1, 1).Text = dtUnits.Rows(j)(9)
                        ' This check is case-sensitive and uses the whole domain between pipes.
                        ' The import, by contrast, uppercases both sides.
                        If InStr(sExclusions, "|" & dtUnits.Rows(j)(9) & "|") = 0 Then
                            grdCheck.Cell(grdCheck.Rows - 1, 4).Text = "OK"
                        Else
                            grdCheck.Cell(grdCheck.Rows - 1, 4).Text = "Excluded"
                            iCount = iCount + 1
                        End If
                        grdCheck.Cell(grdCheck.Rows - 1, 2).Text = "" & dtUnits.Rows(j)(1)
                        grdCheck.Cell(grdCheck.Rows - 1, 3).Text = "" & dtUnits.Rows(j)(2)
                    Next
                End If
                WDAB2.Dispose()
            Next
        End If
        WDAB.Dispose()
        If iCount > 0 Then
            ans = MsgBox("There were " & iCount & " standards found from excluded domians." & vbCr & "Do you wish to remove these completely?", MsgBoxStyle.YesNo)
            If ans = 6 Then
                ' Starts at row 1 to skip the header. It uses the hidden course and code columns
                ' filled in above.
                For i = 1 To grdCheck.Rows - 1
                    If grdCheck.Cell(i, 4).Text = "Excluded" Then
                        sSQL = "Delete * from [Course Units] where [Course ID] = '" & twinapostrophes(grdCheck.Cell(i, 2).Text) & "' and [Code] = '" & twinapostrophes(grdCheck.Cell(i, 3).Text) & "'"
                        WDAB3 = New DORLERABase
                        WDAB3.update(sSQL)
                        WDAB3.Dispose()
                        ' Results are removed by code alone, so the results for that standard are
                        ' deleted for every student, not only those in this course.
                        sSQL = "Delete * from [Results] where [Code] = '" & twinapostrophes(grdCheck.Cell(i, 3).Text) & "'"
                        WDAB4 = New DORLERABase
                        WDAB4.update(sSQL)
                        WDAB4.Dispose()
                    End If
                Next
                MsgBox("Deletion complete")
            End If
        End If
    End Sub


    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        clear_buttons()
        TabControl1.Visible = True

        cmdUpdate.Image = picStars.Image
        cmdUpdate.ForeColor = Color.White
        ' Restores the report radio buttons from the saved settings. Any value other than "0",
        ' including an empty one, selects optAll.
        If get_default("optAll") <> "0" Then
            optAll.Checked = True
        ElseIf get_default("optChanges") = "1" Then
            optChanges.Checked = True
        End If

        TabControl1.SelectedIndex = 5
        GroupBox4.Visible = False
        ' The wording depends on the source: the caption of cmdUpdate, sCMPath, or neither.
        ' GroupBox4 (the year filter) is shown only in the last case. The text added to Label24
        ' below is shared by all three.
        If cmdUpdate.Text = "Update Data from MUSAC" Then
            Label25.Text = "Update standards' results from MUSAC"
            Label27.Text = "Update students' details from MUSAC"
            Label24.Text = "This process will check the MUSAC database for standards "
            Label26.Text = "This process will revisit the MUSAC database to reimport " & vbCr _
           & "the basic details for each student. Existing data will be " & vbCr _
           & "replaced by the latest information from the MUSAC " & vbCr _
           & "database."
        ElseIf sCMPath = "The Edge" Then
            Label25.Text = "Update standards' results from The Edge"
            Label27.Text = "Update students' details from The Edge"
            Label24.Text = "This process will check the The Edge file for standards "
            Label26.Text = "This process will revisit the The Edge file to reimport " & vbCr _
           & "the basic details for each student. Existing data will be " & vbCr _
           & "replaced by the latest information from the The Edge " & vbCr _
           & "file."
        Else
            Label25.Text = "Update standards' results from KAMAR"
            Label27.Text = "Update students' details from KAMAR"
            Label24.Text = "This process will check the KAMAR file for standards "
            Label26.Text = "This process will revisit the KAMAR file to reimport " & vbCr _
           & "the basic details for each student. Existing data will be " & vbCr _
           & "replaced by the latest information from the KAMAR " & vbCr _
           & "file."
            GroupBox4.Visible = True

        End If
        Label24.Text = Label24.Text & vbCr _
        & "taken by Star students and, where results are found which" & vbCr _
        & "are() 'better' than those already here, they will be replaced." & vbCr _
        & "This does not apply to X results found here and these will" & vbCr _
        & "NOT be altered."

    End Sub

    Private Sub cmdStandards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStandards.Click
        update_standards_from_KAMAR()
    End Sub

    ''' <summary>
    ''' Results from selbetor.csv lines "R,ID,NSID,Standard,Version,Result,Date" for the standards of
    ''' the Star courses each student (matched by NSID) takes. A result replaces the one here only
    ''' when it ranks higher (N, A, M, E); an X here is never altered.
    ''' </summary>
    Private Sub update_standards_from_KAMAR()
        Dim sF(), sHere, sNew, sDone As String
        Dim dtKids As DataTable
        Dim i As Integer
        If Dir(sApppath & "\selbetor.csv") = "" Then
            MsgBox("The export file 'selbetor.csv' cannot be found in your \star directory.")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        lstChanges.Items.Clear()
        ' Only "R" lines with at least seven fields and an NSID are returned, so sF(2) to sF(6)
        ' always exist here.
        For Each sF In kamar_lines("R", 6)
            ' "just this year" (KAMAR) keeps only results dated in this database's year
            If GroupBox4.Visible And chkYears.Checked And sRight(sF(6), 4) <> sRight(frmStarMain.lblYear.Text, 4) Then Continue For
            ' One row per Star student with this NSID who is in a course containing this standard.
            ' With no match, the inner loop does nothing.
            dtKids = kamar_table("Select distinct [Student courses].[Student ID], [Family name], [First names] from [Student courses] inner join [Course units] on [Student courses].[Course ID] = [Course units].[Course ID] where [NSID] = ? and [Course units].[Code] = ?", sF(2), sF(3))
            For i = 0 To dtKids.Rows.Count - 1
                lblWho.Text = dtKids.Rows(i)(2) & " " & dtKids.Rows(i)(1)
                lblWho.Refresh()
                sHere = ""
                With kamar_table("Select [Result] from [Results] where [Student ID] = ? and [Code] = ?", dtKids.Rows(i)(0), sF(3))
                    If .Rows.Count > 0 Then sHere = Trim("" & .Rows(0)(0))
                End With
                sNew = UCase(sF(5))
                If sHere = "X" Then
                    sDone = "X here - not altered"
                ElseIf InStr("|N|A|M|E|", "|" & sNew & "|") > InStr("|N|A|M|E|", "|" & sHere & "|") Then
                    ' sRDetails is the shared array that save_result reads. Only items 1–4 and 6
                    ' are set here, and item 5 keeps whatever value it had.
                    sRDetails(1) = "" & dtKids.Rows(i)(0)
                    sRDetails(2) = sF(3)
                    sRDetails(3) = sF(4)
                    sRDetails(4) = sNew
                    sRDetails(6) = sF(6)
                    Dim oDA As New DORLERABase
                    oDA.save_result()
                    oDA.Dispose()
                    sDone = "CHANGED"
                Else
                    sDone = "no change"
                End If
                If optAll.Checked Or sDone = "CHANGED" Then
                    ' Mid from position 18 skips the 17 characters of "Update Data from " in the
                    ' button caption and leaves just the source name.
                    lstChanges.Items.Add(lblWho.Text & "   " & sF(3) & "   Star: " & sHere & "   " & Mid(cmdUpdate.Text, 18) & ": " & sNew & "   " & sDone)
                End If
            Next
        Next
        lblWho.Text = ""
        Me.Cursor = Cursors.Arrow
        MsgBox("Update complete")
    End Sub

    Private Sub cmdData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdData.Click
        Dim sF() As String
        Dim dtKids As DataTable
        Dim i As Integer
        If cmdUpdate.Text = "Update Data from MUSAC" Then
            ' MUSAC: gender and ethnicity (Cells4 columns 22 and 244 of cm.mdb) of the row = Student ID
            Me.Cursor = Cursors.WaitCursor
            lstChanges.Items.Clear()
            dtKids = kamar_table("Select distinct [Student ID], [Family name], [First names] from [Student courses]")
            For i = 0 To dtKids.Rows.Count - 1
                ' Both values are looked up by the numeric Student ID. A student is updated only
                ' if at least one of the two values is not empty.
                sF = {retrievexMUSAC(22, 4, Val("" & dtKids.Rows(i)(0)), "cm.mdb"), retrievexMUSAC(244, 4, Val("" & dtKids.Rows(i)(0)), "cm.mdb")}
                If sF(0) & sF(1) <> "" Then update_details(dtKids.Rows(i)(2) & " " & dtKids.Rows(i)(1), "[Gender],[Ethncity]", "[Student ID]", dtKids.Rows(i)(0), {sF(0), eth(sF(1))})
            Next
        ElseIf Dir(sApppath & "\selbetor.csv") = "" Then
            MsgBox("The export file 'selbetor.csv' cannot be found in your \star directory.")
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
            lstChanges.Items.Clear()
            ' student lines: S,ID,NSID,Family name,First names,Year,DOB,...,Gender (14),Ethnicity (15)
            For Each sF In kamar_lines("S", 14)
                update_details(sF(4) & " " & sF(3), "[Family name],[First names],[Year],[Gender],[Ethncity],[DOB]", "[NSID]", sF(2), {sF(3), sF(4), sF(5), sF(13), eth(sF(14)), sF(6)})
            Next
        End If
        lblWho.Text = ""
        Me.Cursor = Cursors.Arrow
        MsgBox("Update complete")
    End Sub

    ''' <summary>
    ''' Puts sNew into sFields of the Star students whose sKey column equals oKey, and reports it in
    ''' lstChanges (unchanged students only with optAll).
    ''' </summary>
    Private Sub update_details(ByVal sWho As String, ByVal sFields As String, ByVal sKey As String, ByVal oKey As Object, ByVal sNew() As String)
        ' Compares the first matching row's current values with sNew as "|"-joined strings, then
        ' updates all rows that have the key. For example, M and Asian give "|M|Asian" on both
        ' sides, which counts as no change.
        Dim sOld As String = ""
        Dim i As Integer
        Dim dt As DataTable = kamar_table("Select " & sFields & " from [Student courses] where " & sKey & " = ?", oKey)
        If dt.Rows.Count = 0 Then Exit Sub
        lblWho.Text = sWho
        lblWho.Refresh()
        For i = 0 To UBound(sNew)
            ' Reads the columns in the order of sFields, so sNew must list its values in that same
            ' order.
            sOld = sOld & "|" & dt.Rows(0)(i)
        Next
        If sOld = "|" & String.Join("|", sNew) Then
            If optAll.Checked Then lstChanges.Items.Add(sWho & "   no change")
        Else
            Dim oDA As New DORLERABase
            ' Inserts a placeholder after each field. "[Gender],[Ethncity]" with "[Student ID]"
            ' becomes "Update [Student courses] set [Gender] = ?,[Ethncity] = ? where [Student ID]
            ' = ?". The field and key names go into the SQL text as given.
            oDA.SQL = "Update [Student courses] set " & Replace(sFields, ",", " = ?,") & " = ? where " & sKey & " = ?"
            oDA.InitialiseCommand()
            For i = 0 To UBound(sNew)
                oDA.Command.Parameters.AddWithValue("?", sNew(i))
            Next
            ' The key value is added last, to match the placeholder in the where clause.
            oDA.Command.Parameters.AddWithValue("?", oKey)
            oDA.OpenConnection()
            oDA.Command.ExecuteNonQuery()
            oDA.Dispose()
            lstChanges.Items.Add(sWho & "   " & Mid(sOld, 2) & "   ->   " & String.Join("|", sNew) & "   CHANGED")
        End If
    End Sub

    ''' <summary>
    ''' The selbetor.csv lines of one record type with an NSID and at least iLast + 1 fields, split
    ''' at the commas (sTidy first) and trimmed.
    ''' </summary>
    Private Function kamar_lines(ByVal sType As String, ByVal iLast As Integer) As List(Of String())
        Dim sF() As String
        Dim i, iFile As Integer
        Dim oLines As New List(Of String())
        iFile = FreeFile()
        FileOpen(iFile, sApppath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do Until EOF(iFile)
            ' A comma is added before splitting, so a line that ends in an empty field still
            ' yields that field. This means Split always returns at least one element, so sF(0)
            ' exists.
            sF = Split(sTidy(LineInput(iFile) & ","), ",")
            For i = 0 To UBound(sF)
                sF(i) = Trim(sF(i))
            Next
            ' And and AndAlso share a precedence level and are evaluated left to right. sF(2) is
            ' therefore read only after the record type matches and UBound(sF) is above iLast.
            ' Since the callers pass iLast of at least 6, index 2 exists at that point.
            If sF(0) = sType And UBound(sF) > iLast AndAlso sF(2) <> "" Then oLines.Add(sF)
        Loop
        FileClose(iFile)
        Return oLines
    End Function

    ''' <summary>
    ''' Runs a query with positional "?" parameters filled in from oArgs in order, and returns the
    ''' rows in a new DataTable. With no arguments, the SQL is run as it is.
    ''' </summary>
    Private Function kamar_table(ByVal sSql As String, ByVal ParamArray oArgs() As Object) As DataTable
        Dim dt As New DataTable
        Dim oDA As New DORLERABase
        oDA.OpenConnection()
        oDA.SQL = sSql
        oDA.InitialiseCommand()
        For Each o As Object In oArgs
            oDA.Command.Parameters.AddWithValue("?", o)
        Next
        oDA.FillDataTable(dt)
        oDA.Dispose()
        Return dt
    End Function

    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        ' The designer's Checked = True comes before the form exists and is not saved
        If Not Me.Created Then Exit Sub
        ' Selecting one radio button unchecks the other, so both handlers run and both settings
        ' are saved. cmdUpdate_Click reads "optAll" first.
        If optAll.Checked Then
            save_default("optAll", "1")
        Else
            save_default("optAll", "0")
        End If
    End Sub

    Private Sub optChanges_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optChanges.CheckedChanged
        If Not Me.Created Then Exit Sub
        If optChanges.Checked Then
            save_default("optChanges", "1")
        Else
            save_default("optChanges", "0")
        End If
    End Sub


#End Region

End Class
