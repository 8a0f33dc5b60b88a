Imports System.IO
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports C1.C1Preview
Imports FlexCell
Imports C1.VisualBasic.Controls.CommandBars

Partial Public Class frmStarConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guard flag that is set to True while code fills controls, because setting Checked, Text or
    ''' SelectedIndex in code raises the same Changed events as a user edit. Each handler that saves
    ''' returns at once while it is True, and every setter puts it back to False afterwards.
    ''' </summary>
    Dim bSetting As Boolean
    ''' <summary>
    ''' Database id of the user now on screen. clear_user sets it to 0, so a value above zero means
    ''' save_user_back updates that record instead of looking for or inserting one.
    ''' </summary>
    Dim currid As Long
    ''' <summary>
    ''' Value a field held when it was entered, compared on exit to decide whether anything changed.
    ''' The login box, the password box and the budget grid all write to this one variable, so the
    ''' most recent entry point wins.
    ''' </summary>
    Dim sDatain As String
    ''' <summary>
    ''' With "#" in place of the leading digit, values under 1 print without a zero, so 0.5 formats
    ''' as ".50". Used only for the megabyte readout.
    ''' </summary>
    Dim style4 As String = "####.00"
    ''' <summary>
    ''' Form-level WebClient declared WithEvents so that DownloadStateChanged and DownloadDone
    ''' receive the progress and completion of the asynchronous standards download.
    ''' </summary>
    Private WithEvents client As New System.Net.WebClient
    ''' <summary>
    ''' Two-decimal money format used for every amount on the form; 0.5 formats as "0.50" and 12.5
    ''' as "12.50".
    ''' </summary>
    Dim style1 As String = "####0.00"
    ''' <summary>
    ''' The eight overhead budgets, one per cost centre in sCentres order. At load it is replaced by
    ''' get_list, which always returns eight slots, some of which may be Nothing, so readers prefix
    ''' it with "".
    ''' </summary>
    Dim sOverbud(7) As String
    ''' <summary>
    ''' Courses table behind grdBudgetDetails, kept for right-click bubble editing; grid row r
    ''' matches table row r - 3.
    ''' </summary>
    Dim tBud As DataTable
    ''' <summary>
    ''' Built in frmStarConfig_Load and indexed by cost centre 0 to 7. Slots 1 and 3 are Nothing
    ''' because those two centres have no overhead controls, so every loop over them checks for
    ''' Nothing first.
    ''' </summary>
    Dim txtC(), txtD(), lblB() As Control
    ''' <summary>
    ''' sCentres, sShort, sBudcols and sBubcols are parallel: position k is the same cost centre in
    ''' each. The course table columns 32 + k (budgets) and 41 + k (bubbles) are read in this same
    ''' order.
    ''' </summary>
    Dim sCentres() As String = {"Administration Costs", "Staffing Costs (School)", "Staffing Support", "Course Costs", "Material Costs", "Travel Costs", "Capital Costs", "Other Costs"}
    Dim sShort() As String = {"Admin", "Staff", "Support", "Course", "Materials", "Travel", "Capital", "Other"}
    Dim sBudcols() As String = {"[Admin budget]", "[Staff school budget]", "[Staff support budget]", "[Course budget]", "[Materials budget]", "[Travel budget]", "[Capital budget]", "[Other budget]"}
    Dim sBubcols() As String = {"[Admin bubbles]", "[Staff bubbles]", "[StaffSupport bubbles]", "[Course bubbles]", "[Materials bubbles]", "[Travel bubbles]", "[Capital bubbles]", "[Other bubbles]"}

    ''' <summary>
    ''' Resets all seven navigation buttons to the plain colours; cmdLinks_Click calls it first and
    ''' then highlights only the button that was pressed.
    ''' </summary>
    Private Sub clear_buttons()
        For Each b As Button In New Button() {cmdSummary, cmdBudgets, cmdOverheads, CmdIncome, cmdLinks, cmdUsers, cmdOther}
            b.BackColor = lButtonback
            b.ForeColor = lButtonfore
            b.Image = Nothing
        Next
    End Sub

#Region "reports"
    ''' <summary>
    ''' Prints the Part C summary that fill_report built in grdReport, as a portrait four-column
    ''' table followed by a note that the figures are budgets only.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim o, rr, ro As Integer
        ' Printing is refused when the site name starts with the demonstration site's 22-character
        ' prefix.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & vbCr _
                   & "Contact Selbetor Software for further information")
            Exit Sub
        End If


        cpd1.PageSettings.Landscape = False
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename _
                                                & "      Date of printing : " _
                                                & Format(Today, "dd/MM/yyyy")
        '
        'Table now in use
        '
        Dim tbl As New RenderTable(cpd1)

        ' Four columns: label and amount for funding, then label and amount for expenditure,
        ' matching grdReport columns 1 to 4.
        tbl.Columns.AddSome(4)
        '
        'Set font
        '
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        tbl.Columns(0).WidthStr = "6cm"
        tbl.Columns(1).WidthStr = "3cm"
        tbl.Columns(2).WidthStr = "6cm"
        tbl.Columns(3).WidthStr = "3cm"


        cpd1.StartDoc()

        cpd1.RenderInlineText(Label43.Text)

        cpd1.RenderBlockText(" ")


        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)

        ro = 0
        ' Starts at row 1, so the grid's header row 0 is left out, and reads columns 1 to 4,
        ' skipping the hidden column 0. Every row is printed, including blank ones.
        For rr = 1 To grdReport.Rows - 1

            tbl.Body.Rows.AddSome(1)
            ro = ro + 1
            For o = 1 To 4
                tbl.Body.Cell(tbl.Body.Rows.Count - 1, o - 1).RenderText.Text = _
                    "" & grdReport.Cell(rr, o).Text
            Next
        Next

        ' The table is rendered only after all rows are added, between StartDoc and EndDoc.
        cpd1.RenderBlock(tbl)

        cpd1.RenderBlockText(" " & vbNewLine)

        cpd1.RenderInlineText("Please note that these figures are not ACTUALS, but are budgeted figures only")

        cpd1.RenderBlockText(" ")

        cpd1.EndDoc()
        cpd1.Print(False)


    End Sub

#End Region

#Region "user maint"
    ''' <summary>
    ''' Prepares a blank form for a new user. Clearing the list selection under bSetting stops
    ''' lstUsers_SelectedIndexChanged from reloading a record over the cleared fields.
    ''' </summary>
    Private Sub cmdAdduser_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdduser.Click
        clear_user()
        bSetting = True
        lstUsers.SelectedIndex = -1
        bSetting = False
        txtLogin.Focus()
    End Sub

    ''' <summary>
    ''' Resets the working user to "new". sUserdets gets a fresh four-slot array (id, logon, encoded
    ''' password, rights), and slot 0 holds -999, which save_user_back passes on to request an
    ''' insert.
    ''' </summary>
    Private Sub clear_user()
        bSetting = True
        sUserdets = New String(3) {}
        sUserdets(0) = -999
        currid = 0

        ' A new user starts with every right except view-only. bSetting keeps these assignments
        ' from triggering a save.
        chkCourses.Checked = True
        chkUsers.Checked = True
        chkPrinting.Checked = True
        chkUtils.Checked = True
        chkConfig.Checked = True
        chkPasswords.Checked = True
        chkViewonly.Checked = False

        txtLogin.Text = ""
        txtPassword.Text = ""
        bSetting = False
    End Sub


    ''' <summary>
    ''' Writes the on-screen user to the Users table through DORLERABase.save_user. It fills
    ''' sUserdets(1..3) first and then takes one of three routes. With currid above zero it updates
    ''' that record. Otherwise, if the logon already exists, it asks before updating that record.
    ''' Otherwise it inserts a new record and adopts the id it receives.
    ''' </summary>
    Private Sub save_user_back()
        If txtLogin.Text = "" Then
            MsgBox("No logon specified")
            Exit Sub
        End If

        sUserdets(1) = txtLogin.Text
        ' A password is required only for an existing record (currid > 0); a new user can be saved
        ' without one.
        If currid > 0 And txtPassword.Text = "" Then
            MsgBox("No password specified")
            Exit Sub
        End If

        ' The stored password comes from lblPassword, which holds the encoded form, not the typed
        ' text. An empty value is replaced by six spaces before saving.
        sUserdets(2) = lblPassword.Text
        If sUserdets(2) = "" Then sUserdets(2) = "      "
        ' Rights are a 20-character string of 0/1 flags. The positions are 1 courses, 2 view-only,
        ' 3 users, 4 printing, 5 config, 6 utilities and 8 passwords; position 7 and positions 9
        ' to 20 stay "0". For example, courses, users and passwords ticked gives
        ' "10100001000000000000".
        Dim sdets As String = "00000000000000000000"
        If chkCourses.Checked Then
            Mid(sdets, 1, 1) = "1"
        Else
            Mid(sdets, 1, 1) = "0"
        End If
        If chkViewonly.Checked Then
            Mid(sdets, 2, 1) = "1"
        Else
            Mid(sdets, 2, 1) = "0"
        End If

        If chkUsers.Checked Then
            Mid(sdets, 3, 1) = "1"
        Else
            Mid(sdets, 3, 1) = "0"
        End If
        If chkPrinting.Checked Then
            Mid(sdets, 4, 1) = "1"
        Else
            Mid(sdets, 4, 1) = "0"
        End If
        If chkConfig.Checked Then
            Mid(sdets, 5, 1) = "1"
        Else
            Mid(sdets, 5, 1) = "0"
        End If
        If chkUtils.Checked Then
            Mid(sdets, 6, 1) = "1"
        Else
            Mid(sdets, 6, 1) = "0"
        End If
        If chkPasswords.Checked Then
            Mid(sdets, 8, 1) = "1"
        Else
            Mid(sdets, 8, 1) = "0"
        End If

        sUserdets(3) = sdets
        Dim bSave As Boolean = True
        ' A user with no rights at all is saved only after the prompt is confirmed.
        If sdets = "00000000000000000000" Then
            Dim i As Integer = MsgBox("This user has no rights." & vbCr _
                                      & "Do you wish to proceed", MsgBoxStyle.YesNo)
            If i <> vbYes Then
                bSave = False
            End If
        End If
        If bSave Then
            Dim bad As DORLERABase
            Dim c As Long
            If currid > 0 Then
                bad = New DORLERABase
                bad.save_user(currid, "[Logon],[Password],[Rights]")
                bad.Dispose()
            Else
                c = 0
                Dim t1 As DataTable
                Dim bad2 As DORLERABase
                bad2 = New DORLERABase
                bad2.OpenConnection()
                ' Looks the logon up in the Users table. twinapostrophes is applied to the typed
                ' text before it is placed between quotes, and the first column of the first match
                ' is taken as its id.
                bad2.SQL = "Select * from [Users] where [Logon] ='" _
                           & twinapostrophes(txtLogin.Text) & "'"
                bad2.InitialiseCommand()
                bad2.InitialiseDataAdapter()
                t1 = New DataTable
                bad2.FillDataTable(t1)
                If t1.Rows.Count > 0 Then
                    c = Val("" & t1.Rows(0).Item(0))
                End If
                bad2.Dispose()
                If c > 0 Then
                    'We have found an existing record
                    Dim r As Integer = MsgBox("A logon already exists for " & txtLogin.Text _
                                              & vbCr _
                                              & "Do you wish to update the existing entry?", MsgBoxStyle.YesNo)
                    ' Declining leaves the database unchanged and currid still 0.
                    If r <> vbYes Then Exit Sub
                    Dim bad3 As DORLERABase
                    bad3 = New DORLERABase
                    bad3.save_user(c, "[Logon],[Password],[Rights]")
                    bad3.Dispose()
                Else
                    bad = New DORLERABase
                    ' The id -999 asks save_user for an insert. The new id is read back from
                    ' sUserdets(0) on the next line, so this call must come before that read.
                    bad.save_user(-999, "[Logon],[Password],[Rights]")
                    bad.Dispose()
                    'The new record is now inserted. The id number of the new record is
                    'put onto sUserdets(0)
                    currid = Val(sUserdets(0))

                    ' The new logon is appended at the end of the list; the alphabetical order
                    ' from load_users returns only on the next reload.
                    lstUsers.Items.Add(txtLogin.Text)
                End If
            End If
        End If
    End Sub

    Private Sub txtLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogin.GotFocus
        '
        'Save the initial text content for auto save on exit later if necessary
        '
        sDatain = txtLogin.Text
    End Sub

    ''' <summary>
    ''' Saves only when the logon text differs from the value captured on entry. Afterwards currid
    ''' is re-read from sUserdets(0), so a newly inserted user becomes the current record.
    ''' </summary>
    Private Sub txtLogin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogin.LostFocus
        If txtLogin.Text <> sDatain Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        End If
    End Sub

    ''' <summary>
    ''' Captures the encoded password (lblPassword), because the exit handler compares the encoded
    ''' value, not the typed one.
    ''' </summary>
    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        '
        'Save the initial text content for auto save on exit later if necessary
        '
        sDatain = lblPassword.Text
    End Sub

    ''' <summary>
    ''' encode_password fills p and bOK from the typed text. The update and save below run only when
    ''' bOK comes back False. A save then also needs a logon and an encoded value that differs from
    ''' the one captured on entry.
    ''' </summary>
    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        Dim p As String = ""
        Dim bOK As Boolean = True
        encode_password(txtPassword.Text, p, bOK)
        If Not bOK Then
            lblPassword.Text = p

            If txtLogin.Text <> "" And lblPassword.Text <> sDatain Then
                '
                'Activate SAVE
                '
                save_user_back()
                currid = Val(sUserdets(0))
            Else
                MsgBox("No user Login specified")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the course-rights box; the users, printing, config, utilities and passwords
    ''' boxes repeat the same steps. It returns while bSetting is on, lets the click repaint, clears
    ''' view-only, and saves at once if a logon is present.
    ''' </summary>
    Private Sub chkCourses_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCourses.CheckedChanged
        If bSetting = True Then Exit Sub
        ' Processes pending window messages so the tick is drawn before the database save runs.
        Application.DoEvents()
        bSetting = True
        ' Granting any real right removes view-only. bSetting is raised around the change so that
        ' chkViewonly's own handler, which would clear every right, does not run.
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    Private Sub chkPrinting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrinting.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    Private Sub chkConfig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfig.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    Private Sub chkUtils_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUtils.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    Private Sub chkPasswords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPasswords.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    ''' <summary>
    ''' The reverse rule: ticking or unticking view-only clears all six other rights in one pass
    ''' under bSetting, then saves once.
    ''' </summary>
    Private Sub chkViewonly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewonly.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        chkCourses.Checked = False
        chkUsers.Checked = False
        chkConfig.Checked = False
        chkPrinting.Checked = False
        chkUtils.Checked = False
        chkPasswords.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    Private Sub chkUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsers.CheckedChanged
        If bSetting = True Then Exit Sub
        Application.DoEvents()
        bSetting = True
        If chkViewonly.Checked Then chkViewonly.Checked = False
        bSetting = False
        If txtLogin.Text <> "" Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        Else
            MsgBox("No user Login specified")
        End If
    End Sub

    ''' <summary>
    ''' Refills the user list from the Users table in logon order and leaves nothing selected. When
    ''' called from frmStarConfig_Load or cmdDeluser_Click, the selection handler finds index -1 and
    ''' does nothing.
    ''' </summary>
    Private Sub load_users()
        lstUsers.Items.Clear()

        Dim t1 As DataTable
        Dim bad As DORLERABase
        Dim i As Integer
        bad = New DORLERABase
        bad.OpenConnection()
        bad.SQL = "Select [Logon] from [Users] order by [Logon]"
        bad.InitialiseCommand()
        bad.InitialiseDataAdapter()
        t1 = New DataTable
        bad.FillDataTable(t1)
        If t1.Rows.Count > 0 Then
            For i = 0 To t1.Rows.Count - 1

                lstUsers.Items.Add(t1.Rows(i).Item(0))
            Next
        End If
        bad.Dispose()

        lstUsers.SelectedIndex = -1


    End Sub

    Private Sub lstUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUsers.Click
    End Sub

    ''' <summary>
    ''' Loads the chosen user's record into the edit fields. bSetting is raised before any control
    ''' is set, so the checkbox and text handlers do not write the record straight back while it is
    ''' being displayed.
    ''' </summary>
    Private Sub lstUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUsers.SelectedIndexChanged
        If bSetting = True Then Exit Sub
        Dim l As String = lstUsers.Text
        Dim i As Long = lstUsers.Items.IndexOf(lstUsers.SelectedItem)
        If i > -1 Then
            Dim t1 As DataTable
            Dim bad As DORLERABase
            bad = New DORLERABase
            bad.OpenConnection()
            bad.SQL = "Select * from [Users] where [Logon] = '" & twinapostrophes("" & lstUsers.SelectedItem) & "'"
            bad.InitialiseCommand()
            bad.InitialiseDataAdapter()
            t1 = New DataTable
            bad.FillDataTable(t1)
            If t1.Rows.Count > 0 Then

                bSetting = True

                ' Column order assumed here: 0 id, 1 logon, 2 encoded password, 3 rights string.
                ' sUserdets is filled in step, so a later save starts from the stored values.
                currid = t1.Rows(0).Item(0)
                sUserdets(0) = currid.ToString
                txtLogin.Text = t1.Rows(0).Item(1)
                sUserdets(1) = txtLogin.Text
                lblPassword.Text = t1.Rows(0).Item(2)
                sUserdets(2) = lblPassword.Text
                ' Only a non-blank stored password is decoded into the text box; a blank one,
                ' including the six-space placeholder, leaves txtPassword as it was.
                If Trim(lblPassword.Text) <> "" Then txtPassword.Text = decode_password(lblPassword.Text)
                l = t1.Rows(0).Item(3)
                '
                'Code this 0/1
                'Pos 1, Courses 
                'pos 2 Viewonly
                '
                sUserdets(3) = l
                ' An empty rights string is read as all zeros. The positions decoded below are the
                ' same ones save_user_back writes, including the jump from position 6 to 8.
                If l = "" Then l = "00000000000000000000"
                If Mid(l, 1, 1) = "1" Then
                    chkCourses.Checked = True
                Else
                    chkCourses.Checked = False
                End If
                If Mid(l, 2, 1) = "1" Then
                    chkViewonly.Checked = True
                Else
                    chkViewonly.Checked = False
                End If
                If Mid(l, 3, 1) = "1" Then
                    chkUsers.Checked = True
                Else
                    chkUsers.Checked = False
                End If
                If Mid(l, 4, 1) = "1" Then
                    chkPrinting.Checked = True
                Else
                    chkPrinting.Checked = False
                End If
                If Mid(l, 5, 1) = "1" Then
                    chkConfig.Checked = True
                Else
                    chkConfig.Checked = False
                End If
                If Mid(l, 6, 1) = "1" Then
                    chkUtils.Checked = True
                Else
                    chkUtils.Checked = False
                End If
                If Mid(l, 8, 1) = "1" Then
                    chkPasswords.Checked = True
                Else
                    chkPasswords.Checked = False
                End If

                bSetting = False
            End If
            bad.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows the decoded password held in txtPassword for the current logon.
    ''' </summary>
    Private Sub cmdViewpassword_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewpassword.Click
        MsgBox("The password for " & txtLogin.Text & " is " & txtPassword.Text)
    End Sub

    ''' <summary>
    ''' Needs both a list selection and a loaded record id before deleting.
    ''' </summary>
    Private Sub cmdDeluser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeluser.Click
        If lstUsers.SelectedIndex = -1 Or currid = 0 Then
            MsgBox("No user selected")
            Exit Sub
        End If
        Dim i As Integer = MsgBox("Are you SURE that you wish to delete this user?", MsgBoxStyle.YesNo)
        If i = vbYes Then
            Dim bad As DORLERABase
            Dim j As Integer
            bad = New DORLERABase
            bad.OpenConnection()
            ' Deletes by logon text, not by id, so every row with that logon is removed.
            bad.SQL = "Delete * from [Users] where [Logon] = '" & twinapostrophes(txtLogin.Text) & "'"
            bad.InitialiseCommand()
            j = bad.Command.ExecuteNonQuery()
            bad.Dispose()

            ' After removal the form is cleared and the list is rebuilt from the database, so the
            ' list matches the table whatever the Remove call did.
            lstUsers.Items.Remove(lstUsers.SelectedIndex)
            clear_user()
            load_users()
        End If

    End Sub

#End Region

#Region "options"
    ''' <summary>
    ''' Saves the chosen index (0, 1 or 2) as text; frmStarConfig_Load restores it with Val, so a
    ''' missing setting gives index 0.
    ''' </summary>
    Private Sub cmbAutocheck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutocheck.SelectedIndexChanged
        If bSetting = True Then
            Exit Sub
        End If

        save_default("Auto check version", cmbAutocheck.SelectedIndex.ToString)

    End Sub

#End Region

#Region "versioneight"

    ''' <summary>
    ''' Acts on the notices cmdVersioncheck_Click left visible. A new program version goes to
    ''' download, with the second argument telling it whether standards are wanted too. A
    ''' standards-only update is fetched here, asynchronously, into sApppath.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        If lblNewStar.Visible And lblNewStandards.Visible Then
            Call download(True, True)
            Exit Sub
        End If

        If lblNewStar.Visible Then
            Call download(True, False)
            Exit Sub
        End If

        If lblNewStandards.Visible Then

            ' The panel grows to 196 to show the progress bar, and Timer2 starts polling for the
            ' bar to reach 100.
            pnlVersion.Height = 196
            Timer2.Enabled = True
            Dim uri As Uri
            uri = New Uri("http://www.selbetorsoftware.example/Downloads/standards.txt")
            Me.Cursor = Cursors.WaitCursor
            client.Credentials = New System.Net.NetworkCredential("", "")
            ' DownloadFileAsync returns at once, so the wait cursor is shown only briefly;
            ' progress and completion come back through the client's events.
            client.DownloadFileAsync(uri, sApppath & "\standards.txt")
            Me.Cursor = Cursors.Arrow

        End If
    End Sub

    ''' <summary>
    ''' Updates the bar and a megabyte readout. For example, 2500000 of 5000000 bytes shows "2.50 0f
    ''' 5.00 meg" at 50 percent.
    ''' </summary>
    Private Sub DownloadStateChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        pb1.Value = e.ProgressPercentage
        Dim double1 As Double = Double.Parse(e.BytesReceived.ToString())
        Dim double2 As Double = Double.Parse(e.TotalBytesToReceive.ToString())
        Label57.Text = Format(double1 / 1000000, style4) _
                      & " 0f " & Format(double2 / 1000000, style4) & " meg"
    End Sub

    ''' <summary>
    ''' On success the bar is forced to 100, which is what Timer2_Tick waits for. On error or cancel
    ''' the timer stops, so load_utilities is never reached.
    ''' </summary>
    Private Sub DownloadDone(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        If e.Error Is Nothing And Not e.Cancelled Then
            pb1.Value = 100
        Else
            Timer2.Enabled = False
            MsgBox("The download failed")
        End If
    End Sub

    ''' <summary>
    ''' Hides the version panel and opens the utilities form maximised inside frmStarMain, with
    ''' bLoadnewstandards set, provided the user holds right 6.
    ''' </summary>
    Private Sub load_utilities()

        pnlVersion.Visible = False

        Call clear_buttons()
        ' Position 6 of the rights string is the utilities right; without it a message is shown
        ' and nothing opens.
        If check_rights(6) = False Then Exit Sub
        Call frmStarMain.clear_buttons()
        frmStarMain.cmdUtilities.Image = picStars.Image
        frmStarMain.cmdUtilities.ForeColor = White
        bLoadnewstandards = True
        frmStarUtilities.MdiParent = frmStarMain
        frmStarUtilities.WindowState = FormWindowState.Maximized
        frmStarUtilities.Show()

    End Sub


    ''' <summary>
    ''' Polls the progress bar; when DownloadDone has set it to 100, the timer stops and the
    ''' utilities form opens once.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If pb1.Value = 100 Then
            Timer2.Enabled = False
            Call load_utilities()
        End If

    End Sub

    Private Sub cmdSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkip.Click
        pnlVersion.Visible = False

    End Sub

    ''' <summary>
    ''' Tests one position of the logged-in user's rights string. Request 1 also passes when
    ''' position 2 (view-only) is set, so view-only users get that area. Any other position must be
    ''' "1", and a refusal shows a message and returns False.
    ''' </summary>
    Private Function check_rights(ByVal iwhich As Integer) As Boolean
        If (Mid(sRights, 1, 1) = "1" Or Mid(sRights, 2, 1) = "1") And iwhich = 1 Then
            check_rights = True
            Exit Function
        End If
        If Mid(sRights, iwhich, 1) <> "1" Then
            MsgBox("Your rights do not allow you to access this area")
            check_rights = False
            Exit Function
        End If
        check_rights = True
    End Function

    ''' <summary>
    ''' Reads a one-line text file from the program's download site and compares it with the running
    ''' version and the stored standards date. It then shows a notice for each newer item, or
    ''' reports that both are current and hides the panel.
    ''' </summary>
    Private Sub cmdVersioncheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersioncheck.Click

        Dim bDoupdate As Boolean
        Dim bNewstar As Boolean
        Dim stemp As String
        Dim newversion, ipos, iCurrent As Integer

        Dim sversdate As String  'Version date possibly taken from standards


        ' Stored tag of the standards file now installed, compared below with the tag from the web
        ' file.
        sversdate = get_default("Units date")
        bNewstar = False
        ' Small panel, 46 high, centred on the form while the check runs; it grows to 140 once
        ' there is something to offer.
        pnlVersion.Height = 46
        pnlVersion.Left = (Me.Width - pnlVersion.Width) / 2
        pnlVersion.Top = (Me.Height - pnlVersion.Height) / 2
        Application.DoEvents()
        pnlVersion.Visible = True
        pnlVersion.BringToFront()
        Me.Refresh()

        Dim sStar As String = ""
        Dim sStandards As String = ""
        Dim sverdate As String

        Try

            ' A local WebClient hides the form-level one here, so this synchronous download does
            ' not raise the form's progress or completion handlers.
            Dim client As New System.Net.WebClient
            Dim awebfile As String = client.DownloadString("http://www.selbetorsoftware.example/Downloads/starversion.txt")

            ' Versions are packed as major × 1000000 + minor × 1000 + build, so 3.2.15 becomes
            ' 3002015. Minor and build must stay below 1000 for the comparison to hold.
            iCurrent = (1000000 * Val(My.Application.Info.Version.Major) _
                        + 1000 * Val(My.Application.Info.Version.Minor)) _
                        + Val(My.Application.Info.Version.Build)
            stemp = awebfile & "."

            ' The web file is expected as "<version> <standards tag>". Without a space nothing is
            ' parsed, and neither notice can appear.
            ipos = InStr(awebfile, " ")
            If ipos > 0 Then
                sStar = sLeft(awebfile, ipos - 1)
                sStandards = Trim(sRight(awebfile, Len(awebfile) - ipos))
                ' A trailing "." lets the last part be split like the others. For "3.2.15" the
                ' steps are "3.2.15." → 3000000, then "2.15." → +2000, then "15." → +15, giving
                ' 3002015.
                sStar = sStar & "."
                ipos = InStr(sStar, ".")
                newversion = 1000000 * Val(sLeft(sStar, ipos - 1))
                sStar = sRight(sStar, Len(sStar) - ipos)
                ipos = InStr(sStar, ".")
                If ipos > 0 Then

                    newversion = newversion + 1000 * Val(sLeft(sStar, ipos - 1))
                    sStar = sRight(sStar, Len(sStar) - ipos)
                    ipos = InStr(sStar, ".")
                    ' bNewstar is set only when all three parts are present. "3.2" stops after the
                    ' minor part and is never offered.
                    If ipos > 0 Then
                        newversion = newversion + Val(sStar)
                        bNewstar = True
                    End If

                End If
            End If

            Me.Refresh()
            bDoupdate = False
            lblNewStar.Visible = False
            lblNewStandards.Visible = False
            If bNewstar And newversion > iCurrent Then
                ' Re-reads the version text up to the space for display, since sStar was consumed
                ' by the parsing above.
                sStar = sLeft(awebfile, InStr(awebfile, " ") - 1)
                lblNewStar.Text = "Star version " & sStar & " is available for download"
                lblNewStar.Visible = True
                pnlVersion.Height = 140
                bDoupdate = True
            End If
        Catch ex As Exception
            MsgBox("Unable to check for new versions at this time." & vbCr & ex.Message)
            pnlVersion.Visible = False
            Exit Sub
        End Try

        If sStandards <> "" Then
            ' The last eight characters of the standards tag are compared with the stored tag as
            ' strings; for equal-length digit strings this gives numeric order.
            sverdate = sRight(sStandards, 8)
            If sverdate > sversdate Then
                lblNewStandards.Visible = True
                ' Rearranges the tag for display as characters 7-8, 5-6 and 1-4 joined by slashes.
                sStandards = sRight(sStandards, 2) & "/" & Mid(sStandards, 5, 2) & "/" & sLeft(sStandards, 4)
                lblNewStandards.Text = "Standards file " & sStandards & " is available for download"
                pnlVersion.Height = 140
                bDoupdate = True
            End If
        End If

        ' Reached only when neither notice was raised, so the panel is hidden again.
        If bDoupdate = False Then
            MsgBox("You have the latest versions of both" & vbCr & "star.exe and the standards file.")
            pnlVersion.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Stores the fade-in choice as "1" or "0"; frmStarConfig_Load reads it back by comparing with
    ''' "1".
    ''' </summary>
    Private Sub chkFade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFade.CheckedChanged
        If chkFade.Checked Then
            save_default("Fadein", "1")
        Else
            save_default("Fadein", "0")
        End If
    End Sub

    Private Sub chkAllocate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllocate.CheckedChanged
        If chkAllocate.Checked Then
            save_default("Autoallocate", "1")
        Else
            save_default("Autoallocate", "0")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Help text explaining how to produce the student export file for this package.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MsgBox("MUSAC's The Edge has the ability to generate an export file titled 'selbetor.csv'." & vbCr _
                   & "Use The Edge to make this file and copy it to your \star directory." & vbCr _
                   & "The student data in this file will then be available through Gateway." & vbCr & vbCr _
                   & "Instructions received from MUSAC are : " & vbCr & vbCr _
                   & "From the main menu select 'Enrolments'" & vbCr _
                   & "Select 'Students'" & vbCr _
                   & "Select 'Student Lists'" & vbCr _
                   & "Select 'Selbetor Software Export'" & vbCr _
                   & "Finally, save the exported file into your \star directory.")
    End Sub


#Region "load and menu"
    ''' <summary>
    ''' Fills every tab from saved defaults and the database under bSetting, so none of the Changed
    ''' handlers write values back while they are being shown. Users are loaded last, and the blank
    ''' new-user state is left ready.
    ''' </summary>
    Private Sub frmStarConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String, k As Integer
        bSetting = True
        ' Index k matches the cost centre in sCentres; Nothing marks centres 1 and 3, which have
        ' no overhead controls.
        txtC = New Control() {txtCosts0, Nothing, txtCosts2, Nothing, txtCosts4, txtCosts5, txtCosts6, txtCosts7}
        txtD = New Control() {txtDetails0, Nothing, txtDetails2, Nothing, txtDetails4, txtDetails5, txtDetails6, txtDetails7}
        lblB = New Control() {lblBud0, Nothing, lblBud2, Nothing, lblBud4, lblBud5, lblBud6, lblBud7}
        clear_buttons()
        TabControl1.SelectedIndex = 0
        ' CMPath holds either one of the three fixed option labels or a folder path. Any other
        ' non-empty value is taken as a path, which selects optMUSAC and shows the path.
        s = get_default("CMPath")
        optKamar.Checked = (s = "KAMAR")
        optEdge.Checked = (s = "The Edge")
        optNeither.Checked = (s = "Neither")
        If s <> "" And Not (optKamar.Checked Or optEdge.Checked Or optNeither.Checked) Then
            optMUSAC.Checked = True
            txtCMPath.Text = s
        End If
        txtSchoolNo.Text = get_default("Schoolnumber")
        ' Anything other than "All", including an empty setting, selects the latest-version
        ' option.
        optVerall.Checked = (get_default("Versions") = "All")
        optVerlatest.Checked = Not optVerall.Checked
        cmbAutocheck.Items.Clear()
        cmbAutocheck.Items.AddRange(New Object() {"Every time the program starts", "Once a week", "Once a month"})
        cmbAutocheck.SelectedIndex = Val(get_default("Auto check version"))
        chkFade.Checked = (get_default("Fadein") = "1")
        chkAllocate.Checked = (Val(get_default("Autoallocate")) <> 0)

        lblInc0.Text = "Enter details of your annual income for " & sYear
        lblIncome1.Text = "Total available for " & sYear
        Label43.Text = "Star Programme Part C : Financial Budget for " & sYear
        txtIncome0.Text = get_default("Income forward")
        txtIncome1.Text = get_default("Income 1")
        txtIncome2.Text = get_default("Income 2")
        txtIncome3.Text = get_default("Income 3")
        txtIncome4.Text = get_default("Income 4")
        ' Wish list is stored as "cost|item~cost|item~...". grdWishes_Leave ends every entry with
        ' "~", so "10.00|Pens~" splits into two elements and the second gives a blank row.
        Dim w() As String = Split(get_default("Wish list"), "~")
        grdWishes.Cols = 3
        ' Twenty blank rows beyond the stored entries are left free for typing new items.
        grdWishes.Rows = UBound(w) + 21
        grdWishes.Column(0).Width = 0
        grdWishes.Column(1).Width = 70
        grdWishes.Cell(0, 1).Text = "Cost"
        grdWishes.Cell(0, 2).Text = "Item"
        For k = 0 To UBound(w)
            ' The appended "|" makes sure p(1) exists even when an entry has no item text.
            Dim p() As String = Split(w(k) & "|", "|")
            grdWishes.Cell(k + 1, 1).Text = p(0)
            grdWishes.Cell(k + 1, 2).Text = p(1)
        Next
        ' Called while bSetting is still True, so it only recomputes the wish-list total and does
        ' not save.
        grdWishes_Leave(Nothing, Nothing)

        'High_level_costs: overhead budget | 8 costs | 8 details in the order the prints read them
        Dim f() As String = Split(get_default("High_level_costs"), "|")
        ' Padding to 17 slots (0 to 16) keeps the indexing below within bounds when the setting is
        ' short or empty.
        ReDim Preserve f(16)
        sOverbud = get_list("High_level_budgets", "|")
        For k = 0 To 7
            If txtC(k) IsNot Nothing Then
                txtC(k).Text = "" & f(k + 1)
                ' Details are stored in the order 1,2,4,6,7,0,3,5, so centre k's detail sits at 9
                ' plus its place in that list. Centre 0 is fifth (index 5) and reads f(14); centre
                ' 1 reads f(9).
                txtD(k).Text = "" & f(9 + Array.IndexOf(New Integer() {1, 2, 4, 6, 7, 0, 3, 5}, k))
            End If
        Next
        show_overheads()
        txtOtherIncome.Text = get_default("Other income")
        ' Other expenditure is stored as "cost|details"; the appended "|" guarantees f(1) exists.
        f = Split(get_default("Other expenditure") & "|", "|")
        txtOthercosts.Text = f(0)
        txtOtherDetails.Text = f(1)
        show_other()
        ' A stored "0" selects optDeduct1 (no deduction). Any other value, including none, selects
        ' optDeduct0, under which budget_changed takes course increases out of contingencies.
        optDeduct1.Checked = (get_default("Deduct contingencies") = "0")
        optDeduct0.Checked = Not optDeduct1.Checked
        load_users()
        clear_user()
        bSetting = False
    End Sub

    ''' <summary>
    ''' One handler for all seven navigation buttons. It highlights the sender and selects the tab
    ''' at the sender's place in the list; the leading Nothing shifts the count, so cmdLinks opens
    ''' tab 1 and cmdUsers tab 7. Income, budget and summary tabs are refreshed from current data as
    ''' they open.
    ''' </summary>
    Private Sub cmdLinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinks.Click, CmdIncome.Click, cmdOverheads.Click, cmdBudgets.Click, cmdSummary.Click, cmdOther.Click, cmdUsers.Click
        clear_buttons()
        sender.Image = picStars.Image
        sender.ForeColor = White
        TabControl1.SelectedIndex = Array.IndexOf(New Object() {Nothing, cmdLinks, CmdIncome, cmdOverheads, cmdBudgets, cmdSummary, cmdOther, cmdUsers}, sender)
        If sender Is CmdIncome Then show_income()
        If sender Is cmdBudgets Then load_budgets()
        If sender Is cmdSummary Then fill_report()
    End Sub

    ''' <summary>
    ''' Splits a saved default and always returns exactly eight slots, indexed like sCentres. Slots
    ''' with no stored value are Nothing, and extra values are dropped.
    ''' </summary>
    Private Function get_list(ByVal sKey As String, ByVal sSep As String) As String()
        Dim s() As String = Split(get_default(sKey), sSep)
        ReDim Preserve s(7)
        Return s
    End Function

    ''' <summary>
    ''' Returns courses with Type 0, ordered by title then code, as a new table. Callers index its
    ''' columns by position (0 id, 32 to 39 budgets, 41 to 48 bubbles) as well as by name.
    ''' </summary>
    Private Function get_courses() As DataTable
        Dim bad As New DORLERABase
        get_courses = New DataTable
        bad.OpenConnection()
        bad.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        bad.InitialiseCommand()
        bad.InitialiseDataAdapter()
        bad.FillDataTable(get_courses)
        bad.Dispose()
    End Function

    ''' <summary>
    ''' Prints a FlexCell grid as a table, one column per entry in sWidths, taken from grid columns
    ''' 1 upward. More than four columns switches to landscape, so the ten-column budget print is
    ''' landscape and the two-column wish list portrait.
    ''' </summary>
    Private Sub print_grid(ByVal sTitle As String, ByVal g As FlexCell.Grid, ByVal sWidths() As String, ByVal sFoot As String)
        Dim r, c As Integer
        cpd1.PageSettings.Landscape = (sWidths.Length > 4)
        cpd1.PageHeader.RenderText.Text = sSitename & "      Date of printing : " & Format(Today, "dd/MM/yyyy")
        Dim tbl As New RenderTable(cpd1)
        tbl.Columns.AddSome(sWidths.Length)
        For c = 0 To sWidths.Length - 1
            tbl.Columns(c).WidthStr = sWidths(c)
        Next
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)
        cpd1.StartDoc()
        cpd1.RenderInlineText(sTitle)
        cpd1.RenderBlockText(" ")
        For r = 0 To g.Rows - 1
            ' Row 0 is included so the header prints. Rows whose first two visible cells are both
            ' empty are skipped, which drops the spare blank rows of the wish list.
            If g.Cell(r, 1).Text & g.Cell(r, 2).Text <> "" Then
                tbl.Body.Rows.AddSome(1)
                For c = 1 To sWidths.Length
                    tbl.Body.Cell(tbl.Body.Rows.Count - 1, c - 1).RenderText.Text = "" & g.Cell(r, c).Text
                Next
            End If
        Next
        cpd1.RenderBlock(tbl)
        cpd1.RenderBlockText(" " & vbNewLine & sFoot)
        cpd1.EndDoc()
        cpd1.Print(False)
    End Sub
#End Region

#Region "default settings"
    ''' <summary>
    ''' Shared handler for the three fixed options. Only the option that becomes checked saves its
    ''' label, so the unchecking of the others is ignored; any folder path is cleared.
    ''' </summary>
    Private Sub optKamar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optKamar.CheckedChanged, optEdge.CheckedChanged, optNeither.CheckedChanged
        If bSetting Or Not sender.Checked Then Exit Sub
        txtCMPath.Text = ""
        save_default("CMPath", IIf(sender Is optKamar, "KAMAR", IIf(sender Is optEdge, "The Edge", "Neither")))
    End Sub

    ''' <summary>
    ''' Clicking the path box opens a folder picker. Cancelling changes nothing; otherwise the
    ''' chosen path is saved as CMPath.
    ''' </summary>
    Private Sub txtCMPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCMPath.Click
        If Folderdiag1.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtCMPath.Text = Folderdiag1.SelectedPath
        ' bSetting stops the other options' handlers from saving a fixed label while the radio
        ' group switches to optMUSAC.
        bSetting = True
        optMUSAC.Checked = True
        bSetting = False
        save_default("CMPath", txtCMPath.Text)
    End Sub

    ''' <summary>
    ''' Help text describing the student export file that a school's management system can produce.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("Kamar, PCSchool and IES can generate an export file titled 'selbetor.csv'." & vbCr _
               & "Make this file in your school's SMS and copy it to your \star directory." & vbCr _
               & "The student data in this file will then be available in this package.")
    End Sub

    Private Sub txtSchoolNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchoolNo.TextChanged
        If bSetting = False Then save_default("Schoolnumber", txtSchoolNo.Text)
    End Sub

    ''' <summary>
    ''' Both options raise this event; only the one becoming checked saves, so each switch writes
    ''' once.
    ''' </summary>
    Private Sub optVerall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optVerall.CheckedChanged, optVerlatest.CheckedChanged
        If bSetting = False And sender.Checked Then save_default("Versions", IIf(optVerall.Checked, "All", "Latest"))
    End Sub
#End Region

#Region "income"
    ''' <summary>
    ''' Reformats the amount to two decimals and saves it. txtIncome0 is saved as "Income forward",
    ''' and the others use the digit at the end of their name, so txtIncome3 saves as "Income 3".
    ''' </summary>
    Private Sub txtIncome0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncome0.LostFocus, txtIncome1.LostFocus, txtIncome2.LostFocus, txtIncome3.LostFocus, txtIncome4.LostFocus
        sender.Text = Format(Val(sender.Text), style1)
        save_default(IIf(sender Is txtIncome0, "Income forward", "Income " & sRight(sender.Name, 1)), sender.Text)
    End Sub

    ''' <summary>
    ''' Recomputes the yearly total and the balance left after overheads, contingencies and course
    ''' budgets. For example, a total of 10000 less 3000, 500 and 4000 shows 2500.00.
    ''' </summary>
    Private Sub txtIncome0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncome0.TextChanged, txtIncome1.TextChanged, txtIncome2.TextChanged, txtIncome3.TextChanged, txtIncome4.TextChanged
        lblTotal0.Text = Format(Val(txtIncome0.Text) + Val(txtIncome1.Text) + Val(txtIncome2.Text) + Val(txtIncome3.Text) + Val(txtIncome4.Text), style1)
        lblTotal2.Text = Format(Val(lblTotal0.Text) - Val(lblOverheads.Text) - Val(lblContingencies.Text) - Val(lblTotal1.Text), style1)
    End Sub

    ''' <summary>
    ''' Sums the Budget column of every course, takes the overhead total from lblTotalbudget (as
    ''' last set by show_overheads) and the stored contingency figure, then refreshes the totals.
    ''' </summary>
    Private Sub show_income()
        Dim t As DataTable = get_courses(), r As Integer, c As Single
        For r = 0 To t.Rows.Count - 1
            c = c + Val("" & t.Rows(r).Item("Budget"))
        Next
        lblOverheads.Text = lblTotalbudget.Text
        lblContingencies.Text = Format(Val(get_default("Contingencies")), style1)
        lblTotal1.Text = Format(c, style1)
        txtIncome0_TextChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One handler for several help buttons, chosen by control name. cmdWhat3 and Label13 both fall
    ''' to Case Else and share the fourth-quarter text.
    ''' </summary>
    Private Sub cmdWhat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWhat1.Click, cmdWhat2.Click, cmdWhat3.Click, Label13.Click, Button2.Click, Button3.Click, Button5.Click
        Select Case sender.Name
            Case "cmdWhat1" : MsgBox("The Star funding rolled over from last year, less any sent back to the Ministry.")
            Case "cmdWhat2" : MsgBox("The quarterly estimates of this year's Star funding, from the 'Operations Grant Entitlement Notice'.")
            Case "Button5" : MsgBox("The total of the overhead budgets (see 'Overhead Costs' and 'Budget Details').")
            Case "Button2" : MsgBox("The amount set aside for contingencies (see 'Budget Details').")
            Case "Button3" : MsgBox("The total available, less the budgets for overheads, contingencies and courses.")
            Case Else : MsgBox("The fourth quarter is the balance of the year's funding, after the recalculation in June.")
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the overheads figure opens the overhead tab; clicking the contingencies figure
    ''' opens the budget tab.
    ''' </summary>
    Private Sub lblContingencies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblContingencies.Click, lblOverheads.Click
        cmdLinks_Click(IIf(sender Is lblOverheads, cmdOverheads, cmdBudgets), e)
    End Sub

    ''' <summary>
    ''' Shows each course budget in grdBudgets laid over the income tab; clicking that grid hides it
    ''' again.
    ''' </summary>
    Private Sub lblTotal1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotal1.Click
        Dim t As DataTable = get_courses(), r As Integer
        grdBudgets.Cols = 3
        grdBudgets.Rows = t.Rows.Count + 1
        grdBudgets.Column(0).Width = 0
        grdBudgets.Column(1).Width = 260
        grdBudgets.Cell(0, 1).Text = "Course"
        grdBudgets.Cell(0, 2).Text = "Budget"
        For r = 0 To t.Rows.Count - 1
            grdBudgets.Cell(r + 1, 1).Text = "" & t.Rows(r).Item("Title")
            grdBudgets.Cell(r + 1, 2).Text = Format(Val("" & t.Rows(r).Item("Budget")), style1)
        Next
        lblInc1.Text = "Budgets for " & sYear
        lblInc1.Visible = True
        grdBudgets.Visible = True
        grdBudgets.BringToFront()
    End Sub

    Private Sub grdBudgets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdBudgets.Click
        lblInc1.Visible = False
        grdBudgets.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the "cost|item~" wish-list string from every row with any content and totals the
    ''' costs with Val. It saves only outside loading.
    ''' </summary>
    Private Sub grdWishes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWishes.Leave
        Dim r As Integer, s As String = "", t As Single
        For r = 1 To grdWishes.Rows - 1
            If grdWishes.Cell(r, 1).Text & grdWishes.Cell(r, 2).Text <> "" Then
                s = s & grdWishes.Cell(r, 1).Text & "|" & grdWishes.Cell(r, 2).Text & "~"
                t = t + Val(grdWishes.Cell(r, 1).Text)
            End If
        Next
        lblWishlisttotal.Text = Format(t, style1)
        If bSetting = False Then save_default("Wish list", s)
    End Sub

    ''' <summary>
    ''' Leaving a cost cell with text rewrites it to two decimals ("12.5" becomes "12.50"), then
    ''' resaves the list.
    ''' </summary>
    Private Sub grdWishes_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdWishes.LeaveCell
        If e.Row > 0 And e.Col = 1 And grdWishes.Cell(e.Row, 1).Text <> "" Then
            grdWishes.Cell(e.Row, 1).Text = Format(Val(grdWishes.Cell(e.Row, 1).Text), style1)
        End If
        grdWishes_Leave(Sender, e)
    End Sub

    ''' <summary>
    ''' A right-click on a data row offers to delete that item, then resaves so the stored list and
    ''' total follow.
    ''' </summary>
    Private Sub grdWishes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdWishes.MouseDown
        Dim r As Integer = grdWishes.MouseRow
        If e.Button = MouseButtons.Right And r > 0 Then
            If MsgBox("Delete this item?", MsgBoxStyle.YesNo) = vbYes Then
                grdWishes.RemoveItem(r)
                grdWishes_Leave(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two columns, cost and item, so the list prints in portrait with the total below.
    ''' </summary>
    Private Sub cmdPrintwishes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintwishes.Click
        print_grid("Wish list for " & sYear, grdWishes, New String() {"3cm", "14cm"}, "Total of wish list costs : " & lblWishlisttotal.Text)
    End Sub
#End Region

#Region "overheads and other"
    ''' <summary>
    ''' Shows the eight overhead budgets and totals them. Costs come only from centres with a text
    ''' box, yet budgets are summed over all eight slots. Label48 is budget minus cost and Label49
    ''' its share of the budget, so 2000 and 500 give 1500.00 and 75.00. The share is left blank
    ''' when the budget is not above zero.
    ''' </summary>
    Private Sub show_overheads()
        Dim k As Integer, b, c As Single
        For k = 0 To 7
            If lblB(k) IsNot Nothing Then
                lblB(k).Text = Format(Val("" & sOverbud(k)), style1)
                c = c + Val(txtC(k).Text)
            End If
            b = b + Val("" & sOverbud(k))
        Next
        lblTotalbudget.Text = Format(b, style1)
        lblTotalCosts.Text = Format(c, style1)
        Label48.Text = Format(b - c, style1)
        Label49.Text = If(b > 0, Format(100 * (b - c) / b, style1), "")
    End Sub

    ''' <summary>
    ''' Saves budgets first, then calls show_overheads so lblTotalbudget holds the new total, then
    ''' saves costs with that total in front. Swapping the last two steps would store the previous
    ''' total.
    ''' </summary>
    Private Sub save_overheads()
        Dim k As Integer, s As String = "", d As String = ""
        For k = 0 To 7
            s = s & "|" & If(txtC(k) Is Nothing, "", txtC(k).Text)
        Next
        ' Details are written in the order 1,2,4,6,7,0,3,5, the same order frmStarConfig_Load
        ' reads them back.
        For Each k In New Integer() {1, 2, 4, 6, 7, 0, 3, 5}
            d = d & "|" & If(txtD(k) Is Nothing, "", txtD(k).Text)
        Next
        save_default("High_level_budgets", String.Join("|", sOverbud))
        show_overheads()
        save_default("High_level_costs", lblTotalbudget.Text & s & d)
    End Sub

    ''' <summary>
    ''' Opens the costs dialog for one centre by setting fields on the form's default instance
    ''' before ShowDialog. Overhead centres use 20 + k and other expenditure uses 999. The course
    ''' name is "Overheads" and the course code is the year.
    ''' </summary>
    Private Sub show_costs(ByVal iWhich As Integer, ByVal sCentre As String, ByVal d As Control, ByVal c As Control)
        frmStarCosts.iWhich = iWhich : frmStarCosts.lblCentre.Text = sCentre
        frmStarCosts.sDetails = d.Text : frmStarCosts.sBudget = c.Text
        frmStarCosts.sCoursename = "Overheads" : frmStarCosts.sCoursecode = sYear
        frmStarCosts.ShowDialog()
        frmStarCosts.Close()
    End Sub

    ''' <summary>
    ''' The centre index is the last digit of the clicked control's name; txtDetails5 gives 5, code
    ''' 25 and "Travel Costs". The overheads are saved again after the dialog closes.
    ''' </summary>
    Private Sub txtCosts0_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCosts0.MouseClick, txtCosts2.MouseClick, txtCosts4.MouseClick, txtCosts5.MouseClick, txtCosts6.MouseClick, txtCosts7.MouseClick, txtDetails0.MouseClick, txtDetails2.MouseClick, txtDetails4.MouseClick, txtDetails5.MouseClick, txtDetails6.MouseClick, txtDetails7.MouseClick
        Dim k As Integer = Val(sRight(sender.Name, 1))
        show_costs(20 + k, sCentres(k), txtD(k), txtC(k))
        save_overheads()
    End Sub

    ''' <summary>
    ''' Opens the breakdown for one overhead budget, stored per centre as "^"-separated entries
    ''' under "Overheads bubbles". If the dialog is cancelled nothing is saved; otherwise the
    ''' dialog's budget becomes the centre's budget.
    ''' </summary>
    Private Sub lblBud0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBud0.Click, lblBud2.Click, lblBud4.Click, lblBud5.Click, lblBud6.Click, lblBud7.Click
        Dim k As Integer = Val(sRight(sender.Name, 1))
        Dim s() As String = get_list("Overheads bubbles", "^")
        If show_bubbles("Overheads", k, sOverbud(k), s(k)) = False Then Exit Sub
        save_default("Overheads bubbles", String.Join("^", s))
        sOverbud(k) = frmStarBubbles.sBudget
        save_overheads()
    End Sub

    ''' <summary>
    ''' Reformats and saves other income, then refreshes the net figure.
    ''' </summary>
    Private Sub txtOtherIncome_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherIncome.Leave
        txtOtherIncome.Text = Format(Val(txtOtherIncome.Text), style1)
        save_default("Other income", txtOtherIncome.Text)
        show_other()
    End Sub

    ''' <summary>
    ''' Either box opens the costs dialog for other expenditure, then saves both texts as
    ''' "cost|details" and refreshes the net figure.
    ''' </summary>
    Private Sub txtOtherDetails_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherDetails.MouseClick, txtOthercosts.MouseClick
        show_costs(999, "Other Expenditure", txtOtherDetails, txtOthercosts)
        save_default("Other expenditure", txtOthercosts.Text & "|" & txtOtherDetails.Text)
        show_other()
    End Sub

    ''' <summary>
    ''' Net other figure: other income less other costs, so 500 and 120 give 380.00.
    ''' </summary>
    Private Sub show_other()
        Label50.Text = Format(Val(txtOtherIncome.Text) - Val(txtOthercosts.Text), style1)
    End Sub
#End Region

#Region "budgets and summary"
    ''' <summary>
    ''' Passes one centre's budget and breakdown to the bubbles dialog. The dialog marks a cancel by
    ''' setting sData to "Cancel", which returns False and leaves sData untouched. Otherwise the new
    ''' breakdown is copied back through ByRef, and callers read the new amount from
    ''' frmStarBubbles.sBudget.
    ''' </summary>
    Private Function show_bubbles(ByVal sCourse As String, ByVal k As Integer, ByVal sBudget As String, ByRef sData As String) As Boolean
        frmStarBubbles.sCourse = sCourse : frmStarBubbles.sCentre = sCentres(k)
        frmStarBubbles.sBudget = Format(Val(sBudget), style1) : frmStarBubbles.sData = sData
        frmStarBubbles.display()
        frmStarBubbles.ShowDialog()
        If frmStarBubbles.sData = "Cancel" Then Return False
        sData = frmStarBubbles.sData
        Return True
    End Function

    ''' <summary>
    ''' Lays out the budget grid. Row 0 is the header, row 1 contingencies (key "C"), row 2
    ''' overheads (key "O"), and rows 3 onward one per course keyed by id in hidden column 0. Column
    ''' 2 is the row total and columns 3 to 10 the eight centres.
    ''' </summary>
    Private Sub load_budgets()
        Dim r, k As Integer, s() As String = get_list("Contingencies budgets", "|")
        tBud = get_courses()
        bSetting = True
        With grdBudgetDetails
            .Cols = 11
            .Rows = tBud.Rows.Count + 3
            .Column(0).Width = 0
            .Column(1).Width = 180
            .Cell(0, 1).Text = "Course"
            .Cell(0, 2).Text = "Total"
            .Cell(1, 0).Text = "C" : .Cell(1, 1).Text = "Contingencies"
            .Cell(2, 0).Text = "O" : .Cell(2, 1).Text = "Overheads"
            For r = 0 To tBud.Rows.Count - 1
                ' The course id is kept in the hidden key column so save_budget can tell which
                ' record to update.
                .Cell(r + 3, 0).Text = tBud.Rows(r).Item(0)
                .Cell(r + 3, 1).Text = "" & tBud.Rows(r).Item("Title")
            Next
            For k = 0 To 7
                .Column(k + 2).Width = 65
                .Cell(0, k + 3).Text = sShort(k)
                .Cell(1, k + 3).Text = Format(Val("" & s(k)), style1)
                .Cell(2, k + 3).Text = Format(Val("" & sOverbud(k)), style1)
                For r = 0 To tBud.Rows.Count - 1
                    ' Course table columns 32 to 39 hold the eight centre budgets in sCentres
                    ' order.
                    .Cell(r + 3, k + 3).Text = Format(Val("" & tBud.Rows(r).Item(32 + k)), style1)
                Next
            Next
            ' Totals are filled for every data row, including contingencies and overheads, while
            ' bSetting is still raised.
            For r = 1 To .Rows - 1
                row_total(r)
            Next
        End With
        bSetting = False
    End Sub

    ''' <summary>
    ''' Row total is the sum of the eight centre cells (columns 3 to 10) with Val, written to column
    ''' 2.
    ''' </summary>
    Private Sub row_total(ByVal r As Integer)
        Dim k As Integer, t As Single
        For k = 3 To 10
            t = t + Val(grdBudgetDetails.Cell(r, k).Text)
        Next
        grdBudgetDetails.Cell(r, 2).Text = Format(t, style1)
    End Sub

    ''' <summary>
    ''' Saves one grid row according to its key. "C" saves the contingency budgets and total, "O"
    ''' becomes the overhead budgets, and any other key is a course id saved to its record. The
    ''' eight amounts are staged in sDetails(32..39), which the course branch then saves along with
    ''' the total in sDetails(8).
    ''' </summary>
    Private Sub save_budget(ByVal r As Integer)
        Dim k As Integer
        row_total(r)
        For k = 0 To 7
            sDetails(32 + k) = grdBudgetDetails.Cell(r, k + 3).Text
        Next
        Select Case grdBudgetDetails.Cell(r, 0).Text
            Case "C"
                save_default("Contingencies budgets", String.Join("|", sDetails, 32, 8))
                save_default("Contingencies", grdBudgetDetails.Cell(r, 2).Text)
            Case "O"
                ' The overhead row is copied into sOverbud, and save_overheads stores it and
                ' refreshes the overhead tab.
                Array.Copy(sDetails, 32, sOverbud, 0, 8)
                save_overheads()
            Case Else
                sDetails(0) = grdBudgetDetails.Cell(r, 0).Text
                sDetails(8) = grdBudgetDetails.Cell(r, 2).Text
                Dim bad As New DORLERABase
                bad.save_course(Val(sDetails(0)), "[Budget]," & String.Join(",", sBudcols))
                bad.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Handles an edited budget cell. The text is reformatted and compared with sDatain, the value
    ''' when the cell was entered, and nothing happens if they match. With deduction on, a course
    ''' change is taken out of contingencies in the same column. For example, contingency 1000 and a
    ''' course cell raised from 200 to 350 gives 1000 - 350 + 200 = 850.
    ''' </summary>
    Private Sub budget_changed(ByVal r As Integer, ByVal c As Integer)
        With grdBudgetDetails
            .Cell(r, c).Text = Format(Val(.Cell(r, c).Text), style1)
            If .Cell(r, c).Text = Format(Val(sDatain), style1) Then Exit Sub
            If optDeduct0.Checked And r > 2 Then
                .Cell(1, c).Text = Format(Val(.Cell(1, c).Text) - Val(.Cell(r, c).Text) + Val(sDatain), style1)
                save_budget(1)
            End If
            save_budget(r)
            ' sDatain takes the new value so that a second LeaveCell on the same cell does not
            ' deduct again.
            sDatain = .Cell(r, c).Text
        End With
    End Sub

    Private Sub grdBudgetDetails_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdBudgetDetails.LeaveCell
        ' Ignored during load_budgets and for the header row, the key and title columns and the
        ' total column.
        If bSetting = False And e.Row > 0 And e.Col > 2 Then budget_changed(e.Row, e.Col)
    End Sub

    Private Sub grdBudgetDetails_RowColChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.RowColChangeEventArgs) Handles grdBudgetDetails.RowColChange
        ' Both this and the click handler record a cell's value before editing; budget_changed
        ' measures the change against it.
        If e.Row > 0 Then sDatain = grdBudgetDetails.Cell(e.Row, e.Col).Text
    End Sub

    Private Sub grdBudgetDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdBudgetDetails.Click
        If grdBudgetDetails.MouseRow > 0 Then sDatain = grdBudgetDetails.Cell(grdBudgetDetails.MouseRow, grdBudgetDetails.MouseCol).Text
    End Sub

    Private Sub grdBudgetDetails_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdBudgetDetails.MouseDown
        'Right-click on a budget: list the anticipated expenditure that makes it up
        Dim r As Integer = grdBudgetDetails.MouseRow, c As Integer = grdBudgetDetails.MouseCol
        If e.Button <> MouseButtons.Right Or r < 1 Or c < 3 Then Exit Sub
        ' k is the centre index. Contingency bubbles are stored under their own key, and overhead
        ' bubbles share the key used by lblBud0_Click.
        Dim k As Integer = c - 3, sKey As String = IIf(r = 1, "Contingencies bubbles", "Overheads bubbles")
        sDatain = grdBudgetDetails.Cell(r, c).Text
        If r < 3 Then
            Dim s() As String = get_list(sKey, "^")
            If show_bubbles(grdBudgetDetails.Cell(r, 1).Text, k, sDatain, s(k)) = False Then Exit Sub
            save_default(sKey, String.Join("^", s))
        Else
            sDetails(0) = grdBudgetDetails.Cell(r, 0).Text
            ' Course bubbles live in table columns 41 to 48. They are read from tBud, written back
            ' to it after the dialog, and saved through sDetails with only that centre's column
            ' named.
            sDetails(41 + k) = "" & tBud.Rows(r - 3).Item(41 + k)
            If show_bubbles(grdBudgetDetails.Cell(r, 1).Text, k, sDatain, sDetails(41 + k)) = False Then Exit Sub
            tBud.Rows(r - 3).Item(41 + k) = sDetails(41 + k)
            Dim bad As New DORLERABase
            bad.save_course(Val(sDetails(0)), sBubcols(k))
            bad.Dispose()
        End If
        ' sDatain still holds the amount before the dialog, so budget_changed sees the difference
        ' and applies any contingency deduction.
        grdBudgetDetails.Cell(r, c).Text = frmStarBubbles.sBudget
        budget_changed(r, c)
    End Sub

    Private Sub optDeduct0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDeduct0.CheckedChanged, optDeduct1.CheckedChanged
        ' Stores "1" when deduction is on and "0" when off; load selects no deduction only on "0".
        If bSetting = False And sender.Checked Then save_default("Deduct contingencies", IIf(optDeduct0.Checked, "1", "0"))
    End Sub

    Private Sub cmdPrintBudgets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBudgets.Click
        ' Ten widths print grid columns 1 to 10 (course, total and eight centres), so the print is
        ' landscape.
        print_grid("Budget details for " & sYear, grdBudgetDetails, New String() {"5cm", "2cm", "2cm", "2cm", "2cm", "2cm", "2cm", "2cm", "2cm", "2cm"}, "All amounts are GST exclusive")
    End Sub

    ''' <summary>
    ''' Builds the twelve-row Part C summary as "|"-separated strings and spreads them over grid
    ''' columns 1 to 4. Each centre's expenditure is its overhead budget plus every course's budget
    ''' for that centre. Funding is the four income boxes, with the amount carried forward kept
    ''' apart.
    ''' </summary>
    Private Sub fill_report()
        Dim t As DataTable = get_courses(), r, k As Integer, c(7), a, b, x As Single, s(11) As String
        Dim sL() As String = {"Administration costs (1)", "Staffing provided by the school (2)", "Staffing - support (3)", "Course costs (fees to external providers)", "Cost of materials (4)", "Travel (transport to and from venues)", "Capital equipment (5)", "Other costs"}
        a = Val(txtIncome1.Text) + Val(txtIncome2.Text) + Val(txtIncome3.Text) + Val(txtIncome4.Text)
        b = Val(txtIncome0.Text)
        s(0) = "Funding|$|Budgeted expenditure|$"
        For k = 0 To 7
            c(k) = Val("" & sOverbud(k))
            For r = 0 To t.Rows.Count - 1
                c(k) = c(k) + Val("" & t.Rows(r).Item(32 + k))
            Next
            x = x + c(k)
            ' Rows 1 to 8 first hold only the right-hand pair, label and amount, behind two empty
            ' left fields.
            s(k + 1) = "||" & sL(k) & "|" & Format(c(k), style1)
        Next
        ' Mid(..., 2) drops the first "|" of "||label|amount", so prefixing "funding label|amount"
        ' gives exactly four fields.
        s(1) = "STAR Funding received for current year (A)|" & Format(a, style1) & Mid(s(1), 2)
        s(3) = "STAR Funding rolled over from previous year (B)|" & Format(b, style1) & Mid(s(3), 2)
        ' Row 9 is written fresh with the funding total on the left and the total expenditure C on
        ' the right.
        s(9) = "Total STAR funding available in year " & sYear & " (A + B)|" & Format(a + b, style1) & "|Total STAR Funding Expenditure (C)|" & Format(x, style1)
        s(10) = "||Leftover to be rolled over to next year - difference (A+B)-C|" & Format(a + b - x, style1)
        ' Shown as 0.00 when no funding is entered. Otherwise, funding of 10000 and spending of
        ' 8000 give 20.00.
        s(11) = "||Percentage left over|" & If(a + b = 0, "0.00", Format(100 * (a + b - x) / (a + b), style1))
        grdReport.Cols = 5
        grdReport.Rows = 12
        grdReport.Column(0).Width = 0
        grdReport.Column(1).Width = 270
        grdReport.Column(2).Width = 65
        grdReport.Column(3).Width = 270
        For r = 0 To 11
            ' Every row has four fields, as built above, so p(0) to p(3) all exist.
            Dim p() As String = Split(s(r), "|")
            For k = 0 To 3
                grdReport.Cell(r, k + 1).Text = p(k)
            Next
        Next
    End Sub
#End Region

End Class
