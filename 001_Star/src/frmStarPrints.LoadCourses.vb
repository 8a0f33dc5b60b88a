' Runs the course-list part of a print form with a row of side buttons, a tab control and a grid
' of courses. When one button is pressed, every button is first put back to its plain look, and
' then the pressed one is marked with a star image and white text. Pressing the lists button moves
' to the second tab and sets the options from saved defaults. It then fills the grid from the
' Courses table. In the grid, a row counts as selected when its cells are LightSkyBlue and
' unselected when they are White, and clicks and the select-all button change that colour.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts all ten side buttons back to the saved back and text colours and removes any image, so
    ''' that only the button highlighted afterwards stands out.
    ''' </summary>
    Private Sub clear_buttons()

        'use the original button colour, and original text colour
        cmdCourses.BackColor = lButtonback
        cmdLists.BackColor = lButtonback
        cmdStudents.BackColor = lButtonback
        CmdFRF.BackColor = lButtonback
        cmdCosts.BackColor = lButtonback
        cmdGeneth.BackColor = lButtonback
        cmdUDLists.BackColor = lButtonback
        cmdDocuments.BackColor = lButtonback
        cmdSendattachment.BackColor = lButtonback
        cmdDocprint.BackColor = lButtonback

        cmdCourses.ForeColor = lButtonfore
        cmdLists.ForeColor = lButtonfore
        cmdStudents.ForeColor = lButtonfore
        CmdFRF.ForeColor = lButtonfore
        cmdCosts.ForeColor = lButtonfore
        cmdGeneth.ForeColor = lButtonfore
        cmdUDLists.ForeColor = lButtonfore
        cmdDocuments.ForeColor = lButtonfore
        cmdSendattachment.ForeColor = lButtonfore
        cmdDocprint.ForeColor = lButtonfore

        cmdCourses.Image = Nothing
        cmdLists.Image = Nothing
        cmdStudents.Image = Nothing
        CmdFRF.Image = Nothing
        cmdCosts.Image = Nothing
        cmdGeneth.Image = Nothing
        cmdUDLists.Image = Nothing
        cmdDocuments.Image = Nothing
        cmdSendattachment.Image = Nothing
        cmdDocprint.Image = Nothing

    End Sub
    Private Sub frmStarPrints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TabControl1.SelectedIndex = 0
        clear_buttons()

        ' The year is copied from the main form's label, and only a non-empty label is passed
        ' through sRight.
        sYear = frmStarMain.lblYear.Text
        If sYear <> "" Then sYear = sRight(sYear, 4)

        SplitContainer1.SplitterDistance = 139

    End Sub

    Private Sub cmdLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLists.Click

        ' Clears the headings, then restores every button before this one gets its star image and
        ' white text.
        sHeadings = ""
        clear_buttons()
        TabControl1.Visible = True
        cmdLists.Image = picStars.Image
        cmdLists.ForeColor = System.Drawing.Color.White

        TabControl1.SelectedIndex = 1

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        cmdAll.Text = "Select all courses"

        ' bSetting stays True while the options below and the grid are set in code, and goes back
        ' to False only once loading is done.
        bSetting = True
        'are we including cancelled courses?
        If Val(get_default("Include cancelled")) = -1 Then
            optYes.Checked = True
        Else
            optNo.Checked = True
        End If

        sUser_courses1 = get_default("User_courses")

        ' With no saved setting, the default string starts with "0", which selects the simple
        ' layout. A first character other than 0 to 3 leaves all four layout options unchanged.
        If sUser_courses1 = "" Then sUser_courses1 = "00                       "
        If Mid(sUser_courses1, 1, 1) = "0" Then
            optSimple.Checked = True
        ElseIf Mid(sUser_courses1, 1, 1) = "1" Then
            optResults.Checked = True
        ElseIf Mid(sUser_courses1, 1, 1) = "2" Then
            optDates.Checked = True
        ElseIf Mid(sUser_courses1, 1, 1) = "3" Then
            optFinancials.Checked = True
        End If

        load_courses()

        cmdSelectAll1.Text = "Select ALL courses"
        bSetting = False

        Me.Cursor = System.Windows.Forms.Cursors.Arrow

        iPurpose = 3

    End Sub

    Private Sub load_courses()
        'load the list of courses available
        Dim X As Integer

        With grdSelcourses
            ' Wipes every cell and then cuts the grid down to the header row, so each reload
            ' starts empty and all rows come back unselected.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' A width of zero hides column 0, so only Code and Title can be seen.
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 80
            .Column(0).Alignment = FlexCell.AlignmentEnum.LeftCenter
            .Cell(0, 1).Text = "Code"
            .Cell(0, 2).Text = "Title (Double-click to sort)"
            .Rows = 1

            Dim oDORLERA8 As New DORLERABase
            Dim dt8 As DataTable
            oDORLERA8.OpenConnection()
            ' When cancelled courses are included, every course is listed. Otherwise only rows
            ' with Type 0 are listed. Either way, rows are sorted by title and then code.
            If optYes.Checked = True Then
                oDORLERA8.SQL = "Select [Code],[Title] from [Courses] order by [Title], [Code]"
            Else
                oDORLERA8.SQL = "Select [Code],[Title] from [Courses] WHERE [Type] = 0 order by [Title], [Code]"
            End If

            oDORLERA8.InitialiseCommand()
            oDORLERA8.InitialiseDataAdapter()
            dt8 = New DataTable
            oDORLERA8.FillDataTable(dt8)

            If dt8.Rows.Count > 0 Then
                For X = 0 To dt8.Rows.Count - 1
                    .Rows = .Rows + 1
                    ' Joining with "" turns a null field into empty text.
                    .Cell(.Rows - 1, 1).Text = "" & dt8.Rows(X)(0)
                    .Cell(.Rows - 1, 2).Text = "" & dt8.Rows(X)(1)
                    .Cell(.Rows - 1, 1).BackColor = System.Drawing.Color.White
                    .Cell(.Rows - 1, 2).BackColor = System.Drawing.Color.White

                Next
            End If
            oDORLERA8.Dispose()

        End With
        ' Since every reloaded row is White, the toggle's text is reset so that its next press
        ' selects all rows.
        cmdSelectAll1.Text = "Select ALL courses"

    End Sub

    Private Sub grdSelcourses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSelcourses.Load

    End Sub

    Private Sub grdSelcourses_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSelcourses.MouseClick

        Dim lRow As Integer = grdSelcourses.MouseRow
        Dim lCol As Integer = grdSelcourses.MouseCol

        If lRow = -1 Then Exit Sub
        ' The clicked cell's colour decides the action: a White row turns LightSkyBlue in both
        ' visible columns, and a LightSkyBlue row turns White.
        If grdSelcourses.Cell(lRow, lCol).BackColor <> Color.LightSkyBlue Then
            grdSelcourses.Cell(lRow, 1).BackColor = System.Drawing.Color.LightSkyBlue
            grdSelcourses.Cell(lRow, 2).BackColor = System.Drawing.Color.LightSkyBlue
        Else
            grdSelcourses.Cell(lRow, 1).BackColor = System.Drawing.Color.White
            grdSelcourses.Cell(lRow, 2).BackColor = System.Drawing.Color.White
        End If

    End Sub

    Private Sub cmdSelectAll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll1.Click

        Dim X As Integer

        ' The button's own caption holds the toggle state. Each press paints every data row from 1
        ' onward, never the header, and then flips the caption.
        If cmdSelectAll1.Text = "Select ALL courses" Then
            cmdSelectAll1.Text = "Deselect ALL courses"
            For X = 1 To grdSelcourses.Rows - 1
                grdSelcourses.Cell(X, 1).BackColor = System.Drawing.Color.LightSkyBlue
                grdSelcourses.Cell(X, 2).BackColor = System.Drawing.Color.LightSkyBlue
            Next
        Else
            cmdSelectAll1.Text = "Select ALL courses"
            For X = 1 To grdSelcourses.Rows - 1
                grdSelcourses.Cell(X, 1).BackColor = System.Drawing.Color.White
                grdSelcourses.Cell(X, 2).BackColor = System.Drawing.Color.White
            Next
        End If

    End Sub


End Class
