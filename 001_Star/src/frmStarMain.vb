Imports System.Net
Imports System.IO
Imports System.IO.Compression


Public Class frmStarMain

    ''' <summary>
    ''' Runs after the main form is activated. It closes and disposes the splash form, then disables
    ''' itself. frmStarmain_Activated turns it back on whenever the form is activated again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        frmStarSplash.Close()
        frmStarSplash.Dispose()
        Timer1.Enabled = False

    End Sub
    ''' <summary>
    ''' Restarts Timer1 so the splash is removed one timer interval after the main form becomes
    ''' active, rather than during Load.
    ''' </summary>
    Private Sub frmStarmain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The startup steps run in a fixed order. It resolves the data source path, sets the title and
    ''' labels, and makes the working folders. It may then check the website for a newer program or
    ''' standards file, shows updated notes, imports a pending standards file, and fills the year
    ''' menu last. Several locals (sAvcreds, iScand, iScancode) are reused for unrelated values
    ''' along the way.
    ''' </summary>
    Private Sub frmStarmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bFound As Boolean
        Dim bNew_standards As Boolean
        Dim iScand As Integer
        Dim iday As Integer
        Dim iScancode As Integer = 0
        Dim iStarversion As Integer
        Dim sTitle As String
        Dim sNewversion As String
        Dim sinstallerversion As String
        Dim sNewstandards As String
        Dim sNewSdate As String
        Dim sBDate As String
        Dim dNotesdate As Date
        Dim sAvcreds As String
        Dim sfilename As String
        Dim idig As Integer
        sYear = sDefault_year
        cmdDownload.Enabled = True
        cmdSkip.Enabled = True
        ' The "CMPath" default is either one of three sentinel words or a folder path. Each
        ' sentinel sets bKamar and blanks sCMPath, so later code sees an empty path for them.
        sCMPath = [get_default]("CMPath")
        If sCMPath = "KAMAR" Then
            bKamar = True
            sCMPath = ""
            lblKamar.Visible = True
        ElseIf sCMPath = "The Edge" Then
            bKamar = True
            sCMPath = ""
            lblKamar.Visible = True
        ElseIf sCMPath = "Neither" Then
            bKamar = False
            sCMPath = ""
            lblKamar.Visible = False
        Else
            bKamar = False
            ' Any other value is treated as a folder. Dir can throw on malformed paths, so both an
            ' empty result and an exception lead to the same warning and a blank path.
            Try ' if directroy does not exit dir will fail
                If Dir(sCMPath, vbDirectory) = "" Then
                    MsgBox("Please note that the path to MUSAC  " & sCMPath & "  cannot be found.")
                    sCMPath = ""
                End If
                lblKamar.Visible = False
            Catch
                MsgBox("Please note that the path to MUSAC  " & sCMPath & "  cannot be found.")
                sCMPath = ""
                lblKamar.Visible = False
            End Try
        End If
        lblYear.Text = "Year " & sDefault_year

        sBDate = Format(FileSystem.FileDateTime(sApppath & "\star.exe"), "dd/mm/yyyy")

        ' Put the version # in the package
        Me.Text = "Star Course Manager              " & sSitename _
                & "             User : " & sLogon _
                & "             Version : " & My.Application.Info.Version.Major _
                & "." & My.Application.Info.Version.Minor _
                & "." & My.Application.Info.Version.Build

        ' When bKamar is set, the age of selbetor.csv in the application folder is shown. The
        ' 60-day test is made first, so more than 60 days colours the label orange and more than
        ' 30 days colours it red.
        If bKamar Then
            If Dir(sApppath & "\selbetor.csv") <> "" Then
                sBDate = Format(FileDateTime(sApppath & "\selbetor.csv"), "dd/MM/yyyy")
                lblKamar.Text = "Last Kamar Export " & sBDate
                If DateDiff("d", sBDate, Now) > 60 Then
                    lblKamar.BackColor = Color.Orange
                ElseIf DateDiff("d", sBDate, Now) > 30 Then
                    lblKamar.BackColor = Color.Red
                End If
            Else
                lblKamar.Text = "Kamar Export not yet found"
            End If
        End If

        'Do we need a backup directory?
        If Dir(sApppath & "\backup", vbDirectory) = "" Then
            ' Each folder is created only when Dir reports it missing, so the check is cheap on
            ' every later start.
            MkDir(sApppath & "\backup")
        End If
        'Do we need an emailed directory?
        If Dir(sApppath & "\Emailed returns", vbDirectory) = "" Then
            MkDir(sApppath & "\Emailed returns")
        End If
        ' An empty average-credits default becomes "0.0". The "###.#" format keeps one decimal, so
        ' a stored "12.34" shows as "12.3".
        sAvcreds = [get_default]("Avcreds")
        If sAvcreds = "" Then
            sAvcreds = "0.0"
        End If
        cmdQuick.Text = "Average Creds " & Format(Val(sAvcreds), "###.#")

        ' sTitle holds the stored units date. Later it is compared as text against dates from the
        ' website and from standards.txt, so both sides must use the same fixed-width digit format
        ' for the comparison to order correctly.
        sTitle = [get_default]("Units date")
        'Check to see if there is a new version of star available to download
        sAvcreds = [get_default]("Auto check version")
        ' "Auto check version": empty or "0" checks on every start, "1" weekly, "2" monthly, and
        ' any other value never checks. For weekly, the weeks counted since the start of sYear are
        ' compared with the saved "Update week". Week 14 against a saved 13 triggers a check and
        ' saves 14, so a check runs at most once per counted week.
        bFound = False
        If sAvcreds = "" Or sAvcreds = "0" Then
            bFound = True
        ElseIf sAvcreds = "1" Then
            'Check every week
            iStarversion = DateDiff("w", CDate("01/01/" & sYear), Today)
            If iStarversion > Val([get_default]("Update week")) Then
                bFound = True
                [save_default]("Update week", iStarversion.ToString)
            End If
        ElseIf sAvcreds = "2" Then
            'check every month
            iStarversion = DateDiff("m", CDate("01/01/" & sYear), Today)
            If iStarversion > Val([get_default]("Update month")) Then
                bFound = True
                [save_default]("Update month", iStarversion.ToString)
            End If
        End If
        ' The panel is centred on the form at its short height while the check runs. DoEvents and
        ' Refresh let it paint before the blocking DownloadString below.
        If bFound Then
            bNew_standards = False
            pnlVersion.Height = 46
            pnlVersion.Left = (Me.Width - pnlVersion.Width) / 2
            pnlVersion.Top = (Me.Height - pnlVersion.Height) / 2
            Windows.Forms.Application.DoEvents()
            pnlVersion.Visible = True
            Me.Refresh()
            sNewversion = ""
            sNewstandards = ""
            'Check against local version
            Try
                Dim request As New Net.WebClient
                Dim sourceCode As String = request.DownloadString("http://www.coursemanager.example/Downloads/starversion.txt")
                ' The running version is packed into one integer as major*1,000,000 + minor*1,000
                ' + build, so 3.12.5 becomes 3,012,005. The remote version is packed the same way,
                ' so a plain integer comparison orders them, provided minor and build stay below
                ' 1,000.
                iStarversion = 1000000 * Val(My.Application.Info.Version.Major) + 1000 * Val(My.Application.Info.Version.Minor) _
                            + Val(My.Application.Info.Version.Build)
                sAvcreds = sourceCode & "."
                ' The remote text is split at its first space into a version part and a standards
                ' part. For "3.12.7 X", sNewversion gets a trailing "." and is peeled one field at
                ' a time: 3,000,000, then +12,000, then +7, giving 3,012,007. bNew_standards is
                ' set only when all three fields are present; with no space nothing is parsed.
                iScancode = InStr(sourceCode, " ")
                If iScancode > 0 Then
                    'get new version name and standards date
                    sNewversion = sLeft(sourceCode, iScancode - 1)
                    sNewstandards = Trim(sRight(sourceCode, Len(sourceCode) - iScancode))
                    'get all values and join together
                    sNewversion = sNewversion & "."
                    iScancode = InStr(sNewversion, ".")
                    iScand = 1000000 * Val(sLeft(sNewversion, iScancode - 1))
                    sNewversion = sRight(sNewversion, Len(sNewversion) - iScancode)
                    iScancode = InStr(sNewversion, ".")
                    If iScancode > 0 Then
                        iScand = iScand + 1000 * Val(sLeft(sNewversion, iScancode - 1))
                        sNewversion = sRight(sNewversion, Len(sNewversion) - iScancode)
                        iScancode = InStr(sNewversion, ".")
                        If iScancode > 0 Then
                            iScand = iScand + Val(sNewversion)
                            bNew_standards = True
                        End If
                    End If
                End If
                Me.Refresh()
                bFound = False
                lblNewStar.Visible = False
                lblNewStandards.Visible = False
                ' A new program is announced only when a three-part remote version is larger than
                ' the running one. The panel then grows to 140 to show the label.
                If bNew_standards And iScand > iStarversion Then
                    sNewversion = sLeft(sourceCode, InStr(sourceCode, " ") - 1)
                    lblNewStar.Text = "Star version " & sNewversion & " is available for download"
                    lblNewStar.Visible = True
                    pnlVersion.Height = 140
                    bFound = True
                End If
            Catch
                ' Any failure in the download or parsing ends here: the user is told how to switch
                ' the check off and the panel is hidden.
                MsgBox("Failed to access the website" & Chr(13) & "You can turn this process OFF via Configuration Default Settings")
                pnlVersion.Visible = False
            End Try
            'Is there a new version of standards?
            If sNewstandards <> "" Then
                ' The last 8 characters of the standards part are taken as a yyyyMMdd stamp and
                ' compared as text with sTitle. If newer, the label shows it as dd/MM/yyyy, built
                ' from characters 7-8, 5-6 and 1-4.
                sAvcreds = sRight(sNewstandards, 8) 'get latest date
                If sAvcreds > sTitle Then
                    lblNewStandards.Visible = True
                    sNewstandards = sRight(sNewstandards, 2) & "/" & Mid(sNewstandards, 5, 2) & "/" & sLeft(sNewstandards, 4)
                    lblNewStandards.Text = "Standards file " & sNewstandards & " is available for download"
                    pnlVersion.Height = 140
                    bFound = True
                End If
            End If
            ' The panel stays visible only if at least one of the two labels was shown.
            If Not bFound Then
                pnlVersion.Visible = False
            End If
        Else
            pnlVersion.Visible = False

        End If

        'If the notes have been updated show them 
        If Dir(sApppath & "\Star notes.rtf", vbNormal) <> "" Then
            ' The notes file's modified date, formatted as yyyyMMdd, is compared as text with the
            ' stored "Star Notes" value. The news dialog appears only when the file is newer than
            ' that stamp.
            dNotesdate = FileSystem.FileDateTime(sApppath & "\Star notes.rtf")
            sNewSdate = Format(dNotesdate, "yyyyMMdd")
            sAvcreds = [get_default]("Star Notes")
            If sNewSdate > sAvcreds Then
                frmStarNews.ShowDialog()
            End If
        End If
        ' find standards file in progress
        sinstallerversion = ""
        ' Only the first line of standards.txt is read, and its last 8 characters are treated as
        ' its date stamp. If that is later than sTitle, load_utilities opens the utilities area in
        ' import mode.
        If Dir(sApppath & "\standards.txt", vbNormal) <> "" Then
            ' FreeFile supplies an unused file number. The file is opened shared and read-only,
            ' and closed straight after the one line is read.
            iScand = FreeFile()
            FileOpen(iScand, sApppath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            If Not EOF(iScand) Then sinstallerversion = LineInput(iScand)
            FileClose(iScand)
        End If
        If sinstallerversion <> "" Then
            sNewSdate = sRight(sinstallerversion, 8)
            If sNewSdate > sTitle Then
                MsgBox("A new file of unit standards has been found for STAR" & Chr(13) & "These will now be imported")
                load_utilities()
            End If
        End If

        ' The year menu is filled last, after any import has been started.
        load_databases()

        iScand = iScand

    End Sub

    ''' <summary>
    ''' Rebuilds the ChangeYear submenu from the year databases found in the application folder.
    ''' Each item is wired to ArchiveSelect.
    ''' </summary>
    Sub load_databases()
        'load other years if databases exist
        'Both such as Star0809.mdb and Starbase.mdb

        Try
            ChangeYear.DropDownItems.Clear()
            Dim sFILE As String
            ' Dir with a pattern returns the first match, and Dir() with no arguments returns the
            ' next, until it returns an empty string. starbase.mdb also fits "star????.mdb", so it
            ' is excluded by name. Mid(sFILE, 9, 1) = "." confirms four characters follow "star",
            ' as in star0809.mdb.
            sFILE = Dir(sApppath & "\star????.mdb", vbNormal)
            Dim item As New System.Windows.Forms.ToolStripMenuItem
            Do While sFILE <> ""
                If sFILE <> "starbase.mdb" And Mid(sFILE, 9, 1) = "." Then
                    Dim mysubmenu As New System.Windows.Forms.ToolStripMenuItem()
                    mysubmenu.Text = sFILE
                    ChangeYear.DropDownItems.Add(mysubmenu)
                    AddHandler mysubmenu.Click, AddressOf ArchiveSelect
                End If

                sFILE = Dir()
            Loop
        Catch
            MsgBox("Failed trying to load other years' database names")
        End Try
    End Sub

    ''' <summary>
    ''' Handler for each year item. sender.ToString returns the menu item's text, which is the
    ''' database file name, so the full path is built from it.
    ''' </summary>
    Private Sub ArchiveSelect(ByVal sender As Object, ByVal args As EventArgs)
        'switch databases
        Dim iFile As Integer
        Dim iCnt As Integer
        Dim sMsg As String
        Dim sAnswer As String
        sMsg = dbname
        'check if we need to do anything
        sAnswer = sApppath & "\" & sender.ToString
        ' Choosing the database already held in dbname only shows a message. Otherwise the user
        ' must confirm before anything changes.
        If sMsg = sAnswer Then
            MsgBox("You are already accessing " & sender.ToString)
            Return
        End If
        iCnt = MsgBox("Are you sure that you wish to switch to " & sender.ToString & "?", MsgBoxStyle.YesNo)
        If iCnt = vbNo Then
            Return
        End If
        'Peform switch
        dbname = sApppath & "\" & sender.ToString
        clear_buttons()
        unload_others()
        test_structure(dbname)
        lblYear.Text = "Year : " & Mid(sender.ToString, 5, 4)
        lblYear.Visible = True
        ' On Yes, those four characters overwrite {prefyear}.cfg and also become sDefault_year for
        ' this session.
        iCnt = MsgBox("Do you wish to make this your default year?" & Chr(13) & "(i.e. the year which will be active each time you enter the package)", MsgBoxStyle.YesNo)
        If iCnt = vbYes Then
            iFile = FreeFile()
            FileOpen(iFile, sApppath & "\{prefyear}.cfg", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(iFile, Mid(sender.ToString, 5, 4))
            sDefault_year = Mid(sender.ToString, 5, 4)
            FileClose(iFile)
        End If

    End Sub


    ''' <summary>
    ''' Restores every main button to the lButtonback/lButtonfore colours and removes the highlight
    ''' image. The calling handler then marks one button as active.
    ''' </summary>
    Sub clear_buttons()
        cmdConfiguration.BackColor = lButtonback
        cmdExit.BackColor = lButtonback
        cmdCourses.BackColor = lButtonback
        cmdPrint.BackColor = lButtonback
        cmdUtilities.BackColor = lButtonback
        cmdManual.BackColor = lButtonback
        cmdQuick.BackColor = lButtonback
        cmdConfiguration.ForeColor = lButtonfore
        cmdExit.ForeColor = lButtonfore
        cmdPrint.ForeColor = lButtonfore
        cmdCourses.ForeColor = lButtonfore
        cmdUtilities.ForeColor = lButtonfore
        cmdManual.ForeColor = lButtonfore
        cmdQuick.ForeColor = lButtonfore
        cmdConfiguration.Image = Nothing
        cmdExit.Image = Nothing
        cmdPrint.Image = Nothing
        cmdCourses.Image = Nothing
        cmdUtilities.Image = Nothing
        cmdManual.Image = Nothing
        cmdQuick.Image = Nothing

    End Sub

    ''' <summary>
    ''' Closes and disposes every open form except the main form. The loop counts down because each
    ''' Close removes a form from OpenForms; counting up would shift the remaining forms and skip
    ''' some.
    ''' </summary>
    Sub unload_others()

        Dim frm As Form
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            frm = My.Application.OpenForms.Item(i)
            If frm.Name <> "frmStarMain" Then
                frm.Close()
                frm.Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Access here is granted when either of the first two characters of sRights is "1". Unlike
    ''' check_rights, no message is shown on refusal.
    ''' </summary>
    Private Sub cmdCourses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCourses.Click
        'check if allowed access
        If InStr(sLeft(sRights, 2), "1") > 0 Then

            ' Every area follows the same pattern. It resets the buttons, closes other forms, and
            ' marks this button with picStars.Image and white text. It then shows the area form as
            ' a maximised MDI child.
            clear_buttons()
            unload_others()
            cmdCourses.Image = picStars.Image
            cmdCourses.ForeColor = System.Drawing.Color.White
            frmStarCourses.MdiParent = Me
            frmStarCourses.WindowState = FormWindowState.Maximized
            frmStarCourses.Show()
        End If


    End Sub
    Private Sub cmdConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfiguration.Click
        'check if allowed access
        If bFirst_entry OrElse check_rights(5) Then
            clear_buttons()
            unload_others()
            cmdConfiguration.Image = picStars.Image
            cmdConfiguration.ForeColor = System.Drawing.Color.White
            frmStarConfig.MdiParent = Me
            frmStarConfig.WindowState = FormWindowState.Maximized
            frmStarConfig.Show()
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        'check if allowed access
        If check_rights(4) Then
            clear_buttons()
            unload_others()
            cmdPrint.Image = picStars.Image
            cmdPrint.ForeColor = System.Drawing.Color.White
            frmStarPrints.MdiParent = Me
            frmStarPrints.WindowState = FormWindowState.Maximized
            frmStarPrints.Show()
        End If

    End Sub

    Private Sub cmdUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUtilities.Click
        'check if allowed access
        If check_rights(6) Then
            clear_buttons()
            unload_others()
            cmdUtilities.Image = picStars.Image
            cmdUtilities.ForeColor = System.Drawing.Color.White
            frmStarUtilities.MdiParent = Me
            frmStarUtilities.WindowState = FormWindowState.Maximized
            frmStarUtilities.Show()
        End If
    End Sub

    Private Sub cmdManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManual.Click
        clear_buttons()
        unload_others()
        cmdManual.Image = picStars.Image
        cmdManual.ForeColor = System.Drawing.Color.White
        frmStarVideos.MdiParent = Me
        frmStarVideos.WindowState = FormWindowState.Maximized
        frmStarVideos.Show()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' After unload_others has closed the child forms, End stops the whole application at once.
        clear_buttons()
        unload_others()
        cmdExit.Image = picStars.Image
        cmdExit.ForeColor = System.Drawing.Color.White
        End
    End Sub

    ''' <summary>
    ''' The browser form is shown maximised but not as an MDI child. Its WebBrowser1 is pointed at
    ''' the page after the form is shown.
    ''' </summary>
    Private Sub GoToTheWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToTheWebsiteToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        frmStarBrowser.WindowState = FormWindowState.Maximized
        frmStarBrowser.Show()
        frmStarBrowser.WebBrowser1.Url = New Uri("http://www.coursemanager.example")
    End Sub

    Private Sub DetailsOfPackageChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsOfPackageChangesToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        frmStarBrowser.WindowState = FormWindowState.Maximized
        frmStarBrowser.Show()
        frmStarBrowser.WebBrowser1.Url = New Uri("http://www.coursemanager.example/WSStarNotes.html")
    End Sub

    Private Sub HowToInstallADownloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToInstallADownloadToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        frmStarBrowser.WindowState = FormWindowState.Maximized
        frmStarBrowser.Show()
        frmStarBrowser.WebBrowser1.Url = New Uri("http://www.coursemanager.example/WSGWHowtoinstall.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmStarAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Downloads the remote file as a string and passes it to CheckVersionNumber. A False result
    ''' reports that there is no new version.
    ''' </summary>
    Private Sub check_for_standards()
        'Is the latest standards different from that we are currently using?
        Dim oClient As New WebClient
        Dim sSourcecode As String
        sSourcecode = oClient.DownloadString("http://www.coursemanager.example/Downloads/standards.zip")
        oClient.Dispose()

        If Not CheckVersionNumber(sSourcecode) Then
            MsgBox("No New Version")
        End If


    End Sub
    ''' <summary>
    ''' Shows the supplied text in a message box and returns True.
    ''' </summary>
    Private Function CheckVersionNumber(ByVal version As String) As Boolean
        MsgBox(version)
        Return True
    End Function

    Private Sub DownloadTheLatestVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadTheLatestVersionToolStripMenuItem.Click
        download(True, False)
    End Sub

    Private Sub cmdSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkip.Click
        pnlVersion.Visible = False
    End Sub

    ''' <summary>
    ''' Picks the action from the labels the startup check made visible: program plus standards,
    ''' program only, or standards only. For standards only, the file is fetched asynchronously into
    ''' standards.txt. Both buttons are disabled so the download cannot be restarted, and Timer2
    ''' polls for completion.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        If lblNewStar.Visible And lblNewStandards.Visible Then
            download(True, True)
        ElseIf lblNewStar.Visible Then
            download(True, False)
        ElseIf lblNewStandards.Visible Then
            cmdDownload.Enabled = False
            cmdSkip.Enabled = False
            pnlVersion.Height = 196
            Timer2.Enabled = True
            Dim uri As New System.Uri("http://www.coursemanager.example/Downloads/standards.txt")
            Me.Cursor = Cursors.WaitCursor
            client.Credentials = New NetworkCredential("", "")
            ' DownloadFileAsync returns at once, so the wait cursor shows only briefly. Progress
            ' arrives through DownloadStateChanged and completion through DownloadDone.
            client.DownloadFileAsync(uri, sApppath & "\standards.txt")
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its progress and completion events.
    ''' </summary>
    Private WithEvents client As New System.Net.WebClient
    Dim style4 As String = "####.00"

    ''' <summary>
    ''' Shows the amount received in units of 1,000,000 bytes using the style4 pattern. For example,
    ''' 2,500,000 of 5,000,000 bytes gives "2.50 0f 5.00 meg".
    ''' </summary>
    Private Sub DownloadStateChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        pb1.Value = e.ProgressPercentage
        Dim br As Double = System.Double.Parse(e.BytesReceived.ToString())
        Dim tot As Double = System.Double.Parse(e.TotalBytesToReceive.ToString())
        Label2.Text = Format(br / 1000000, style4) & " 0f " & Format(tot / 1000000, style4) & " meg"
    End Sub

    ''' <summary>
    ''' On success, pb1.Value is forced to 100, which Timer2_Tick waits for. On error or
    ''' cancellation, Timer2 stops and both buttons are re-enabled so the user can retry or skip.
    ''' </summary>
    Private Sub DownloadDone(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        If e.Error Is Nothing And Not e.Cancelled Then
            pb1.Value = 100
        Else
            Timer2.Enabled = False
            cmdDownload.Enabled = True
            cmdSkip.Enabled = True
            MsgBox("The download failed")
        End If
    End Sub


    ''' <summary>
    ''' Opens the utilities area in new-standards mode, with Tag "New units" and bLoadnewstandards
    ''' set before Show. The panel is hidden and the buttons cleared even when rights are refused.
    ''' </summary>
    Private Sub load_utilities()
        pnlVersion.Visible = False
        clear_buttons()
        If check_rights(6) Then
            clear_buttons()
            unload_others()
            cmdUtilities.Image = picStars.Image
            cmdUtilities.ForeColor = System.Drawing.Color.White
            frmStarUtilities.Tag = "New units"
            bLoadnewstandards = True
            frmStarUtilities.MdiParent = Me
            frmStarUtilities.WindowState = FormWindowState.Maximized
            frmStarUtilities.Show()
        End If
    End Sub
    ''' <summary>
    ''' Rights are a string of "1" flags, and the character at position iwhich must be "1".
    ''' Otherwise a message is shown and False returned. For example, sRights "010011" allows areas
    ''' 2, 5 and 6 but not 4.
    ''' </summary>
    Private Function check_rights(ByVal iwhich As Integer) As Boolean

        If Mid(sRights, iwhich, 1) <> "1" Then
            'access denied
            MsgBox("Your rights do not allow you access to this area.")
            check_rights = False
        Else
            check_rights = True
        End If

    End Function

    ''' <summary>
    ''' Polls pb1.Value until DownloadDone sets it to 100. It then stops and hands over to
    ''' load_utilities to import the downloaded standards.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If pb1.Value = 100 Then
            Timer2.Enabled = False
            load_utilities()
        End If
    End Sub

    ''' <summary>
    ''' Opens the same manual area as cmdManual_Click, reached from the menu instead.
    ''' </summary>
    Private Sub ReadTheManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadTheManualToolStripMenuItem.Click
        clear_buttons()
        unload_others()
        cmdManual.Image = picStars.Image
        cmdManual.ForeColor = System.Drawing.Color.White
        frmStarVideos.MdiParent = Me
        frmStarVideos.WindowState = FormWindowState.Maximized
        frmStarVideos.Show()
    End Sub

    ''' <summary>
    ''' Clicking the year label closes all child forms and resets the buttons.
    ''' </summary>
    Private Sub lblYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblYear.Click
        unload_others()
        clear_buttons()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmStarNews.ShowDialog()
    End Sub

    Private Sub WhereAmIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhereAmIToolStripMenuItem.Click
        MsgBox("The program is running in the directory : " & Chr(13) & sApppath)
    End Sub

    
    ''' <summary>
    ''' The average-credits button opens frmStarQuick in the same way as the other areas.
    ''' </summary>
    Private Sub cmdQuick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuick.Click
        clear_buttons()
        unload_others()
        cmdQuick.Image = picStars.Image
        cmdQuick.ForeColor = System.Drawing.Color.White
        frmStarQuick.MdiParent = Me
        frmStarQuick.WindowState = FormWindowState.Maximized
        frmStarQuick.Show()
    End Sub

    ''' <summary>
    ''' Shows the news dialog on demand, as the startup check does when the notes file is newer.
    ''' </summary>
    Private Sub LatestChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatestChangesToolStripMenuItem.Click
        frmStarNews.ShowDialog()
    End Sub
End Class
