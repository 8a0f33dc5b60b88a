' Runs the end-of-year utilities: rolling the database over into next year's file, emailing a
' zipped copy of the database, and importing standards when the form is activated with a pending
' request. Each side-button handler first calls clear_buttons, then highlights its own button and
' switches TabControl1 to its page. The rollover copies the current year's .mdb to a file for the
' next year and points the global dbname at the copy. It then runs a series of DORLERABase delete
' and update statements, shifts course dates through Update_date, and finally restores dbname.
' Settings move through get_default and save_default, and the shared globals sApppath, sSitename
' and dbname build every file path.
Imports System.Data.OleDb
Imports System.IO.File
Imports Ionic.Zip
Imports Star.StaffUserControl
Imports Star.StudentUserControl
Imports Star.CourseUserControl
Imports Star.StudClassUserControl
Imports Star.StudOptionUserControl
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Public Class frmStarUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The standards import runs only while bLoadnewstandards is set. The flag is cleared before
    ''' any work starts, so later activations of the form do nothing until the flag is raised again.
    ''' </summary>
    Private Sub frmStarUtilities_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If bLoadnewstandards Then
            bLoadnewstandards = False
            grpDone.Visible = False
            TabControl1.Visible = True
            cmdNZQA.Image = picStars.Image
            cmdNZQA.ForeColor = Color.White
            TabControl1.SelectedIndex = 3
            ' The form is repainted before the long-running import calls, so the newly selected
            ' tab is visible while they work.
            Me.Refresh()
            check_latest_file()
            load_exclusions()
            ' load_exclusions always runs first. If the stored Exclusions default is non-zero, the
            ' list it produced is then discarded by blanking sExclusions before import_standards
            ' runs.
            If Val(get_default("Exclusions")) = 0 Then
                chkIgnore.Checked = False
            Else
                chkIgnore.Checked = True
                sExclusions = ""
            End If
            import_standards()
        End If
        Exit Sub
    End Sub

    Private Sub frmStarUtilities_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim s As String
        TabControl1.SelectedIndex = 0
        clear_buttons()
        sCMPath = get_default("CMPath")
        ' The branches are tested in order, so the first matching condition sets the caption. When
        ' no branch applies, the update button is hidden.
        If Not sCMPath = "" And Not sCMPath = "KAMAR" And Not sCMPath = "Not using CM" And Not sCMPath = "Neither" And Not bKamar Then
            cmdUpdate.Text = "Update Data from MUSAC"
        ElseIf sCMPath = "The Edge" Then
            cmdUpdate.Text = "Update Data from The Edge"
        ElseIf bKamar Then
            cmdUpdate.Text = "Update Data from KAMAR"
        Else
            cmdUpdate.Visible = False
        End If

        ' bSetting stays True only while the checkbox is being set from the stored default.
        bSetting = True
        s = get_default("Import years")
        ' Val returns 0 for an empty or non-numeric default, so a missing "Import years" setting
        ' leaves the box unchecked.
        If Val(s) = 0 Then
            chkYears.Checked = False
        Else
            chkYears.Checked = True
        End If

        bSetting = False
    End Sub

    ''' <summary>
    ''' Resets all seven side buttons to the shared default colours and removes their images. The
    ''' caller then marks its own button with the picStars image and white text.
    ''' </summary>
    Private Sub clear_buttons()
        cmdEOY.BackColor = lButtonback
        cmdSendDB.BackColor = lButtonback
        cmdNZQA.BackColor = lButtonback
        cmdExcludeds.BackColor = lButtonback
        cmdUpdate.BackColor = lButtonback
        cmdCompact.BackColor = lButtonback
        cmdCopy.BackColor = lButtonback
        cmdEOY.ForeColor = lButtonfore
        cmdSendDB.ForeColor = lButtonfore
        cmdNZQA.ForeColor = lButtonfore
        cmdExcludeds.ForeColor = lButtonfore
        cmdUpdate.ForeColor = lButtonfore
        cmdCompact.ForeColor = lButtonfore
        cmdCopy.ForeColor = lButtonfore
        cmdEOY.Image = Nothing
        cmdSendDB.Image = Nothing
        cmdNZQA.Image = Nothing
        cmdExcludeds.Image = Nothing
        cmdUpdate.Image = Nothing
        cmdCompact.Image = Nothing
        cmdCopy.Image = Nothing

    End Sub

    Private Sub cmdEOY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEOY.Click
        Dim sKey As String
        Dim s As String
        clear_buttons()
        TabControl1.Visible = True
        cmdEOY.Image = picStars.Image
        cmdEOY.ForeColor = Color.White
        TabControl1.SelectedIndex = 1
        ' The stored codes mirror those written by cmdRollover: "2" means remove all and "1" means
        ' delete standards. Any other value, including an empty default, selects retain all.
        sKey = get_default("EOY option")
        If sKey = "2" Then
            optRemoveall.Checked = True
        ElseIf sKey = "1" Then
            optDeletestandards.Checked = True
        Else
            optRetainall.Checked = True
        End If
        sKey = get_default("Update standards")
        ' Only an exact "0" unchecks the box, so a missing default leaves standards updating
        ' switched on.
        If sKey = "0" Then
            chkUpdatestandards.Checked = False
        Else
            chkUpdatestandards.Checked = True
        End If
        ' Builds next year's file name from the last four characters of the main form's year
        ' label. For example, a label ending "2023" gives star2024.mdb in sApppath. gbox1 is shown
        ' only if that file already exists.
        s = Dir(sApppath & "\star" & Val(sRight(frmStarMain.lblYear.Text, 4)) + 1 & ".mdb", vbNormal)
        If Not s = "" Then
            gbox1.Visible = True
        End If
    End Sub

    Private Sub cmdRollover_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRollover.Click
        Dim s, sKey As String
        Dim oDR As DataRow
        Dim oDT As DataTable
        Dim i As Integer
        Dim oDA As DORLERABase
        Me.Cursor = Cursors.WaitCursor
        If optRemoveall.Checked Then
            ' The choices are saved before any file work, so they are remembered even if the
            ' rollover stops part way.
            save_default(("EOY option"), "2")
        ElseIf optDeletestandards.Checked Then
            save_default(("EOY option"), "1")
        ElseIf optRetainall.Checked Then
            save_default(("EOY option"), "0")
        End If
        If chkUpdatestandards.Checked Then
            save_default(("Update standards"), "1")
        Else
            save_default(("Update standards"), "0")
        End If
        FileCopy(sApppath & "\star" & sRight(frmStarMain.lblYear.Text, 4) & ".mdb", sApppath & "\star" & Val(sRight(frmStarMain.lblYear.Text, 4)) + 1 & ".mdb")
        Application.DoEvents()
        ' sKey holds the current database name. dbname is switched to the new copy for every
        ' statement below and is set back from sKey only at the end.
        sKey = dbname
        dbname = sApppath & "\star" & Val(sRight(frmStarMain.lblYear.Text, 4)) + 1 & ".mdb"
        ' Clean up course database removing databases from previous databases

        s = "Delete * from [student courses]"
        Dim oDA4 As New DORLERABase
        oDA4.update(s)
        oDA4.Dispose()
        Dim oDA1 As New DORLERABase
        oDA1.update(s)
        oDA1.Dispose()
        ' The * is the wildcard for the Access LIKE operator, so every Defaults row whose
        ' description starts with Income is removed. Income 0 to Income 4 are written again as
        ' "0.00" near the end.
        s = "Delete * from [Defaults] where [Description] like 'Income*'"
        Dim oDA2 As New DORLERABase
        oDA2.update(s)
        oDA2.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'High_level_costs'"
        Dim oDA5 As New DORLERABase
        oDA5.update(s)
        oDA5.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'High_level_budgets'"
        Dim oDA6 As New DORLERABase
        oDA6.update(s)
        oDA6.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'Contingencies'"
        Dim oDA7 As New DORLERABase
        oDA7.update(s)
        oDA7.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'Contingencies budgets'"
        Dim oDA8 As New DORLERABase
        oDA8.update(s)
        oDA8.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'Contingencies bubbles'"
        Dim oDA9 As New DORLERABase
        oDA9.update(s)
        oDA9.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'Other expenditure'"
        Dim oDA10 As New DORLERABase
        oDA10.update(s)
        oDA10.Dispose()
        s = "Delete * from [Defaults] where [Description] = 'Overheads bubbles'"
        Dim oDA3 As New DORLERABase
        oDA3.update(s)
        oDA3.Dispose()

        ' 2.4.2.0 add option to delete all classes
        If optRemoveall.Checked Then
            s = "Delete * from [Courses]"
            Dim oDA11 As New DORLERABase
            oDA11.update(s)
            oDA11.Dispose()
            s = "Delete * from [Course units]"
            Dim oDA12 As New DORLERABase
            oDA12.update(s)
            oDA12.Dispose()
            s = "Delete * from [Course Assessments]"
            Dim oDA13 As New DORLERABase
            oDA13.update(s)
            oDA13.Dispose()
        ElseIf optDeletestandards.Checked Then
            ' 2.4.2.0 add option to delete all standards
            s = "Delete * from [Course units]"
            Dim oDA14 As New DORLERABase
            oDA14.update(s)
            oDA14.Dispose()
            s = "Delete * from [Course Assessments]"
            Dim oDA15 As New DORLERABase
            oDA15.update(s)
            oDA15.Dispose()
        ElseIf chkUpdatestandards.Checked Then
            ' 2.4.0.4 roll over standards
            update_standards()
        End If

        '       and delete all the financials (this is just in case.. sometimes admin happens!)
        Dim sql2 As String = "Update [Courses] SET [Budget] = ""0"", [Admin] = ""0"", [School staff] = ""0"", [Support staff] = ""0"", [Course] = ""0"", [Materials] = ""0"", [Travel] = ""0"", [Capital] = ""0"", [Other] = ""0"", [Students] = ""0"", [Admin budget] = ""0"", [Staff school budget] = ""0"", [Staff support budget] = ""0"", [Course budget] = ""0"", [Materials budget] = ""0"", [Travel budget] = ""0"", [Capital budget] = ""0"", [Other budget] = ""0"" WHERE [Code] <> ''"
        Dim oDA17 As New DORLERABase
        oDA17.update(sql2)
        oDA17.Dispose()
        s = "Update [Courses] SET [RecResults] = False, [AttRecord] = False, [RecCert] = False, [EntResults] = False, [Invoiced] = False WHERE [Code] <> ''"
        Dim oDA18 As New DORLERABase
        oDA18.update(s)
        oDA18.Dispose()
        ' The bubble fields are set to a single space. The next statement runs afterwards and sets
        ' Other bubbles to an empty string, so that field ends empty while Other expenditure keeps
        ' its space.
        s = "Update [Courses] SET [CMClasses] = "" "", [Admin bubbles] = "" "", [Staff bubbles] = "" "", [StaffSupport bubbles] = "" "", [Course bubbles] = "" "", [Materials bubbles] = "" "", [Travel bubbles] = "" "", [Capital bubbles] = "" "", [Other bubbles] = "" "", [Other expenditure] = "" "" WHERE [Code] <> ''"
        Dim oDA19 As New DORLERABase
        oDA19.update(s)
        oDA19.Dispose()
        s = "Update [Courses] SET [Details school staff] = """", [Details support staff] = """", [Details materials] = """", [Details capital] = """", [Details other] = """", [Details admin] = """", [Details course] = """", [Details travel] = """", [Other bubbles] = """", [Other expenditure] = "" "" WHERE [Code] <> ''"
        Dim oDA20 As New DORLERABase
        oDA20.update(s)
        oDA20.Dispose()

        Dim oDA22 As New DORLERABase
        oDA22.OpenConnection()
        ' Columns are read by position. The loop updates Start from column 4 and End from column
        ' 5, and matches rows on column 1 as the Code.
        oDA22.SQL = "Select * from [Courses]"
        oDA22.InitialiseCommand()
        oDA22.InitialiseDataAdapter()
        oDT = New DataTable
        oDA22.FillDataTable(oDT)
        If oDT.Rows.Count > 0 Then
            For i = 0 To oDT.Rows.Count - 1
                oDR = oDT.Rows(i)
                ' Prefixing "" turns a Null into an empty string, so rows with no date are
                ' skipped. IsDate then skips any text that does not parse as a date.
                If "" & oDR(4).ToString <> "" Then
                    If IsDate(oDR(4)) Then
                        ' The date is moved to the same weekday in the next year and written as a
                        ' #yyyy-MM-dd# literal for Access.
                        s = "Update [Courses] SET [Start] = #" & Format(CDate(Update_date(CDate(oDR(4)))), "yyyy-MM-dd") & "# WHERE [Code] = '" & oDR(1) & "'"
                        Dim oDA23 As New DORLERABase
                        oDA23.update(s)
                        oDA23.Dispose()
                    End If
                End If
                If "" & oDR(5).ToString <> "" Then
                    If IsDate(oDR(5)) Then
                        s = "Update [Courses] SET [End] = #" & Format(CDate(Update_date(CDate(oDR(5)))), "yyyy-MM-dd") & "# WHERE [Code] = '" & oDR(1) & "'"
                        Dim oDA24 As New DORLERABase
                        oDA24.update(s)
                        oDA24.Dispose()
                    End If
                End If
            Next
        End If
        oDA22.Dispose()

        ' These defaults are written before dbname is restored. The year becomes the label year
        ' plus one, and the five Income rows deleted earlier are recreated with zero amounts.
        save_default("Year", "" & Val(sRight(frmStarMain.lblYear.Text, 4)) + 1)
        save_default("Income 0", "0.00")
        save_default("Income 1", "0.00")
        save_default("Income 2", "0.00")
        save_default("Income 3", "0.00")
        save_default("Income 4", "0.00")

        ' Restores the original database name. The main form then reloads its database list, so
        ' the new year's file appears under Select database.
        dbname = sKey
        MsgBox("All done!" & Chr(13) & "The database for " & Val(sRight(frmStarMain.lblYear.Text, 4)) + 1 & " may be accessed via the 'Select database' menu")
        frmStarMain.load_databases()
        frmStarMain.unload_others()
        frmStarMain.clear_buttons()
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Brings each course standard up to the highest version listed for its code in Units. For
    ''' example, if a course unit holds version "2" and Units lists "1" and "3", the last row of the
    ''' ordered result is "3". Since 3 is greater than 2, the row is updated by its ID. Codes with
    ''' no match in Units are left as they are.
    ''' </summary>
    Private Sub update_standards()
        Dim oDT As DataTable
        Dim i, j As Integer
        Dim s, sMine, sVersion As String
        Dim oDR As DataRow
        Dim oDA As DORLERABase
        Dim DA As DORLERABase
        Dim DT As DataTable
        oDA = New DORLERABase
        oDA.OpenConnection()
        oDA.SQL = "Select [ID], [Code], [Version] from [Course units]"
        oDA.InitialiseCommand()
        oDA.InitialiseDataAdapter()
        oDT = New DataTable
        oDA.FillDataTable(oDT)
        If oDT.Rows.Count > 0 Then
            For i = 0 To oDT.Rows.Count - 1
                sMine = oDT.Rows(i).Item(2)
                DA = New DORLERABase
                DA.OpenConnection()
                DA.SQL = "Select [Version] from [Units] where [Code] = '" & oDT.Rows(i).Item(1) & "' order by [Version]"
                DA.InitialiseCommand()
                DA.InitialiseDataAdapter()
                DT = New DataTable
                DA.FillDataTable(DT)

                If DT.Rows.Count > 0 Then
                    ' get the maximum version
                    sVersion = "" & DT.Rows(DT.Rows.Count - 1).Item(0)
                    If Val(sVersion) > Val(sMine) Then
                        s = "Update [Course units] set [Version] = '" & sVersion & "' where [ID] = " & oDT.Rows(i).Item(0)
                        Dim oDA1 As New DORLERABase
                        oDA1.update(s)
                        oDA1.Dispose()
                    End If
                End If
                DA.Dispose()
            Next
        End If
        oDA.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the date in the year after the main form's year that falls on the same weekday and
    ''' lies within three days of the same calendar date, as a dd/MM/yyyy string. For example,
    ''' Monday 6/2/2023 becomes Tuesday 6/2/2024; the shift is 3 - 2 = 1, so one day is subtracted,
    ''' giving Monday 5/2/2024.
    ''' </summary>
    Private Function Update_date(ByVal sSent As Date) As String
        Dim iFirx As Integer
        Dim s1stdow As String
        Dim sTemp As String
        Dim iTemp As Integer
        Dim iLastx As Integer
        Dim iShift As Integer
        Dim sResult As String
        If IsDate(sSent) Then
            sSent = nodots("" & sSent)
            s1stdow = Format(sSent, "dd/MM/yyyy")
            ' For 29 February, if the target year is not a multiple of 4, 1 March of the target
            ' year is used instead. The weekday comparison then sees the same date twice, so the
            ' shift is 0 and 1 March is returned unchanged.
            If sLeft(s1stdow, 5) = "29/02" Then
                ' special case if date is 29th of feb
                iTemp = Val(CStr(Val(sRight(frmStarMain.lblYear.Text, 4)) + 1))
                If iTemp / 4 <> iTemp \ 4 Then
                    s1stdow = "01/03/" & iTemp
                End If
            End If
            sResult = s1stdow
            If IsDate(s1stdow) Then
                ' With Sunday as the first day, Weekday returns 1 to 7. iShift is the number of
                ' days the weekday moved when the year was replaced.
                iFirx = Weekday(CDate(s1stdow), FirstDayOfWeek.Sunday)
                ' The Mid statement overwrites characters 7 to 10, which hold the yyyy part of the
                ' dd/MM/yyyy text, with the target year.
                Mid(s1stdow, 7, 4) = Val(sRight(frmStarMain.lblYear.Text, 4)) + 1
                iLastx = Weekday(CDate(s1stdow), FirstDayOfWeek.Sunday)
                iShift = iLastx - iFirx
                If iLastx > iFirx Then
                    ' A forward move of up to 3 days is undone by going back. A move of 4 to 6
                    ' days is completed by going forward 7 - iShift days; for example, Sunday to
                    ' Thursday is a shift of 4, so 3 days are added to reach the next Sunday.
                    If iShift <= 3 Then
                        sResult = DateAdd("d", -iShift, CDate(s1stdow))
                    Else
                        sResult = DateAdd("d", 7 - iShift, CDate(s1stdow))
                    End If
                Else
                    ' An unchanged weekday (a shift of 0) falls here and adds nothing. A backward
                    ' move of more than 3 days, such as Saturday 7 to Sunday 1 (a shift of -6),
                    ' adds -(7 - 6) = -1 day to land on the Saturday before.
                    If iShift >= -3 Then
                        sResult = DateAdd("d", -iShift, CDate(s1stdow))
                    Else
                        sResult = DateAdd("d", -(7 + iShift), CDate(s1stdow))

                    End If

                End If
            End If
        Else
            sResult = sSent
        End If
        ' Any result that parses as a date is normalised to dd/MM/yyyy. Anything else is returned
        ' as it is.
        If IsDate(sResult) Then
            sResult = Format(CDate(sResult), "dd/MM/yyyy")
        End If
        Return sResult
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim SMTP_Mail As SmtpClient

        Dim MsgEmail As MailMessage
        Dim ToEmail As MailAddress
        Dim FromEmail As MailAddress
        Dim bCreating As Boolean
        Dim bOK As Boolean
        Dim SMTPserver As String
        Dim MailAddr As String
        Dim iSize As Single

        ' And binds tighter than Or here. Without the second system, the database box must be
        ' ticked. With it, at least one of the database and CSV boxes must be ticked.
        If Not bKamar And Not chkDatabase.Checked Or Not chkDatabase.Checked And bKamar And Not chkKamar.Checked Then
            MsgBox("No file(s) selected for emailing")
            Exit Sub
        End If
        If get_default("School email") = "" Then
            MsgBox("No valid school email specified")
            Exit Sub
        End If
        If get_default("School provider") = "" Then
            MsgBox("No valid school ISP server address specified")
            Exit Sub
        End If
        ' Files left over from an earlier run are deleted. Errors, such as a missing file, are
        ' ignored.
        Try
            Kill(sApppath & "\" & sSitename & ".zip")
        Catch
        End Try
        Try
            Kill(sApppath & "\" & sSitename & " star" & sRight(frmStarMain.lblYear.Text, 4) & ".txt")
        Catch
        End Try
        bCreating = True

        With lblStep1
            .Text = "In progress  <----"
            .ForeColor = Color.Black
            .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
            .Visible = True
        End With
        Panel1.Refresh()

        Try
            ' The open database is copied under the site name and year with a .txt extension, for
            ' example "Site star2024.txt". Whether the copy worked is decided by checking that the
            ' file exists, not only by whether an exception was thrown.
            FileCopy(dbname, sApppath & "\" & sSitename & " star" & sRight(frmStarMain.lblYear.Text, 4) & ".txt")
        Catch
            bCreating = False
        End Try
        Application.DoEvents()
        If Dir(sApppath & "\" & sSitename & " star" & sRight(frmStarMain.lblYear.Text, 4) & ".txt", vbNormal) = "" Then
            With lblStep1
                .Text = "Copy Failed"
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                .Visible = True
            End With
            Panel1.Refresh()
            bCreating = False
        Else
            With lblStep1
                .Text = "Complete"
                .ForeColor = Color.Green
                .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                .Visible = True

            End With
            Panel1.Refresh()
        End If
        Application.DoEvents()
        ' Now attempt to make a zip file 
        If bCreating Then
            With lblStep2
                .Text = "In progress  <----"
                .ForeColor = Color.Black
                .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                .Visible = True
            End With
            Panel1.Refresh()
            Try
                ' Each ticked option adds its file to a new archive, which is saved as the site
                ' name with a .zip extension. The existence check that follows decides whether the
                ' step counts as complete.
                Using zip As ZipFile = New ZipFile
                    If chkDatabase.Checked Then
                        zip.AddFile(sApppath & "\" & sSitename & " star" & sRight(frmStarMain.lblYear.Text, 4) & ".txt")
                    End If

                    If chkKamar.Checked Then
                        zip.AddFile(sApppath & "\selbetor.csv")
                    End If

                    zip.Save(sApppath & "\" & sSitename & ".zip")
                End Using


            Catch
                bCreating = False
            End Try
            If Dir(sApppath & "\" & sSitename & ".zip", vbNormal) = "" Then
                With lblStep2
                    .Text = "Zip Failed"
                    .ForeColor = Color.Red
                    .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                    .Visible = True
                End With
                Panel1.Refresh()
                bCreating = False
            Else
                With lblStep2
                    .Text = "Complete"
                    .ForeColor = Color.Green
                    .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                    .Visible = True
                End With
                Panel1.Refresh()
            End If
        End If
        If bCreating Then
            ' FileLen gives bytes, and dividing by 1,000,000 gives megabytes. For example,
            ' 2,345,678 bytes is shown as "2.3", while half a megabyte is shown as ".5" because
            ' the ### part prints no leading zero.
            iSize = FileLen(sApppath & "\" & sSitename & ".zip")
            iSize = iSize / 1000000
            sSize = Format(iSize, "###.#")
            With lblStep3
                .Text = "Sending  .... " & sSize & " meg"
                .ForeColor = Color.Black
                .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                .Visible = True
            End With
            Panel1.Refresh()
            ' A site name with the demonstration prefix stops the send here. The step-3 label is
            ' left showing "Sending".
            If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                MsgBox("You may not send emails from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
                Exit Sub
            End If
            SMTPserver = get_default("School provider")
            MailAddr = get_default("School email")

            ' The server and sender come from the saved defaults, not from the text boxes. The
            ' message goes to a fixed support mailbox on port 25 with the zip attached, and the
            ' sender's display name is set from sUsername.
            SMTP_Mail = New System.Net.Mail.SmtpClient(SMTPserver, 25)
            SMTP_Mail.Host = SMTPserver
            FromEmail = New System.Net.Mail.MailAddress(MailAddr, sUsername)
            ToEmail = New System.Net.Mail.MailAddress("dbsupport@mailhost.example", "Database Support")
            MsgEmail = New System.Net.Mail.MailMessage(MailAddr, "dbsupport@mailhost.example")
            MsgEmail.Body = txtMessage.Text
            MsgEmail.Subject = "Database from " & sUsername
            MsgEmail.Attachments.Add(New System.Net.Mail.Attachment(sApppath & "\" & sSitename & ".zip"))
            MsgEmail.From = FromEmail
            bOK = False
            ' Timer1 is enabled only while the blocking Send call runs.
            Timer1.Enabled = True
            Try
                SMTP_Mail.Send(MsgEmail)
            Catch
                ' bOK becomes True only when Send throws, so here True means the email failed.
                ' That case reveals the print-for-IT button.
                bOK = True
            End Try
            Timer1.Enabled = False
            If bOK Then
                With lblStep3
                    .Text = "Email Failed"
                    .ForeColor = Color.Red
                    .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                    .Visible = True
                End With
                Panel1.Refresh()
                bCreating = False
                MsgBox("For some reason the process failed." & Chr(13) & "Click the green button to print instructions for your IT person to complete the process manually.")
                cmdPrint4IT.Visible = True
            Else
                With lblStep3
                    .Text = "Complete"
                    .ForeColor = Color.Green
                    .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style)
                    .Visible = True
                End With
                Panel1.Refresh()
                MsgBox("Email sent")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the three step labels left over from any earlier send. The CSV checkbox is offered
    ''' only when bKamar is set.
    ''' </summary>
    Private Sub cmdSendDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSendDB.Click
        clear_buttons()
        TabControl1.Visible = True
        cmdSendDB.Image = picStars.Image
        cmdSendDB.ForeColor = Color.White
        TabControl1.SelectedIndex = 2
        lblStep1.Visible = False
        lblStep2.Visible = False
        lblStep3.Visible = False
        If bKamar Then
            chkKamar.Visible = True
        Else
            chkKamar.Visible = False
        End If
        txtSchoolemail.Text = get_default("School email")
        txtSchoolprovider.Text = get_default("School provider")
    End Sub

    ''' <summary>
    ''' Clicking the button or the label opens the folder browser. Cancelling leaves sDest and the
    ''' label unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click, Label54.Click
        If fbd1.ShowDialog() = DialogResult.OK Then
            sDest = fbd1.SelectedPath
            Label54.Text = sDest
            update_labels()
        End If
    End Sub

    ''' <summary>
    ''' The check only requires at least one "@" and one "." somewhere in the text. A rejected value
    ''' is not saved, so the stored default stays as it was.
    ''' </summary>
    Private Sub txtSchoolemail_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSchoolemail.LostFocus
        Dim s As String
        s = txtSchoolemail.Text
        If InStr(s, "@") = 0 Or InStr(s, ".") = 0 Then
            MsgBox("This is not a valid email address.")
        Else
            save_default("School email", txtSchoolemail.Text)
        End If
    End Sub

    ''' <summary>
    ''' A server address must contain a "." and no "@", which rejects email addresses typed here.
    ''' Only accepted values replace the stored default that Button1 reads.
    ''' </summary>
    Private Sub txtSchoolprovider_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtSchoolprovider.LostFocus
        Dim s As String
        s = txtSchoolprovider.Text
        If InStr(s, "@") > 0 Or InStr(s, ".") = 0 Then
            MsgBox("This is not a valid ISP server address.")
        Else
            save_default("School provider", txtSchoolprovider.Text)
        End If
    End Sub
End Class
