Imports C1.C1PrintDocument
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ' ********************************PRINTING VARIABLES several overides coming

    Private Sub optInclude5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInclude5.CheckedChanged
        If optInclude5.Checked = True Then
            optPrintFormat1.Enabled = False
            optPrintFormat2.Enabled = False
        End If
    End Sub

  
    Private Sub optInclude4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInclude4.CheckedChanged
        If optInclude4.Checked = True Then
            optPrintFormat1.Enabled = False
            optPrintFormat2.Enabled = False
        End If
    End Sub

    Private Sub optInclude3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInclude3.CheckedChanged
        If optInclude3.Checked = True Then
            optPrintFormat1.Enabled = True
            optPrintFormat2.Enabled = True
        End If
    End Sub

    Private Sub optInclude2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInclude2.CheckedChanged
        If optInclude2.Checked = True Then
            optPrintFormat1.Enabled = True
            optPrintFormat2.Enabled = True
        End If
    End Sub

    Private Sub optInclude1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInclude1.CheckedChanged
        If optInclude1.Checked = True Then
            optPrintFormat1.Enabled = False
            optPrintFormat2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs at the start of every page, so the headings repeat on each page. iPurpose picks them.
    ''' Values not listed here, and include options 3 to 5 under purpose 4, print no heading.
    ''' </summary>
    Private Sub cpd1_NewPageStarted(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs) Handles cpd1.NewPageStarted
        'what we will do is give the headings for the specific report here
        Dim g As C1.C1PrintDocument.RenderTable      ' Grid object

        If iPurpose = 1 Then
            ' The title and two line breaks come before the UE headings only when a title has been
            ' set.
            If Not sHeadings = "" Then
                cpd1.RenderBlockText(sHeadings & vbCr & vbCr, lDocstyleA16B)  'normal ue report
            End If
            print_UDHeadings()
        ElseIf iPurpose = 4 Then
            If optInclude1.Checked = True Then      'STUDENT ONLY
                g = New C1.C1PrintDocument.RenderTable(cpd1)
                g.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)      ' set character formatting
                ' The student-only widths total 5.0 + 1.5 + 3.0 + 4.0 = 13.5 cm.
                g.Columns.AddSome(4)                ' create columns to contain the data
                g.Body.Rows.AddSome(1)              ' create one row
                ' set the widths of the columns
                g.Columns(0).WidthStr = "5.0cm"
                g.Columns(1).WidthStr = "1.5cm"
                g.Columns(2).WidthStr = "3.0cm"
                g.Columns(3).WidthStr = "4.0cm"
                ' and a color, so that we can see the column headers
                g.StyleTableCell.BackColor = Color.Goldenrod
                ' put some text into the columns
                g.Body.Cell(0, 0).RenderText.Text = "Student"
                g.Body.Cell(0, 1).RenderText.Text = "Year"
                g.Body.Cell(0, 2).RenderText.Text = "Gender"
                g.Body.Cell(0, 3).RenderText.Text = "Ethnicity"
                ' and render the grid
                cpd1.RenderBlock(g)
                g.Dispose()
            ElseIf optInclude2.Checked = True Then    'courses for each student
                g = New C1.C1PrintDocument.RenderTable(cpd1)
                g.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)      ' set character formatting
                ' The course widths total 5.0 + 1.5 + 2.5 + 3.0 + 5.0 = 17.0 cm.
                g.Columns.AddSome(5)                ' create columns to contain the data
                g.Body.Rows.AddSome(1)              ' create one row
                ' set the widths of the columns
                g.Columns(0).WidthStr = "5.0cm"
                g.Columns(1).WidthStr = "1.5cm"
                g.Columns(2).WidthStr = "2.5cm"
                g.Columns(3).WidthStr = "3.0cm"
                g.Columns(4).WidthStr = "5.0cm"
                ' and a color, so that we can see the column headers
                g.StyleTableCell.BackColor = Color.Goldenrod
                ' put some text into the columns
                g.Body.Cell(0, 0).RenderText.Text = "Student"
                g.Body.Cell(0, 1).RenderText.Text = "Year"
                g.Body.Cell(0, 2).RenderText.Text = "Gender"
                g.Body.Cell(0, 3).RenderText.Text = "Ethnicity"
                g.Body.Cell(0, 4).RenderText.Text = "Courses"
                ' and render the grid
                cpd1.RenderBlock(g)
                g.Dispose()
            End If
        ElseIf iPurpose = 8 Then                '8 is for a list type report like a register
            ' Register headings print only while bInlist is set.
            If bInlist Then print_list_headings()
        ElseIf iPurpose = 101 Then 'username
            Call outline_page(1, sPage)
        ElseIf iPurpose = 102 Then                          'password
            Call outline_page(2, sPage)
        ElseIf iPurpose = 103 Then 'userlevel
            Call outline_page(3, sPage)
        ElseIf iPurpose = 104 Then 'dataentry
            Call outline_page(4, sPage)
        ElseIf iPurpose = 105 Then 'dataentry
            Call outline_page(5, sPage)
        End If

    End Sub

    ''' <summary>
    ''' Prints two heading rows that must line up. Row one has a 4.4 cm label column, six 3.8 cm
    ''' headings and five 0.1 cm spacers: 4.4 + 6 × 3.8 + 5 × 0.1 = 27.7 cm.
    ''' </summary>
    Private Sub print_list_headings()
        Dim loop1 As Integer
        Dim g As C1.C1PrintDocument.RenderTable      ' Grid object 
        '
        '16 char width
        g = New C1.C1PrintDocument.RenderTable(cpd1)
        g.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)      ' set character formatting
        g.Columns.AddSome(12)                ' create columns to contain the data
        g.Body.Rows.AddSome(1)              ' create one row
        ' set the widths of the columns
        g.Columns(0).WidthStr = "4.4cm"
        g.Columns(1).WidthStr = "3.8cm"
        g.Columns(2).WidthStr = "0.1cm"
        g.Columns(3).WidthStr = "3.8cm"
        g.Columns(4).WidthStr = "0.1cm"
        g.Columns(5).WidthStr = "3.8cm"
        g.Columns(6).WidthStr = "0.1cm"
        g.Columns(7).WidthStr = "3.8cm"
        g.Columns(8).WidthStr = "0.1cm"
        g.Columns(9).WidthStr = "3.8cm"
        g.Columns(10).WidthStr = "0.1cm"
        g.Columns(11).WidthStr = "3.8cm"
        ' and a color, so that we can see the column headers
        g.StyleTableCell.BackColor = Color.Goldenrod
        ' put some text into the columns
        g.Body.Cell(0, 0).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 1).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 3).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 5).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 7).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 9).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        g.Body.Cell(0, 11).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        ' Headings sit in the odd columns 1 to 11. The even columns are spacers and stay blank.
        g.Body.Cell(0, 0).RenderText.Text = "Ethnicity"
        g.Body.Cell(0, 1).RenderText.Text = "European"
        g.Body.Cell(0, 3).RenderText.Text = "Māori"
        g.Body.Cell(0, 5).RenderText.Text = "Pasifika"
        g.Body.Cell(0, 7).RenderText.Text = "Asian"
        g.Body.Cell(0, 9).RenderText.Text = "Other"
        g.Body.Cell(0, 11).RenderText.Text = "Totals"
        ' and render the grid
        cpd1.RenderBlock(g)
        g.Dispose()
        '16 char width alternate line
        g = New C1.C1PrintDocument.RenderTable(cpd1)
        g.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)      ' set character formatting
        ' Row two splits each 3.8 cm heading into 1.2 + 1.4 + 1.2 cm, with spacers at columns 4, 8
        ' … 20. It also totals 27.7 cm, so each Male/Female/Total group sits under its ethnicity.
        ' Change widths in both rows together.
        g.Columns.AddSome(24)                ' create columns to contain the data
        g.Body.Rows.AddSome(1)              ' create one row
        ' set the widths of the columns
        g.Columns(0).WidthStr = "4.4cm"
        g.Columns(1).WidthStr = "1.2cm"
        g.Columns(2).WidthStr = "1.4cm"
        g.Columns(3).WidthStr = "1.2cm"
        g.Columns(4).WidthStr = "0.1cm"
        g.Columns(5).WidthStr = "1.2cm"
        g.Columns(6).WidthStr = "1.4cm"
        g.Columns(7).WidthStr = "1.2cm"
        g.Columns(8).WidthStr = "0.1cm"
        g.Columns(9).WidthStr = "1.2cm"
        g.Columns(10).WidthStr = "1.4cm"
        g.Columns(11).WidthStr = "1.2cm"
        g.Columns(12).WidthStr = "0.1cm"
        g.Columns(13).WidthStr = "1.2cm"
        g.Columns(14).WidthStr = "1.4cm"
        g.Columns(15).WidthStr = "1.2cm"
        g.Columns(16).WidthStr = "0.1cm"
        g.Columns(17).WidthStr = "1.2cm"
        g.Columns(18).WidthStr = "1.4cm"
        g.Columns(19).WidthStr = "1.2cm"
        g.Columns(20).WidthStr = "0.1cm"
        g.Columns(21).WidthStr = "1.2cm"
        g.Columns(22).WidthStr = "1.4cm"
        g.Columns(23).WidthStr = "1.2cm"
        ' and a color, so that we can see the column headers
        g.StyleTableCell.BackColor = Color.Goldenrod
        ' put some text into the columns
        For loop1 = 1 To 23
            g.Body.Cell(0, loop1).Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Center
        Next

        loop1 = 1
        ' loop1 takes 1, 5, 9, 13, 17 and 21, which gives six groups filling columns 1 to 23 and
        ' skips the spacer in every fourth column.
        Do Until loop1 > 21
            g.Body.Cell(0, loop1).RenderText.Text = "Male"
            g.Body.Cell(0, loop1 + 1).RenderText.Text = "Female"
            g.Body.Cell(0, loop1 + 2).RenderText.Text = "Total"
            loop1 = loop1 + 4
        Loop
        ' and render the grid
        cpd1.RenderBlock(g)
        g.Dispose()

    End Sub

    Private Sub cmdCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCosts.Click
        ' Blanked so a title from an earlier report is not carried into the next one.
        sHeadings = ""                              'blank the headings for any comming report
        lblKid.Text = ""
        clear_buttons()                             'clear buttons not in TabControl
        TabControl1.Visible = True                  'show control ( users/courses/reports)
        cmdCosts.Image = picStars.Image                  'set image
        cmdCosts.ForeColor = Color.White               'set the forecolor
        TabControl1.SelectedIndex = 5
        Me.Cursor = Cursors.WaitCursor              'wait while we do this
        ' bSetting stays True until all options and categories are restored, and is cleared just
        ' before the method ends.
        bSetting = True                             'set this so we dont trigger stuffed page layout with changed valued
        '
        sUser_courses3 = get_default("User_students")
        ' An empty saved setting falls back to "1100": the second include option, the second order
        ' option and the first print format. Only the first three characters are read below.
        If sUser_courses3 = "" Then sUser_courses3 = "1100                     " 'be dumb spaces are different in c and vB :-(
        ' Each character is one digit read with 1-based Mid. A digit not listed here leaves that
        ' group of radio buttons as it was.
        If Mid(sUser_courses3, 1, 1) = "0" Then
            ' Checking an include option fires its CheckedChanged handler, so the print format
            ' buttons follow the restored option: options 1, 4 and 5 disable them, and 2 and 3
            ' enable them.
            optInclude1.Checked = True 'fix
        ElseIf Mid(sUser_courses3, 1, 1) = "1" Then
            optInclude2.Checked = True 'fix
        ElseIf Mid(sUser_courses3, 1, 1) = "2" Then
            optInclude3.Checked = True 'fix
        ElseIf Mid(sUser_courses3, 1, 1) = "3" Then
            optInclude4.Checked = True 'fix
        ElseIf Mid(sUser_courses3, 1, 1) = "4" Then
            optInclude5.Checked = True 'fix
        End If
        '
        If Mid(sUser_courses3, 2, 1) = "0" Then
            optOrderBy1.Checked = True 'set to on or off
        ElseIf Mid(sUser_courses3, 2, 1) = "1" Then
            optOrderBy2.Checked = True 'set to on or off
        End If
        '

        If Mid(sUser_courses3, 3, 1) = "0" Then
            optPrintFormat1.Checked = True 'set to on or off
        ElseIf Mid(sUser_courses3, 3, 1) = "1" Then
            optPrintFormat2.Checked = True 'set to on or off
        End If

        load_categories()

        bSetting = False
        Me.Cursor = Cursors.Arrow
        ' iPurpose is set last, so pages printed after this get the student headings in
        ' cpd1_NewPageStarted, chosen by the include option.
        iPurpose = 4
    End Sub

    Private Sub load_categories()
        Dim ptr As Integer
        Dim txtString As String
        With lstCategories
            txtString = get_default("Categories")
            ' Every category must end with "|". Text after the last separator is dropped. An empty
            ' setting uses the five default categories.
            If txtString = "" Then txtString = "Pathways|Catering|Wood(ITO)|Metal(ITO)|Other|"
            ' Cleared first so that clicking again does not add the entries twice.
            .Items.Clear()                                          'cleur list
            ' Index 0 is always "ALL categories", so a category's list index is one more than its
            ' place in the saved string. The defaults give 6 items.
            .Items.Add("ALL categories")
            ' InStr gives the 1-based position of the separator, or 0 when none is left, and 0
            ' ends the loop.
            ptr = InStr(txtString, "|")                             'find the | seperators and add to combo
            Do While ptr > 0                                        'while we are finding |
                .Items.Add(sLeft(txtString, ptr - 1))
                txtString = sRight(txtString, Len(txtString) - ptr)
                ptr = InStr(txtString, "|")
            Loop
        End With
    End Sub
End Class
