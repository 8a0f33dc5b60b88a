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

    Dim bSetting As Boolean
    Dim currid As Long
    Dim sDatain As String
    Dim style4 As String = "####.00"
    Private WithEvents client As New System.Net.WebClient

    Private Sub clear_buttons()
        For Each b As Button In New Button() {cmdSummary, cmdBudgets, cmdOverheads, CmdIncome, cmdLinks, cmdUsers, cmdOther}
            b.BackColor = lButtonback
            b.ForeColor = lButtonfore
            b.Image = Nothing
        Next
    End Sub

#Region "reports"
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim o, rr, ro As Integer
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
        For rr = 1 To grdReport.Rows - 1

            tbl.Body.Rows.AddSome(1)
            ro = ro + 1
            For o = 1 To 4
                tbl.Body.Cell(tbl.Body.Rows.Count - 1, o - 1).RenderText.Text = _
                    "" & grdReport.Cell(rr, o).Text
            Next
        Next

        cpd1.RenderBlock(tbl)

        cpd1.RenderBlockText(" " & vbNewLine)

        cpd1.RenderInlineText("Please note that these figures are not ACTUALS, but are budgeted figures only")

        cpd1.RenderBlockText(" ")

        cpd1.EndDoc()
        cpd1.Print(False)


    End Sub

#End Region

#Region "user maint"
    Private Sub cmdAdduser_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdduser.Click
        clear_user()
        bSetting = True
        lstUsers.SelectedIndex = -1
        bSetting = False
        txtLogin.Focus()
    End Sub

    Private Sub clear_user()
        bSetting = True
        sUserdets = New String(3) {}
        sUserdets(0) = -999
        currid = 0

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


    Private Sub save_user_back()
        If txtLogin.Text = "" Then
            MsgBox("No logon specified")
            Exit Sub
        End If

        sUserdets(1) = txtLogin.Text
        If currid > 0 And txtPassword.Text = "" Then
            MsgBox("No password specified")
            Exit Sub
        End If

        sUserdets(2) = lblPassword.Text
        If sUserdets(2) = "" Then sUserdets(2) = "      "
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
                    If r <> vbYes Then Exit Sub
                    Dim bad3 As DORLERABase
                    bad3 = New DORLERABase
                    bad3.save_user(c, "[Logon],[Password],[Rights]")
                    bad3.Dispose()
                Else
                    bad = New DORLERABase
                    bad.save_user(-999, "[Logon],[Password],[Rights]")
                    bad.Dispose()
                    'The new record is now inserted. The id number of the new record is
                    'put onto sUserdets(0)
                    currid = Val(sUserdets(0))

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

    Private Sub txtLogin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogin.LostFocus
        If txtLogin.Text <> sDatain Then
            '
            'Activate SAVE
            '
            save_user_back()
            currid = Val(sUserdets(0))
        End If
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        '
        'Save the initial text content for auto save on exit later if necessary
        '
        sDatain = lblPassword.Text
    End Sub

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

    Private Sub chkCourses_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCourses.CheckedChanged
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

                currid = t1.Rows(0).Item(0)
                sUserdets(0) = currid.ToString
                txtLogin.Text = t1.Rows(0).Item(1)
                sUserdets(1) = txtLogin.Text
                lblPassword.Text = t1.Rows(0).Item(2)
                sUserdets(2) = lblPassword.Text
                If Trim(lblPassword.Text) <> "" Then txtPassword.Text = decode_password(lblPassword.Text)
                l = t1.Rows(0).Item(3)
                '
                'Code this 0/1
                'Pos 1, Courses 
                'pos 2 Viewonly
                '
                sUserdets(3) = l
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
                bad.Dispose()
            End If
        End If
    End Sub

    Private Sub cmdViewpassword_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewpassword.Click
        MsgBox("The password for " & txtLogin.Text & " is " & txtPassword.Text)
    End Sub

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
            bad.SQL = "Delete * from [Users] where [Logon] = '" & twinapostrophes(txtLogin.Text) & "'"
            bad.InitialiseCommand()
            j = bad.Command.ExecuteNonQuery()
            bad.Dispose()

            lstUsers.Items.Remove(lstUsers.SelectedIndex)
            clear_user()
            load_users()
        End If

    End Sub

#End Region

#Region "options"
    Private Sub cmbAutocheck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutocheck.SelectedIndexChanged
        If bSetting = True Then
            Exit Sub
        End If

        save_default("Auto check version", cmbAutocheck.SelectedIndex.ToString)

    End Sub

#End Region

#Region "versioneight"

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

            pnlVersion.Height = 196
            Timer2.Enabled = True
            Dim uri As Uri
            uri = New Uri("http://www.selbetorsoftware.example/Downloads/standards.txt")
            Me.Cursor = Cursors.WaitCursor
            client.Credentials = New System.Net.NetworkCredential("", "")
            client.DownloadFileAsync(uri, sApppath & "\standards.txt")
            Me.Cursor = Cursors.Arrow

        End If
    End Sub

    Private Sub DownloadStateChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        pb1.Value = e.ProgressPercentage
        Dim double1 As Double = Double.Parse(e.BytesReceived.ToString())
        Dim double2 As Double = Double.Parse(e.TotalBytesToReceive.ToString())
        Label2.Text = Format(double1 / 1000, style4) _
                      & " 0f " & Format(double2 / 1000, style4) & " meg"
    End Sub

    Private Sub load_utilities()

        pnlVersion.Visible = False

        Call clear_buttons()
        If check_rights(6) = False Then Exit Sub
        Call frmStarMain.clear_buttons()
        frmStarMain.cmdUtilities.Image = picStars.Image
        frmStarMain.cmdUtilities.ForeColor = White
        bLoadnewstandards = True
        frmStarUtilities.MdiParent = Me
        frmStarUtilities.WindowState = FormWindowState.Maximized
        frmStarUtilities.Show()

    End Sub


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If pb1.Value = 100 Then
            Timer2.Enabled = False
            Call load_utilities()
        End If

    End Sub

    Private Sub cmdSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkip.Click
        pnlVersion.Visible = False

    End Sub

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

    Private Sub cmdVersioncheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersioncheck.Click

        Dim bDoupdate As Boolean
        Dim bNewstar As Boolean
        Dim stemp As String
        Dim newversion, ipos, iCurrent As Integer

        Dim sversdate As String  'Version date possibly taken from standards


        sversdate = get_default("Units date")
        bNewstar = False
        pnlVersion.Height = 46
        pnlVersion.Left = (Me.Width - pnlVersion.Width) / 2
        pnlVersion.Top = (Me.Height - pnlVersion.Height) / 2
        Application.DoEvents()
        pnlVersion.Visible = True
        Me.Refresh()

        Dim sStar As String = ""
        Dim sStandards As String = ""
        Dim sverdate As String

        Try

            Dim client As New System.Net.WebClient
            Dim awebfile As String = client.DownloadString("http://www.selbetorsoftware.example/Downloads/starversion.txt")

            iCurrent = (100 * Val(My.Application.Info.Version.Major) _
                        + 10 * Val(My.Application.Info.Version.Minor)) _
                        + Val(My.Application.Info.Version.Build)
            stemp = awebfile & "."

            ipos = InStr(awebfile, " ")
            If ipos > 0 Then
                sStar = sLeft(awebfile, ipos - 1)
                sStandards = Trim(sRight(awebfile, Len(awebfile) - ipos))
                sStar = sStar & "."
                ipos = InStr(sStar, ".")
                newversion = 100 * Val(sLeft(sStar, ipos - 1))
                sStar = sRight(sStar, Len(sStar) - ipos)
                ipos = InStr(sStar, ".")
                If ipos > 0 Then

                    newversion = newversion + 10 * Val(sLeft(sStar, ipos - 1))
                    sStar = sRight(sStar, Len(sStar) - ipos)
                    ipos = InStr(sStar, ".")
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
                sStar = sLeft(awebfile, InStr(awebfile, " ") - 1)
                lblNewStar.Text = "Star version " & sStar & " is available for download"
                lblNewStar.Visible = True
                pnlVersion.Height = 140
                bDoupdate = True
            End If
        Catch ex As Exception

        End Try

        If sStandards <> "" Then
            sverdate = sRight(sStandards, 8)
            If sverdate > sversdate Then
                lblNewStandards.Visible = True
                sStandards = sRight(sStandards, 2) & "/" & Mid(sStandards, 5, 2) & "/" & sLeft(sStandards, 4)
                lblNewStandards.Text = "Standards file " & sStandards & " is available for download"
                pnlVersion.Height = 140
                bDoupdate = True
            End If
        End If

        If bDoupdate = False Then
            MsgBox("You have the latest versions of both" & vbCr & "star.exe and the standards file.")
            pnlVersion.Visible = False
        End If

    End Sub


    Private Sub chkFade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkFade.Checked Then
            save_default("Fadein", "1")
        Else
            save_default("Fadein", "0")
        End If
    End Sub

    Private Sub chkAllocate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkAllocate.Checked Then
            save_default("Autoallocate", "1")
        Else
            save_default("Autoallocate", "0")
        End If
    End Sub
#End Region

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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


End Class
