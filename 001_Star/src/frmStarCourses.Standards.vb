' Lets the user attach unit standards and other assessments to the course whose code is in
' txtCode, saving each change to the database through DORLERABase as soon as it is made. Tab 1
' lists the Units table; rows marked there are copied into grdStandards by cmdAddStandards, and
' each is saved as a [Course units] record. Tab 2 is a provider picker shared by both grids: a
' click on a provider column records the grid in sFrom and the row in iRowknown or iORowknown, and
' grdProviders_MouseClick writes the chosen provider back to that row. Before each save call, the
' code fills the shared arrays sUDetails or sODetails, because the save methods take only an ID
' and a field list. Hidden column 0 of each grid holds the record ID, which later edits use to
' find the record to update.
Partial Public Class frmStarCourses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, grdOthers_CellChange ignores cell edits, so filling cells from code is not saved
    ''' as user input.
    ''' </summary>
    Dim bSetting As Boolean
    Dim sOldcode As String
    Dim sOldTitle As String
    ''' <summary>
    ''' Course currently shown; cmdStandards refuses to open the unit list while this is zero or
    ''' less.
    ''' </summary>
    Dim currid As Long
    Dim irowselected As Integer = -1
    ''' <summary>
    ''' grdStandards row whose provider is being picked; grdProviders_MouseClick writes the chosen
    ''' provider to this row.
    ''' </summary>
    Dim iRowknown As Integer
    ''' <summary>
    ''' grdOthers row last clicked or edited; both the provider picker and save_other use it.
    ''' </summary>
    Dim iORowknown As Integer
    ''' <summary>
    ''' When zero, a provider picked for one unit is also copied down to later units that have no
    ''' provider.
    ''' </summary>
    Dim iFilldown As Integer
    ''' <summary>
    ''' Set by display_standards once at least one course unit has been loaded.
    ''' </summary>
    Dim bUnitsfound As Boolean
    ''' <summary>
    ''' Names the grid that opened the provider list: "Standards" or "Others".
    ''' grdProviders_MouseClick uses it to decide where the chosen provider goes.
    ''' </summary>
    Dim sFrom As String
    ''' <summary>
    ''' True while a grdOthers edit has not yet been saved; save_other clears it.
    ''' </summary>
    Dim bSave As Boolean

    ''' <summary>
    ''' Second button on the provider panel; it shares cmdHide's handler, and Panel12_Resize keeps
    ''' it level with cmdAddProvider.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button

    Private Sub cmdAddStandards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddStandards.Click
        Dim i As Integer = 1
        Dim j As Integer
        Dim k As Integer
        Dim l As Long
        Dim dblID As Double
        Dim bdontadd As Boolean
        Dim sCode As String
        Dim sVersion As String
        Dim dt As DataTable
        Dim dorleraL As DORLERABase
        Dim dt1 As DataTable
        Dim dorleRa As DORLERABase
        Dim dorleraC As DORLERABase
        Dim iMaxrow As Integer
        Dim iRows As Integer
        Dim iRow As Integer
        'Add to the grid
        For k = 1 To grdSelStandards.Rows - 1
            ' Column 2 colour is the selection flag set by grdSelStandards_Click; column 0 colour
            ' is left free for the green "already attached" mark.
            If grdSelStandards.Cell(k, 2).BackColor = Color.LightSkyBlue Then
                ' The code is right-aligned to 5 characters and the version to 2; Val then strips
                ' the padding, so grdStandards column 1 holds the plain number, e.g. " 1234"
                ' becomes "1234".
                sCode = sRight("     " + Trim(grdSelStandards.Cell(k, 0).Text), 5)
                sVersion = sRight("  " + grdSelStandards.Cell(k, 1).Text, 2)
                bdontadd = False
                For j = 1 To grdStandards.Rows - 1
                    ' A code already in the course grid is skipped with a message, whatever its
                    ' version.
                    If grdStandards.Cell(j, 1).Text = "" & Val(sCode) Then
                        MsgBox("Units standard " & Val(sCode) & " has already been attached to this course.")
                        bdontadd = True
                        Exit For
                    End If
                Next
                If bdontadd = False Then
                    'Get details
                    dorleraL = New DORLERABase
                    dorleraL.OpenConnection()
                    dorleraL.SQL = "Select * from [Units] where [Code] = '" & Val(sCode) & "' and [Version] = " & Val(sVersion)
                    dorleraL.InitialiseCommand()
                    dorleraL.InitialiseDataAdapter()
                    dt = New DataTable
                    dorleraL.FillDataTable(dt)
                    If dt.Rows.Count > 0 Then
                        iRow = 0
                        ' Reuses the first blank row in the grid. Only when every row is filled is
                        ' a row appended, so the spare rows kept at the bottom are used up first.
                        For i = 1 To grdStandards.Rows - 1
                            If grdStandards.Cell(i, 1).Text = "" Then
                                iRow = i
                                Exit For
                            End If
                        Next
                        If iRow = 0 Then
                            grdStandards.Rows = grdStandards.Rows + 1
                            iRow = grdStandards.Rows - 1
                        End If
                        ' Units fields 1 to 5 map to grid columns 1 to 5 (code, version, level,
                        ' credits, title), and field 6 maps to column 9 (domain).
                        grdStandards.Cell(iRow, 1).Text = "" & dt.Rows(0)(1)
                        grdStandards.Cell(iRow, 2).Text = "" & dt.Rows(0)(2)
                        grdStandards.Cell(iRow, 3).Text = "" & dt.Rows(0)(3)
                        grdStandards.Cell(iRow, 4).Text = "" & dt.Rows(0)(4)
                        grdStandards.Cell(iRow, 5).Text = "" & dt.Rows(0)(5)
                        grdStandards.Cell(iRow, 9).Text = "" & dt.Rows(0)(6)
                        ' A new unit takes the provider of the row above it, so several units from
                        ' one provider need only one pick.
                        If iRow > 1 Then
                            grdStandards.Cell(iRow, 6).Text = grdStandards.Cell(iRow - 1, 6).Text
                            grdStandards.Cell(iRow, 7).Text = grdStandards.Cell(iRow - 1, 7).Text
                            grdStandards.Cell(iRow, 8).Text = grdStandards.Cell(iRow - 1, 8).Text
                        End If
                        'Add to new standard course table
                        ReDim sUDetails(12)
                        sUDetails(1) = txtCode.Text
                        sUDetails(2) = grdStandards.Cell(iRow, 1).Text
                        sUDetails(3) = grdStandards.Cell(iRow, 2).Text
                        sUDetails(4) = grdStandards.Cell(iRow, 3).Text
                        sUDetails(5) = grdStandards.Cell(iRow, 4).Text
                        sUDetails(6) = grdStandards.Cell(iRow, 5).Text
                        sUDetails(7) = grdStandards.Cell(iRow, 7).Text
                        sUDetails(8) = grdStandards.Cell(iRow, 8).Text
                        sUDetails(9) = grdStandards.Cell(iRow, 9).Text
                        sUDetails(10) = grdStandards.Cell(iRow, 6).Text
                        bdontadd = False
                        'Check whether this already exists as the unit has been added before
                        dorleRa = New DORLERABase
                        dorleRa.OpenConnection()
                        dorleRa.SQL = "Select * from [Course units] where [Course ID] = '" & twinapostrophes(txtCode.Text) & "' and [Code] = '" & Val(sCode).ToString & "' and [Version] = " & Val(sVersion).ToString
                        dorleRa.InitialiseCommand()
                        dorleRa.InitialiseDataAdapter()
                        dt1 = New DataTable
                        dorleRa.FillDataTable(dt1)
                        ' -999 is passed when no [Course units] row exists for this course, code
                        ' and version. Otherwise, the existing row's ID (field 0) is passed, so
                        ' re-adding a unit that was removed from the grid reuses its record.
                        l = -999
                        If dt1.Rows.Count > 0 Then
                            bdontadd = True
                            l = Val("" & dt1.Rows(0)(0))
                        End If
                        dorleRa.Dispose()
                        dorleraC = New DORLERABase
                        dorleraC.save_course_unit(l, "[Course ID],[Code],[Version],[Level],[Credits],[Title],[Provider],[Location],[Domain],[Provider name]")
                        dorleraC.Dispose()
                        ' Column 0 receives the ID that was passed to save_course_unit; later
                        ' provider and order edits read this column to find the record to update.
                        grdStandards.Cell(iRow, 0).Text = l.ToString

                        dorleraL.Dispose()
                    End If
                End If
                ' Clearing both colours unselects the row, so a second click on the add button
                ' does not add it again.
                grdSelStandards.Cell(k, 1).BackColor = Color.White
                grdSelStandards.Cell(k, 2).BackColor = Color.White
            End If
        Next k
        bdontadd = False
        ' Each blank row found sets the row count to that row plus 11, so the last blank row seen
        ' decides the final count. If no row is blank, 11 rows are appended instead, leaving spare
        ' rows for later additions.
        For j = 1 To grdStandards.Rows - 1
            If grdStandards.Cell(j, 1).Text = "" Then
                bdontadd = True
                grdStandards.Rows = j + 11
            End If
        Next
        If bdontadd = False Then
            grdStandards.Rows = grdStandards.Rows + 11
        End If
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub grdStandards_RowColChange(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.RowColChangeEventArgs) Handles grdStandards.RowColChange
        Dim iCol As Integer
        Dim iRow As Integer
        iRow = e.Row
        iCol = e.Col
        ' Remembers the cell's text on entry, so grdStandards_LeaveCell can tell whether the user
        ' changed it.
        sDatain = grdStandards.Cell(iRow, iCol).Text
    End Sub


    Private Sub cmdStandards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStandards.Click
        Dim i, j As Integer
        Dim dt As New DataTable
        If currid <= 0 Then
            MsgBox("No course selected")
            Exit Sub
        End If
        TabControl1.SelectedIndex = 1
        Dim dorleraL As New DORLERABase
        dorleraL.OpenConnection()
        dorleraL.SQL = "Select [Code],[Version],[Title],[Level],[Credits] from [Units] order by [Code],[Version]"
        dorleraL.InitialiseCommand()
        dorleraL.InitialiseDataAdapter()
        dorleraL.FillDataTable(dt)
        dorleraL.Dispose()
        ' Unless Configuration says "Show ALL versions", each standard is listed at its highest version only.
        If get_default("Versions") <> "All" Then
            ' Works backwards so that RemoveAt does not shift rows not yet visited. Because rows
            ' come sorted by code, then version, a row is dropped when the next row has the same
            ' code; e.g. 100 v1, 100 v2, 200 v1 leaves 100 v2 and 200 v1.
            For i = dt.Rows.Count - 2 To 0 Step -1
                If dt.Rows(i)(0) = dt.Rows(i + 1)(0) Then dt.Rows.RemoveAt(i)
            Next
        End If
        With grdSelStandards
            .Range(1, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = dt.Rows.Count + 1
            ' The progress bar counts grid rows, one step per standard listed.
            pb2.Maximum = .Rows
            For i = 1 To .Rows - 1
                pb2.Value = i
                For j = 0 To 4
                    ' Query columns 0 to 4 (code, version, title, level, credits) go straight into
                    ' grid columns 0 to 4; DBNull becomes an empty string through the ""
                    ' concatenation.
                    .Cell(i, j).Text = "" & dt.Rows(i - 1)(j)
                Next
                ' Standards already on the course are marked in the code column.
                For j = 1 To grdStandards.Rows - 1
                    If grdStandards.Cell(j, 1).Text = .Cell(i, 0).Text Then .Cell(i, 0).BackColor = Color.LightGreen
                Next
            Next
        End With
        pb2.Value = 0
        If dt.Rows.Count = 0 Then MsgBox("No unit standards have been imported (see Utilities).")
    End Sub

    Private Sub grdSelStandards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSelStandards.Load
        Dim i As Integer
        With grdSelStandards
            .Cols = 5
            For i = 0 To 4
                ' Choose is 1-based, hence i + 1: column 0 gets the first width and heading.
                .Column(i).Width = Choose(i + 1, 50, 30, 300, 40, 45)
                .Cell(0, i).Text = Choose(i + 1, "Code", "Ver", "Title", "Level", "Credits")
            Next
        End With
    End Sub

    Private Sub grdSelStandards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSelStandards.Click
        Dim k As Integer = grdSelStandards.MouseRow
        ' Row 0 is the heading row, and a click outside any row gives less than 1; both are
        ' ignored.
        If k < 1 Then Exit Sub
        ' A click chooses a standard (LightSkyBlue) for cmdAddStandards, a second click undoes it.
        If grdSelStandards.Cell(k, 2).BackColor = Color.LightSkyBlue Then
            grdSelStandards.Cell(k, 1).BackColor = Color.White
            grdSelStandards.Cell(k, 2).BackColor = Color.White
        Else
            grdSelStandards.Cell(k, 1).BackColor = Color.LightSkyBlue
            grdSelStandards.Cell(k, 2).BackColor = Color.LightSkyBlue
        End If
    End Sub

    ''' <summary>
    ''' Both the hide button on the unit list and Button4 on the provider panel return to the course
    ''' tab.
    ''' </summary>
    Private Sub cmdHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHide.Click, Button4.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Panel11_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel11.Resize
        fit_panel(Panel11, grdSelStandards, New Control() {Label16, pb2}, cmdAddStandards, cmdHide)
    End Sub

    Private Sub grdStandards_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdStandards.MouseClick
        Dim k As Integer = grdStandards.MouseRow
        Dim j As Integer = grdStandards.MouseCol
        ' The row is stored on every click, even one outside the provider columns, so it always
        ' points at the last row touched.
        iRowknown = k
        ' The provider columns of a unit open the provider list; the choice comes back through
        ' grdProviders_MouseClick.
        If (j >= 6 And j <= 8) And k > 0 Then
            If grdStandards.Cell(k, 1).Text <> "" Then
                sFrom = "Standards"
                load_providers()
                TabControl1.SelectedIndex = 2
            End If
        End If
    End Sub

    Private Sub grdStandards_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdStandards.LeaveCell
        ' The order of a saved unit (column 10) is the one column typed in and saved.
        If e.Col = 10 And Val(grdStandards.Cell(e.Row, 0).Text) > 0 And grdStandards.Cell(e.Row, e.Col).Text <> sDatain Then
            ' The array is re-created empty, so only the sort-order slot (12) is set for this
            ' save.
            ReDim sUDetails(12)
            sUDetails(12) = Val(grdStandards.Cell(e.Row, 10).Text).ToString
            Dim dorleraU As New DORLERABase
            dorleraU.save_course_unit(Val(grdStandards.Cell(e.Row, 0).Text), "[Sort order]")
            dorleraU.Dispose()
        End If
    End Sub

    Private Sub grdOthers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOthers.Load
        load_outcomes()
    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub Panel12_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel12.Resize
        ' Keeps the button 5 pixels above the panel bottom and gives the grid the rest of the
        ' height. E.g. panel 400, grid top 30, button 25: button top 370, grid height 335, leaving
        ' a 5-pixel gap.
        cmdAddProvider.Top = Panel12.Height - cmdAddProvider.Height - 5
        Button4.Top = cmdAddProvider.Top
        grdProviders.Height = Panel12.Height - grdProviders.Top - cmdAddProvider.Height - 10
    End Sub
    Private Sub setup_grdProviders()
        With grdProviders
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 5
            ' Column 0 has zero width and holds the provider ID from the first field of
            ' [Providers].
            .Column(0).Width = 0
            .Column(1).Width = 150
            .Column(2).Width = 60
            .Column(3).Width = 60
            .Column(4).Width = 70
            .Cell(0, 1).Text = "Provider"
            .Cell(0, 2).Text = "Code"
            .Cell(0, 3).Text = "Location"
            .Cell(0, 4).Text = "Accredited"
            ' Leaves only the heading row; load_providers appends one row per provider.
            .Rows = 1
        End With
    End Sub
    Private Sub setup_grdStandards()
        Dim i As Integer
        ' Column 0 is hidden (width 0) and holds the [Course units] record ID; column 10 is the
        ' sort order the user can type.
        Dim sHead() As String = {"", "Code", "Ver", "Level", "Credits", "Title", "Provider", "Prov. code", "Location", "Domain", "Order"}
        Dim iWidth() As Integer = {0, 50, 30, 40, 45, 250, 120, 60, 55, 120, 40}
        With grdStandards
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 11
            For i = 0 To 10
                .Column(i).Width = iWidth(i)
                .Cell(0, i).Text = sHead(i)
            Next
            .Rows = 1
        End With
    End Sub
    Private Sub load_providers()
        Dim sTeacher As String = ""
        setup_grdProviders()

        'Load the grid
        Dim j As Integer
        Dim dtProvider As DataTable
        Dim wdaprovider As DORLERABase
        wdaprovider = New DORLERABase
        wdaprovider.OpenConnection()
        wdaprovider.SQL = "Select * from [Providers] order by [Provider]"
        wdaprovider.InitialiseCommand()
        wdaprovider.InitialiseDataAdapter()
        dtProvider = New DataTable
        wdaprovider.FillDataTable(dtProvider)
        If dtProvider.Rows.Count > 0 Then
            For j = 0 To dtProvider.Rows.Count - 1
                grdProviders.Rows = grdProviders.Rows + 1
                grdProviders.Cell(grdProviders.Rows - 1, 0).Text = "" & dtProvider.Rows(j)(0)
                grdProviders.Cell(grdProviders.Rows - 1, 1).Text = "" & dtProvider.Rows(j)(1)
                grdProviders.Cell(grdProviders.Rows - 1, 2).Text = "" & dtProvider.Rows(j)(2)
                grdProviders.Cell(grdProviders.Rows - 1, 3).Text = "" & dtProvider.Rows(j)(3)
                ' Field 4 set to 1 shows "Yes". Any other value, including an empty or null field
                ' (Val of "" is 0), shows "No".
                If Val("" & dtProvider.Rows(j)(4)) = 1 Then
                    grdProviders.Cell(grdProviders.Rows - 1, 4).Text = "Yes"
                Else
                    grdProviders.Cell(grdProviders.Rows - 1, 4).Text = "No"
                End If
            Next
        End If
        wdaprovider.Dispose()
    End Sub

    Private Sub grdProviders_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProviders.MouseClick
        Dim j As Integer
        Dim k As Integer
        Dim l As Long
        Dim dorleraU As DORLERABase
        Dim dorleRa As DORLERABase
        Dim dorleraUL As DORLERABase
        k = grdProviders.MouseRow
        ' Row 0 is the heading; clicking it, or any click when no target row was recorded, simply
        ' returns to the course tab.
        If k > 0 Then
            If sFrom = "Standards" And iRowknown > 0 Then
                If grdProviders.Cell(k, 1).Text <> "" Then
                    grdStandards.Cell(iRowknown, 6).Text = grdProviders.Cell(k, 1).Text
                    grdStandards.Cell(iRowknown, 7).Text = grdProviders.Cell(k, 2).Text
                    grdStandards.Cell(iRowknown, 8).Text = grdProviders.Cell(k, 3).Text
                    ' Column 0 holds the record ID of the unit being changed.
                    l = Val(grdStandards.Cell(iRowknown, 0).Text)
                    ReDim sUDetails(12)
                    ' Only the provider slots are filled, using the same slot numbers as
                    ' cmdAddStandards: 7 provider code, 8 location, 10 provider name.
                    sUDetails(7) = grdProviders.Cell(k, 2).Text
                    sUDetails(10) = grdProviders.Cell(k, 1).Text
                    sUDetails(8) = grdProviders.Cell(k, 3).Text
                    dorleRa = New DORLERABase
                    dorleRa.save_course_unit(l, "[Provider],[Location],[Provider name]")
                    dorleRa.Dispose()
                    If iFilldown = 0 Then
                        If iRowknown < grdStandards.Rows - 1 Then
                            For j = iRowknown + 1 To grdStandards.Rows - 1
                                ' Only later rows with a unit code and no provider are filled and
                                ' saved. E.g. a pick on row 2, with rows 3 and 5 blank and row 4
                                ' already set, fills rows 3 and 5 only.
                                If grdStandards.Cell(j, 1).Text <> "" And grdStandards.Cell(j, 6).Text = "" Then
                                    grdStandards.Cell(j, 6).Text = grdProviders.Cell(k, 1).Text
                                    grdStandards.Cell(j, 7).Text = grdProviders.Cell(k, 2).Text
                                    grdStandards.Cell(j, 8).Text = grdProviders.Cell(k, 3).Text
                                    l = Val(grdStandards.Cell(j, 0).Text)
                                    ReDim sUDetails(12)
                                    sUDetails(7) = grdProviders.Cell(k, 2).Text
                                    sUDetails(10) = grdProviders.Cell(k, 1).Text
                                    sUDetails(8) = grdProviders.Cell(k, 3).Text
                                    dorleraUL = New DORLERABase
                                    dorleraUL.save_course_unit(l, "[Provider],[Location],[Provider name]")
                                    dorleraUL.Dispose()
                                End If
                            Next j
                        End If
                    End If
                End If

            ElseIf sFrom = "Others" And iORowknown > 0 Then
                If grdOthers.Cell(iORowknown, 1).Text <> "" Then
                    ' Columns 3 and 4 of the assessment grid hold provider name and provider code.
                    ' All five detail slots are refilled so the whole row is saved.
                    grdOthers.Cell(iORowknown, 3).Text = grdProviders.Cell(k, 1).Text
                    grdOthers.Cell(iORowknown, 4).Text = grdProviders.Cell(k, 2).Text
                    'Save it
                    l = Val(grdOthers.Cell(iORowknown, 0).Text)
                    ReDim sODetails(5)
                    sODetails(1) = txtCode.Text
                    sODetails(2) = grdOthers.Cell(iORowknown, 1).Text
                    sODetails(3) = grdOthers.Cell(iORowknown, 2).Text
                    sODetails(4) = grdOthers.Cell(iORowknown, 3).Text
                    sODetails(5) = grdOthers.Cell(iORowknown, 4).Text
                    dorleraU = New DORLERABase
                    dorleraU.save_other(l)
                    dorleraU.Dispose()
                End If
            End If

        End If
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub cmdAddProvider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddProvider.Click
        frmStarProviders.ShowDialog()
        ' The dialog exposes its old and current name and code. If either changed, the course grid
        ' is rebuilt, because it shows provider names and codes stored with the units.
        If frmStarProviders.sOldname <> frmStarProviders.txtName.Text Or frmStarProviders.sOldcode <> frmStarProviders.txtCode.Text Then
            'refresh
            display_standards()
        End If
        frmStarProviders.Close()
        ' The list is reloaded in every case, so providers added in the dialog appear.
        load_providers()
        TabControl1.SelectedIndex = 0
    End Sub
    Private Sub display_standards()
        Dim k As Integer
        Dim dorleraU As DORLERABase
        Dim dt As DataTable
        Dim dr As DataRow
        Dim iMaxrow As Integer
        setup_grdStandards()
        grdStandards.Rows = 1
        dorleraU = New DORLERABase
        dorleraU.OpenConnection()
        ' Loads every saved unit of the course; the Code, Version order only decides the starting
        ' row order before the sort-order column is applied.
        dorleraU.SQL = "Select * from [Course units] where [Course ID] = '" & twinapostrophes(txtCode.Text) & "' order by [Code],[Version]"
        dorleraU.InitialiseCommand()
        dorleraU.InitialiseDataAdapter()
        dt = New DataTable
        dorleraU.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            For k = 0 To dt.Rows.Count - 1
                dr = dt.Rows(k)
                grdStandards.Rows = grdStandards.Rows + 1
                grdStandards.Cell(grdStandards.Rows - 1, 0).Text = "" & dr(0)
                ' Record fields map to the grid's columns: 2 code, 3 version, 4 level, 5 credits,
                ' 6 title, 10 provider name, 7 provider code, 8 location, 9 domain, 12 sort order.
                grdStandards.Cell(grdStandards.Rows - 1, 1).Text = "" & dr(2)
                grdStandards.Cell(grdStandards.Rows - 1, 2).Text = "" & dr(3)
                grdStandards.Cell(grdStandards.Rows - 1, 3).Text = "" & dr(4)
                grdStandards.Cell(grdStandards.Rows - 1, 4).Text = "" & dr(5)
                grdStandards.Cell(grdStandards.Rows - 1, 5).Text = "" & dr(6)
                grdStandards.Cell(grdStandards.Rows - 1, 6).Text = "" & dr(10)
                grdStandards.Cell(grdStandards.Rows - 1, 7).Text = "" & dr(7)
                grdStandards.Cell(grdStandards.Rows - 1, 8).Text = "" & Val("" & dr(8)).ToString
                grdStandards.Cell(grdStandards.Rows - 1, 9).Text = "" & dr(9)
                grdStandards.Cell(grdStandards.Rows - 1, 10).Text = "" & dr(12)
                ' A unit with no positive sort order takes its row number as its order, e.g. the
                ' third unit loaded gets 3.
                If Val("" & dr(12)) > 0 Then
                Else
                    grdStandards.Cell(grdStandards.Rows - 1, 10).Text = "" & grdStandards.Rows - 1
                End If
                bUnitsfound = True
            Next k
        End If
        dorleraU.Dispose()
        ' The row count is kept so it can be restored after the sort. The loop then cuts the grid
        ' back to its last filled row, so blank rows are not sorted in among the units.
        iMaxrow = grdStandards.Rows
        For k = grdStandards.Rows - 1 To 1 Step -1
            If "" & grdStandards.Cell(k, 1).Text <> "" Then
                grdStandards.Rows = k + 1
                Exit For
            End If
        Next k
        ' Rows are put in the order of column 10, the typed or defaulted sort order.
        grdStandards.Column(10).Sort(FlexCell.SortEnum.Ascending)
        grdStandards.Rows = iMaxrow
        ' Ten blank rows are left at the bottom for units added later.
        grdStandards.Rows = grdStandards.Rows + 10
    End Sub

    Private Sub grdOthers_CellChange(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles grdOthers.CellChange
        Static bEnter As Boolean
        Dim iRow As Integer
        Dim iCol As Integer
        Dim i As Integer
        Dim j As Integer
        Dim sCode As String
        Dim sPrefix As String
        Dim bOK As Boolean
        ' Static guard: this handler writes cells itself, which raises CellChange again. The inner
        ' call returns at once, and the flag is cleared on the way out.
        If bEnter = True Then Return
        bEnter = True
        iRow = e.Row
        iCol = e.Col
        iORowknown = iRow
        ' Only the name (column 1) and abbreviation (column 2) columns of data rows are handled.
        If Not bSetting And iRow > 0 And (iCol = 1 Or iCol = 2) Then
            sCode = ""
            If iCol = 1 Then
                ' The name is cut to at most 50 characters and trimmed before it is saved.
                grdOthers.Cell(iRow, iCol).Text = Trim(sLeft(grdOthers.Cell(iRow, iCol).Text & Space(50), 50))
                bSave = True
                If iRow > 1 Then
                    ' A new name with no provider takes the provider name and code from the row
                    ' above.
                    If grdOthers.Cell(iRow, 1).Text <> "" And grdOthers.Cell(iRow - 1, 3).Text <> "" And grdOthers.Cell(iRow, 3).Text = "" Then
                        grdOthers.Cell(iRow, 3).Text = grdOthers.Cell(iRow - 1, 3).Text
                        grdOthers.Cell(iRow, 4).Text = grdOthers.Cell(iRow - 1, 4).Text
                    End If
                End If
                ' An abbreviation is made only when column 2 is empty, so one the user typed is
                ' kept.
                If grdOthers.Cell(iRow, iCol + 1).Text = "" Then
                    ' The prefix is the first three characters of the name in upper case; a
                    ' counter is appended until the result is not found in [Course Assessments].
                    ' E.g. a name starting "Maths" tries MAT01, then MAT02, and so on.
                    sPrefix = UCase(grdOthers.Cell(iRow, 1).Text)
                    sPrefix = Trim(sLeft(sPrefix, 3) & "   ")
                    i = 0
                    bOK = True
                    Do While bOK = True
                        i = i + 1
                        If i < 100 Then
                            sCode = sPrefix & sRight("00" & i, 2)
                        Else
                            sCode = sLeft(sPrefix, 2) + sRight("000" & i, 3)
                        End If
                        bOK = False
                        Dim dorleraC As DORLERABase
                        Dim dtc As DataTable
                        dorleraC = New DORLERABase
                        dorleraC.OpenConnection()
                        dorleraC.SQL = "Select [Abbreviation] from [Course Assessments] where [Abbreviation] = '" & twinapostrophes(sCode) & "'"
                        dorleraC.InitialiseCommand()
                        dorleraC.InitialiseDataAdapter()
                        dtc = New DataTable
                        dorleraC.FillDataTable(dtc)
                        If dtc.Rows.Count > 0 Then
                            bOK = True
                        End If
                        dorleraC.Dispose()
                    Loop
                    grdOthers.Cell(iRow, 2).Text = sCode
                    grdOthers.Refresh()
                End If
                ' Saving puts the record ID in sODetails(0), which is then written to hidden
                ' column 0 so later saves update the same record.
                save_other(iORowknown)
                grdOthers.Cell(iRow, 0).Text = sODetails(0)
            ElseIf iCol = 2 Then
                ' A typed abbreviation is cut to at most 8 characters and trimmed, then the row is
                ' saved.
                grdOthers.Cell(iRow, iCol).Text = Trim(sLeft(grdOthers.Cell(iRow, iCol).Text & Space(8), 8))
                bSave = True
                save_other(iORowknown)
                grdOthers.Cell(iRow, 0).Text = sODetails(0)
            End If
        End If
        bEnter = False
    End Sub

    Private Sub grdOthers_ComboClick(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grdOthers.ComboClick
        ' Choosing from a dropdown in the assessment grid marks the row as changed but does not
        ' save it.
        bSave = True
    End Sub

    Private Sub grdOthers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOthers.MouseClick
        Dim j As Integer
        Dim k As Integer
        k = grdOthers.MouseRow
        j = grdOthers.MouseCol
        iORowknown = k
        ' Columns 3 and 4 (provider name and code) open the provider picker, but only for rows
        ' that have a name.
        If (j = 3 Or j = 4) And k > 0 Then
            If grdOthers.Cell(k, 1).Text <> "" Then
                sFrom = "Others"
                load_providers()
                TabControl1.SelectedIndex = 2
            End If
        End If
    End Sub
    Private Sub save_other(ByVal iRow As Long)
        'Save the row
        ReDim sODetails(5)
        ' Slot 0 carries the row's ID back to the caller, which copies it into column 0.
        sODetails(0) = grdOthers.Cell(iRow, 0).Text
        Dim iID As Long
        Dim dorlera1 As DORLERABase
        iID = Val("" & grdOthers.Cell(iRow, 0).Text)
        ' A row with no ID yet (blank or zero in column 0) is passed as -999, the same marker
        ' cmdAddStandards uses for a record not yet saved.
        If iID = 0 Then
            iID = -999
        End If
        sODetails(1) = txtCode.Text
        sODetails(2) = grdOthers.Cell(iRow, 1).Text
        sODetails(3) = grdOthers.Cell(iRow, 2).Text
        sODetails(4) = grdOthers.Cell(iRow, 3).Text
        sODetails(5) = grdOthers.Cell(iRow, 4).Text
        dorlera1 = New DORLERABase
        dorlera1.save_other(iID)
        dorlera1.Dispose()
        sODetails(0) = iID.ToString
        bSave = False
    End Sub


    Private Sub grdOthers_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOthers.MouseDown
        Dim j As Integer
        Dim k As Long
        Dim l As Integer
        Dim sresults As String
        Dim result As Integer
        Dim j1 As Integer
        Dim dorlera1 As DORLERABase
        Dim dorlera2 As DORLERABase
        Dim dorlera3 As DORLERABase
        k = grdOthers.MouseRow
        l = grdOthers.MouseCol
        ' A right-click on a named assessment row offers to remove it from the course.
        If k > 0 And e.Button = MouseButtons.Right Then
            If Trim(grdOthers.Cell(k, 1).Text) <> "" Then
                j1 = 0
                sresults = "("
                'Check whether results exist
                dorlera1 = New DORLERABase
                dorlera1.OpenConnection()
                ' Finds results recorded under this course's assessment code that are not already
                ' marked 'X'.
                dorlera1.SQL = "SELECT [Course Assessments].[Course ID], Results.Code, Results.ID FROM [Course Assessments] INNER JOIN Results ON [Course Assessments].Abbreviation = Results.Code WHERE ((([Course Assessments].[Course ID])='" & twinapostrophes(txtCode.Text) & "') AND ((Results.Code)='" & twinapostrophes(grdOthers.Cell(k, 2).Text) & "') AND ((Results.Result)<>'X'))"
                dorlera1.InitialiseCommand()
                dorlera1.InitialiseDataAdapter()
                Dim dt As New DataTable
                dorlera1.FillDataTable(dt)
                If dt.Rows.Count > 0 Then
                    For j = 0 To dt.Rows.Count - 1
                        ' Result IDs are collected into an IN list; e.g. IDs 5 and 9 build
                        ' "(5,9,", and the last comma then becomes ")" to give "(5,9)".
                        sresults = sresults & dt.Rows(j)(2) & ","
                        j1 = j1 + 1
                    Next
                End If
                dorlera1.Dispose()
                result = MsgBox("Remove assessment " & grdOthers.Cell(k, 1).Text & " from this course?", MsgBoxStyle.YesNo)
                Mid$(sresults, Len(sresults), 1) = ")"
                ' 6 is the Yes answer of a Yes/No message box.
                If result = 6 Then
                    'Update result of results to X
                    If j1 > 0 Then
                        j1 = 0
                        dorlera2 = New DORLERABase
                        dorlera2.update("Update [Results] set [Result] = 'X' where [Id] IN " & sresults & " and [Result] <> 'A' and [Result] <> 'N'")
                        dorlera2.Dispose()
                    End If
                    dorlera3 = New DORLERABase
                    ' The record is deleted only if the ID, course and certificate name all match
                    ' the grid row; the grid row is then removed.
                    dorlera3.update("Delete * from [Course assessments] where [Id] = " & Val(grdOthers.Cell(k, 0).Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " and [Course ID] = '" & twinapostrophes(txtCode.Text) & "' and [Certificate] = '" & twinapostrophes(grdOthers.Cell(k, 1).Text) & "'")
                    dorlera3.Dispose()
                    grdOthers.RemoveItem(k)
                End If
            End If
        End If
    End Sub

    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        ' The button that opens the unit list is shown only while the first tab is selected.
        If TabControl3.SelectedIndex = 0 Then
            cmdStandards.Visible = True
        Else
            cmdStandards.Visible = False
        End If
    End Sub

    Private Sub Panel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub
End Class
