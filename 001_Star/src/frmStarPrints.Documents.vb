' Edits user-defined list columns, and designs, previews and prints merge documents. For lists,
' clicks on grdFields and grdList add, remove and set up columns of grdList, and each change goes
' through save_UDList. For documents, load_design_documents fills lstDocs and the mostly hidden
' grid grdDocs from the Documents table, one row per document in title order. iDocrow and lDocrec
' then name the open row and its record. Each edit puts its value into that grdDocs row,
' load_docdetails copies the row into sDocDetails, and save_document stores the named field;
' bLoading stops these saves while controls are being filled. Previews and prints call
' start_document, then print_document for each record, then cpd1.EndDoc.
Imports FlexCell
Imports C1.C1PrintDocument

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a one-row heading table from grdList and renders it into cpd1. Grid column 0 is
    ''' skipped, so table column p takes grid column p + 1: its width is row 5 read as centimetres,
    ''' and its text is row 1. For example, with grdList.Cols = 4 there are 3 table columns, read
    ''' from grid columns 1 to 3.
    ''' </summary>
    Private Sub print_UDHeadings()
        With grdList
            Dim c, p, i As Integer
            Dim s As String
            ' i counts the data columns only, leaving out column 0.
            i = .Cols - 1
            Dim rt As New RenderTable(cpd1)
            Dim t As TableBand = rt.Body
            t.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
            rt.Columns.AddSome(i)
            rt.Body.Rows.AddSome(1)
            For p = 0 To i - 1
                ' Row 5 must hold a plain number, so that "2.5" becomes the width string "2.5cm".
                rt.Columns(p).WidthStr = .Cell(5, p + 1).Text + "cm"
                rt.StyleTableCell.BackColor = Color.Cornsilk
                s = "" & .Cell(1, p + 1).Text
                ' The loop rebuilds s around each space with vbNewLine, one space per pass, until
                ' InStr finds none. A heading such as "No of standards" prints on three lines.
                c = InStr(s, " ")
                Do While c > 0
                    s = sLeft(s, c - 1) & vbNewLine & _
                        sRight(s, Len(s) - c)
                    c = InStr(s, " ")
                Loop
                rt.Body.Cell(0, p).RenderText.Text = s
            Next p
            Application.DoEvents()
            cpd1.RenderBlock(rt)
        End With
    End Sub

    ''' <summary>
    ''' Toggles a data field as a list column. Column 0 of grdFields holds the field code and column
    ''' 2 holds its heading. A field already present in row 4 of some grdList column is offered for
    ''' removal; otherwise a new column is added.
    ''' </summary>
    Private Sub grdFields_Click(Sender As Object, e As EventArgs) Handles grdFields.Click
        With grdFields
            Dim R As Integer = .MouseRow
            Dim C As Integer = .MouseCol
            Dim tc, I, iRetval As Integer
            ' The title is checked before anything else, so no column changes while the list is
            ' untitled.
            If txtListtitle.Text = "" Then
                MsgBox("Please give your new list a title first")
                Exit Sub
            End If
            ' The header row and positions outside the rows give R of 0 or less and do nothing.
            If R > 0 Then
                tc = 0
                For I = 1 To grdList.Cols - 1
                    ' Row 4 of grdList holds each column's field code. Code "199" never counts as
                    ' a match, so that field can be added any number of times. Example: clicking
                    ' the row for "203" when grdList column 3 has "203" in row 4 gives tc = 3.
                    If grdList.Cell(4, I).Text = grdFields.Cell(R, 0).Text And
                    Not grdFields.Cell(R, 0).Text = "199" Then
                        tc = I
                        Exit For
                    End If
                Next I
                ' tc stays 0 when the code is not found, because the search starts at column 1.
                If tc > 0 Then
                    iRetval = MsgBox("Remove this column?", vbYesNo)
                    If iRetval = vbYes Then
                        ' Rows 1 to 4 and the widths shift left over the removed column. Row 0 is
                        ' left alone, so it still numbers columns 1, 2, 3 after the shrink. C is
                        ' reused here as a row index.
                        If tc < grdList.Cols - 1 Then
                            For I = tc + 1 To grdList.Cols - 1
                                For C = 1 To 4
                                    grdList.Cell(C, I - 1).Text = grdList.Cell(C, I).Text
                                Next C
                                grdList.Column(I - 1).Width = grdList.Column(I).Width
                            Next I
                        End If
                        ' When tc is the last column, no shift is needed and this line alone drops
                        ' it.
                        grdList.Cols = grdList.Cols - 1
                    End If
                Else
                    With grdList
                        ' The new column takes default settings: its number in row 0, the heading
                        ' in row 1, "<" in row 2 (the first of the alignment choices offered in
                        ' grdList_MouseDown), nothing in row 3, and the field code in row 4. Row
                        ' 5, the width, is not set here.
                        .Cols += 1
                        .Cell(0, .Cols - 1).Text = "" & .Cols - 1
                        .Cell(1, .Cols - 1).Text = grdFields.Cell(R, 2).Text
                        .Cell(2, .Cols - 1).Text = "<"
                        .Cell(3, .Cols - 1).Text = ""
                        .Cell(4, .Cols - 1).Text = grdFields.Cell(R, 0).Text
                    End With
                End If
                ' This runs for any clicked data row, whether a column was added, removed, or
                ' removal was declined.
                Call save_UDList()
            End If
        End With
    End Sub

    Private Sub grdList_Leave(sender As Object, e As System.EventArgs) Handles grdList.Leave
        ' Leaving the grid stores any text typed into its cells.
        Call save_UDList()
    End Sub

    ''' <summary>
    ''' Column editors are set for a whole column, so each left click resets the clicked column's
    ''' editor to suit the clicked row. Row 2 gets an alignment combo, row 3 a Total or Sort combo,
    ''' and other rows a text box. A right click removes the column after confirmation.
    ''' </summary>
    Private Sub grdList_MouseDown(Sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdList.MouseDown
        ' Without a title, nothing happens, including right-click removal.
        If txtListtitle.Text = "" Then
            MsgBox("Please give your list a title before choosing columns")
            Exit Sub
        End If

        With grdList
            Dim R As Integer = .MouseRow
            Dim C As Integer = .MouseCol
            Dim tc, I, iRetval As Integer
            If e.Button = MouseButtons.Left Then
                If C > 0 Then
                    If R = 2 Then
                        .DisplayFocusRect = False
                        With .Column(C)
                            .CellType = CellTypeEnum.ComboBox
                        End With
                        ' The items are cleared first, so repeated clicks do not stack duplicate
                        ' choices.
                        With .ComboBox(C)
                            .Items.Clear()
                            .Items.Add("<")
                            .Items.Add("^")
                            .Items.Add(">")
                        End With
                    ElseIf R = 3 Then
                        .DisplayFocusRect = False
                        With .Column(C)
                            .CellType = CellTypeEnum.ComboBox
                        End With
                        ' An empty item lets a column go back to having no total and no sort.
                        With .ComboBox(C)
                            .Items.Clear()
                            .Items.Add("")
                            .Items.Add("Total")
                            .Items.Add("Sort")
                        End With
                    Else
                        .DisplayFocusRect = False
                        With .Column(C)
                            .CellType = CellTypeEnum.TextBox
                        End With
                    End If
                End If
            ElseIf e.Button = MouseButtons.Right Then
                ' Confirmation is asked before the column is checked, so a Yes over column 0
                ' removes nothing but still saves.
                iRetval = MsgBox("Remove this column?", vbYesNo)
                If iRetval = vbYes Then
                    If C > 0 Then
                        If C < .Cols - 1 Then
                            ' Unlike removal from grdFields, all of rows 0 to 5 shift, so the
                            ' numbers in row 0 move with their columns. The widths shift too.
                            ' Column 0 is never removed.
                            For I = C To .Cols - 2
                                For R = 0 To 5
                                    .Cell(R, I).Text = .Cell(R, I + 1).Text
                                Next R
                                .Column(I).Width = .Column(I + 1).Width
                            Next I
                        End If
                        ' When C is the last column, only this shrink is needed.
                        .Cols = .Cols - 1
                    End If
                    ' The list is saved after every confirmed removal.
                    Call save_UDList()
                End If
            End If
        End With
    End Sub

    Private Sub optCourses_CheckedChanged(sender As Object, e As EventArgs) Handles optCourses.CheckedChanged
        ' CheckedChanged also fires for the option being cleared, so only the newly checked option
        ' reloads the fields.
        If optCourses.Checked Then
            Call load_data_fields()
        End If
    End Sub

    Private Sub optStudents_CheckedChanged(sender As Object, e As EventArgs) Handles optStudents.CheckedChanged
        ' Like optCourses, this reloads only on becoming checked, so each switch between the two
        ' options triggers one reload.
        If optStudents.Checked Then
            Call load_data_fields()
        End If
    End Sub

    Private Sub Compact()

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Call Compact()
    End Sub

    Private Sub cmd2csv_Click(sender As Object, e As EventArgs) Handles cmd2csv.Click
        ' The dialog starts with the bare name ".csv". The test below treats that name, and an
        ' empty one, as no file chosen.
        sfd1.FileName = ".csv"
        sfd1.Filter = "csv|*.csv"
        sfd1.ShowDialog()
        If Not sfd1.FileName = "" And Not sfd1.FileName = ".csv" Then
            ' sExportfilename is set before generate_UDList(1) runs.
            sExportfilename = sfd1.FileName
            generate_UDList(1)
        End If
    End Sub

    Private Sub grdUDLists_Load(sender As Object, e As EventArgs) Handles grdUDLists.Load

    End Sub

    'Documents
    Private Sub cmdDocuments_Click(sender As Object, e As EventArgs) Handles cmdDocuments.Click
        ' Opens the document designer: it resets grdDocs, highlights this button, shows page 8 of
        ' TabControl1, sets the tab styles, loads fonts and documents, and starts with course
        ' fields.
        Call setup_grdDocs()
        Call clear_buttons()
        cmdDocuments.Image = picStars.Image
        cmdDocuments.ForeColor = Color.White
        TabControl1.SelectedIndex = 8
        TabControl1.Visible = True
        TabControl2.SelectedIndex = 0
        TabControl5.Height = 40
        ' TabControl2's tabs take TabControl1's item size with the height set to 32.
        TabControl2.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl1.SizeMode = TabSizeMode.Fixed
        Dim s As Size
        s = TabControl1.ItemSize
        s.Height = 32
        TabControl2.ItemSize = s
        ' TabControl5's tab strip is made 1 pixel high, so its pages are switched only by setting
        ' SelectedIndex in code, as display_doc, display_logo and Button16_Click do.
        TabControl5.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl5.SizeMode = TabSizeMode.Fixed
        Dim s5 As Size
        s5 = TabControl5.ItemSize
        s5.Height = 1
        TabControl5.ItemSize = s5
        TabControl5.SelectedIndex = 0
        ' rtbDoc is placed directly under the now shallow TabControl5.
        rtbDoc.Top = TabControl5.Bottom
        Panel12.BackColor = Color.Black
        Call load_fonts()
        Call load_design_documents()
        optCourse.Checked = True
        Call load_course_fields()
    End Sub

    Private Sub load_fonts()
        ' bSetting stays True while the combos are filled and set, so
        ' cmbFontName_SelectedIndexChanged does not restyle the selected text of rtbDoc during
        ' loading.
        bSetting = True
        cmbFontName.Items.Clear()
        cmbFontsize.Items.Clear()
        Dim iInstalledFontCollection As New System.Drawing.Text.InstalledFontCollection()
        ' Get the array of FontFamily objects.
        Dim iFontFamilies() As FontFamily = iInstalledFontCollection.Families
        ' Loop through the array of FontFamily objects.
        Dim iFontFamily As FontFamily
        Dim i As Integer
        ' Every installed font family's name is listed, in the order the collection returns them.
        For Each iFontFamily In iFontFamilies
            cmbFontName.Items.Add(iFontFamily.Name)
        Next
        cmbFontName.SelectedIndex = 0
        cmbFontsize.Items.Add("8")
        cmbFontsize.Items.Add("9")
        cmbFontsize.Items.Add("10")
        cmbFontsize.Items.Add("11")
        cmbFontsize.Items.Add("12")
        cmbFontsize.Items.Add("14")
        cmbFontsize.Items.Add("18")
        cmbFontsize.Items.Add("20")
        cmbFontsize.Items.Add("26")
        cmbFontsize.Items.Add("32")
        cmbFontsize.Items.Add("40")
        ' Setting the text to "Arial" and "10" matches the combos to the Arial 10 font given to
        ' rtbDoc below.
        cmbFontName.Text = "Arial"
        cmbFontsize.Text = "10"
        Dim fs As FontStyle
        fs = FontStyle.Regular
        fs = FontStyle.Regular
        Dim iFont As New Font("Arial", 10, fs)
        rtbDoc.Font = iFont
        bSetting = False
    End Sub

    ''' <summary>
    ''' Rebuilds lstDocs and grdDocs from the same query in the same order, so lstDocs item i always
    ''' matches grdDocs row i + 1, which lstDocs_SelectedIndexChanged relies on. Fields 0 to 8 are
    ''' copied by position: load_the_document then reads column 0 as the record ID, 1 the title, 2
    ''' the type, 3 the RTF contents, 4 the logo file, 5 the position, 6 the width, 7 the height and
    ''' 8 the format.
    ''' </summary>
    Private Sub load_design_documents()

        Call setup_grdDocs()
        ' The rows are rebuilt in title order, so no document stays open in the editor.
        iDocrow = 0
        ' lDocrec 0 together with iDocrow 0 means no record is open. save_docfield also refuses
        ' row 0.
        lDocrec = 0
        txtTitle.Text = ""
        rtbDoc.Clear()
        lstDocs.Items.Clear()
        Dim iDatatable As DataTable
        Dim I As Integer
        Dim iDORLERA As New DORLERABase
        iDORLERA.OpenConnection()
        iDORLERA.SQL = "Select * from [Documents] Order by [Title]"
        iDORLERA.InitialiseCommand()
        iDORLERA.InitialiseDataAdapter()
        iDatatable = New DataTable()
        iDORLERA.FillDataTable(iDatatable)
        ' An empty table leaves grdDocs with just its hidden header row and an empty lstDocs.
        If iDatatable.Rows.Count > 0 Then
            For I = 0 To iDatatable.Rows.Count - 1
                lstDocs.Items.Add("" & iDatatable.Rows(I).Item(1).ToString)
                grdDocs.Rows += 1
                grdDocs.Cell(grdDocs.Rows - 1, 0).Text = "" & iDatatable.Rows(I).Item(0).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 1).Text = "" & iDatatable.Rows(I).Item(1).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 2).Text = "" & iDatatable.Rows(I).Item(2).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 3).Text = "" & iDatatable.Rows(I).Item(3).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 4).Text = "" & iDatatable.Rows(I).Item(4).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 5).Text = "" & iDatatable.Rows(I).Item(5).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 6).Text = "" & iDatatable.Rows(I).Item(6).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 7).Text = "" & iDatatable.Rows(I).Item(7).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 8).Text = "" & iDatatable.Rows(I).Item(8).ToString
            Next
        End If
        ' The table is disposed and the connection closed once both lists are filled.
        iDatatable.Dispose()
        iDORLERA.CloseConnection()
        iDORLERA.Dispose()
    End Sub

    ''' <summary>
    ''' grdDocs keeps all nine document fields per row, but only the title in column 1 shows. The
    ''' other columns have width 0, and the header row has height 0.
    ''' </summary>
    Private Sub setup_grdDocs()
        With grdDocs
            .Cols = 9
            ' The clear uses the old row count before Rows is cut back to 1, so every previous row
            ' is emptied.
            .Range(0, 0, grdDocs.Rows - 1, grdDocs.Cols - 1).ClearAll()
            .Rows = 1
            .Column(0).Width = 0
            .Column(1).Width = 200
            .Column(2).Width = 0
            .Column(3).Width = 0
            .Column(4).Width = 0
            .Column(5).Width = 0
            .Column(6).Width = 0
            .Column(7).Width = 0
            .Column(8).Width = 0
            .ExtendLastCol = True
            .Row(0).Height = 0
        End With
    End Sub

    Private Sub grdDocs_Click(Sender As Object, e As EventArgs) Handles grdDocs.Click
        Dim iRow As Integer
        iRow = grdDocs.MouseRow
        ' Row 0 is the hidden header, and a click outside the rows gives a MouseRow of 0 or less.
        If iRow <= 0 Then Exit Sub
        ' iDocrow is set before loading, because every later save reads the row it names.
        iDocrow = iRow
        Call load_the_document(iRow)
    End Sub

    Private Sub load_the_document(ByRef iRow As Integer)
        ' While bLoading is True, the handlers fired by setting the options and txtLogo below skip
        ' their saves, and save_docfield returns early. The document's stored values are therefore
        ' not written back while they are being shown.
        bLoading = True
        txtTitle.Enabled = True
        rtbDoc.Enabled = True
        TabControl2.SelectedIndex = 0
        ' Val gives 0 for empty or non-numeric text.
        lDocrec = Val(grdDocs.Cell(iRow, 0).Text)
        txtTitle.Text = grdDocs.Cell(iRow, 1).Text
        ' Only "Course" (iType 0) and "Student" (iType 2) are handled. Any other text leaves iType
        ' and the field lists as they were.
        Select Case grdDocs.Cell(iRow, 2).Text
            Case "Course"
                iType = 0
                optCourse.Checked = True
                Call load_course_fields()
            Case "Student"
                iType = 2
                optStudent.Checked = True
                Call load_student_fields()
        End Select
        rtbDoc.Rtf = grdDocs.Cell(iRow, 3).Text
        txtLogo.Text = grdDocs.Cell(iRow, 4).Text
        If Not txtLogo.Text = "" Then
            ' The logo is loaded only when the file exists in sApppath. Otherwise picLogo keeps
            ' whatever image it already had.
            If Not Dir(sApppath & "\" & txtLogo.Text) = "" Then
                picLogo.Load(System.IO.Path.Combine(sApppath, txtLogo.Text))
            End If
        End If
        ' 0, or an empty cell, means left; 1 means centre; any other number means right.
        iLogopos = Val(grdDocs.Cell(iRow, 5).Text)
        If iLogopos = 0 Then
            optLogoleft.Checked = True
        ElseIf iLogopos = 1 Then
            optLogocentre.Checked = True
        Else
            optLogoright.Checked = True
        End If
        iLogowidth = Val(grdDocs.Cell(iRow, 6).Text)
        iLogoheight = Val(grdDocs.Cell(iRow, 7).Text)
        ' A zero or blank size falls back to 700 by 200 pixels, the same default as cmdNewdoc.
        If iLogowidth = 0 Then iLogowidth = 700
        If iLogoheight = 0 Then iLogoheight = 200
        ' 0 or blank means portrait, and any other number means landscape.
        If Val(grdDocs.Cell(iRow, 8).Text) = 0 Then
            optDocPortrait.Checked = True
        Else
            optDocLandscape.Checked = True
        End If
        bLoading = False
    End Sub

    Private Sub load_course_fields()
        ' grdData lists the data fields a course document can insert. Column 0, hidden, holds the
        ' code that grdData_Click writes into the text; column 1 holds the label. Course codes run
        ' 101 to 117, and 90 (today's date) is shared with the student list.
        With grdData
            ' The old contents are cleared before Rows drops to 1, so no labels from the student
            ' list remain.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            ' 19 rows means the hidden header plus 18 fields.
            .Rows = 19
            .Cell(1, 1).Text = "Title"
            .Cell(1, 0).Text = "101"
            .Cell(2, 1).Text = "Code"
            .Cell(2, 0).Text = "102"
            .Cell(3, 1).Text = "Type"
            .Cell(3, 0).Text = "103"
            .Cell(4, 1).Text = "Start Date"
            .Cell(4, 0).Text = "104"
            .Cell(5, 1).Text = "End Date"
            .Cell(5, 0).Text = "105"
            .Cell(6, 1).Text = "Hours"
            .Cell(6, 0).Text = "106"
            .Cell(7, 1).Text = "Comment"
            .Cell(7, 0).Text = "107"
            .Cell(8, 1).Text = "Budget"
            .Cell(8, 0).Text = "108"
            .Cell(9, 1).Text = "Expenditure to date"
            .Cell(9, 0).Text = "109"
            .Cell(10, 1).Text = "Surplus Available"
            .Cell(10, 0).Text = "110"
            .Cell(11, 1).Text = "Number of students"
            .Cell(11, 0).Text = "111"
            .Cell(12, 1).Text = "No of standards taken"
            .Cell(12, 0).Text = "112"
            .Cell(13, 1).Text = "No of standards passed"
            .Cell(13, 0).Text = "113"
            .Cell(14, 1).Text = "Percentage standards passed"
            .Cell(14, 0).Text = "114"
            .Cell(15, 1).Text = "No of Other Outcomes taken"
            .Cell(15, 0).Text = "115"
            .Cell(16, 1).Text = "No of Other Outcomes Passed"
            .Cell(16, 0).Text = "116"
            .Cell(17, 1).Text = "Percentage outcomes passed"
            .Cell(17, 0).Text = "117"
            .Cell(18, 1).Text = "Today's Date"
            .Cell(18, 0).Text = "90"
        End With
        ' grdTables lists course tables 101 to 104, which print_doctable renders, plus layout
        ' codes 91 to 98, which are common to both document types.
        With grdTables
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            ' 13 rows means the header plus 12 entries.
            .Rows = 13
            .Cell(1, 1).Text = "Unit Standard Details"
            .Cell(1, 0).Text = "101"
            .Cell(2, 1).Text = "Unit Standard Results"
            .Cell(2, 0).Text = "102"
            .Cell(3, 1).Text = "Other Outcome Details"
            .Cell(3, 0).Text = "103"
            .Cell(4, 1).Text = "Other Outcome Results"
            .Cell(4, 0).Text = "104"
            .Cell(5, 1).Text = "New page - portrait"
            .Cell(5, 0).Text = "91"
            .Cell(6, 1).Text = "New page - landscape"
            .Cell(6, 0).Text = "92"
            .Cell(7, 1).Text = "Tickbox left"
            .Cell(7, 0).Text = "93"
            .Cell(8, 1).Text = "Tickbox centre"
            .Cell(8, 0).Text = "94"
            .Cell(9, 1).Text = "Tickbox right"
            .Cell(9, 0).Text = "95"
            .Cell(10, 1).Text = "Frame 1/3 page"
            .Cell(10, 0).Text = "96"
            .Cell(11, 1).Text = "Frame 1/4 page"
            .Cell(11, 0).Text = "97"
            .Cell(12, 1).Text = "Frame 1/5 page"
            .Cell(12, 0).Text = "98"
        End With
    End Sub

    Private Sub load_student_fields()
        ' The student list uses codes 201 to 218, and 90 again for today's date. Its 20 rows are
        ' the header plus 19 fields.
        With grdData
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 20
            .Cell(1, 1).Text = "Family name"
            .Cell(1, 0).Text = "201"
            .Cell(2, 1).Text = "First names"
            .Cell(2, 0).Text = "202"
            .Cell(3, 1).Text = "Year"
            .Cell(3, 0).Text = "203"
            .Cell(4, 1).Text = "Gender"
            .Cell(4, 0).Text = "204"
            .Cell(5, 1).Text = "Ethnicity"
            .Cell(5, 0).Text = "205"
            .Cell(6, 1).Text = "NSID"
            .Cell(6, 0).Text = "206"
            .Cell(7, 1).Text = "Date of Birth"
            .Cell(7, 0).Text = "207"
            .Cell(8, 1).Text = "Courses taken"
            .Cell(8, 0).Text = "208"
            .Cell(9, 1).Text = "No of Courses taken"
            .Cell(9, 0).Text = "209"
            .Cell(10, 1).Text = "No of standards taken"
            .Cell(10, 0).Text = "210"
            .Cell(11, 1).Text = "No of Standards gained"
            .Cell(11, 0).Text = "211"
            .Cell(12, 1).Text = "No of Credits taken"
            .Cell(12, 0).Text = "212"
            .Cell(13, 1).Text = "No of Credits gained"
            .Cell(13, 0).Text = "213"
            .Cell(14, 1).Text = "Standards Percentage success"
            .Cell(14, 0).Text = "214"
            .Cell(15, 1).Text = "Other Outcomes taken"
            .Cell(15, 0).Text = "215"
            .Cell(16, 1).Text = "No of Outcomes taken"
            .Cell(16, 0).Text = "216"
            .Cell(17, 1).Text = "Other Outcomes Passed"
            .Cell(17, 0).Text = "217"
            .Cell(18, 1).Text = "Others Percentage passed"
            .Cell(18, 0).Text = "218"
            .Cell(19, 1).Text = "Today's Date"
            .Cell(19, 0).Text = "90"
        End With
        ' Student tables are 201 and 202, followed by the same layout codes 91 to 98. That makes
        ' 12 rows: the header plus 11.
        With grdTables
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 12
            .Cell(1, 1).Text = "Unit Standard Details"
            .Cell(1, 0).Text = "201"
            .Cell(2, 1).Text = "Other Outcome Details"
            .Cell(2, 0).Text = "202"
            .Cell(3, 1).Text = "New page - portrait"
            .Cell(3, 0).Text = "91"
            .Cell(4, 1).Text = "New page - landscape"
            .Cell(4, 0).Text = "92"
            .Cell(5, 1).Text = "Tickbox left"
            .Cell(5, 0).Text = "93"
            .Cell(6, 1).Text = "Tickbox centre"
            .Cell(6, 0).Text = "94"
            .Cell(7, 1).Text = "Tickbox right"
            .Cell(7, 0).Text = "95"
            .Cell(8, 1).Text = "Frame 1/3 page"
            .Cell(8, 0).Text = "96"
            .Cell(9, 1).Text = "Frame 1/4 page"
            .Cell(9, 0).Text = "97"
            .Cell(10, 1).Text = "Frame 1/5 page"
            .Cell(10, 0).Text = "98"
        End With
    End Sub

    Private Sub optStudent_Click(sender As Object, e As EventArgs) Handles optStudent.Click
        ' The field lists switch even without a title. The type is saved only once a title exists.
        If bLoading Then Exit Sub
        Call load_student_fields()
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        ' The grid cell is updated first, because load_docdetails reads the row and save_document
        ' then stores only [Type].
        grdDocs.Cell(iDocrow, 2).Text = "Student"
        Call load_docdetails()
        Dim iDORLERA As New DORLERABase
        Call iDORLERA.save_document(lDocrec, "[Type]")
        iDORLERA.Dispose()
    End Sub

    Private Sub optCourse_Click(sender As Object, e As EventArgs) Handles optCourse.Click
        If bLoading Then Exit Sub
        ' This mirrors optStudent_Click, but stores "Course" as the type.
        Call load_course_fields()
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        grdDocs.Cell(iDocrow, 2).Text = "Course"
        Call load_docdetails()
        Dim iDORLERA As New DORLERABase
        Call iDORLERA.save_document(lDocrec, "[Type]")
        iDORLERA.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the open document into sDocDetails: index 0 from lDocrec, and 1 to 8 from grdDocs row
    ''' iDocrow. Every save in this file calls this just before save_document.
    ''' </summary>
    Private Sub load_docdetails()
        Dim i As Integer
        For i = 0 To 8
            sDocDetails(i) = ""
        Next
        ' The ID comes from lDocrec, not from grid column 0. A new document therefore carries -999
        ' until save_new_doc writes the saved value back.
        sDocDetails(0) = lDocrec.ToString
        For i = 1 To 8
            sDocDetails(i) = "" & grdDocs.Cell(iDocrow, i).Text
        Next
    End Sub

    Private Sub grdData_Click(Sender As Object, e As EventArgs) Handles grdData.Click
        Dim iRow, iCol As Integer
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        ' The row clicked chooses the code, and the header row is ignored.
        iRow = grdData.MouseRow
        If iRow > 0 Then
            rtbDoc.Focus()
            ' Code 102 puts "{Spec.col(102)} " at the caret in rtbDoc (Mono's SendKeys cannot type
            ' braces), before the contents are saved below.
            rtbDoc.SelectedText = "{Spec.col(" + grdData.Cell(iRow, 0).Text.ToString + ")} "
            ' The whole RTF goes to column 3 before saving, so [Contents] holds the text with the
            ' new code in it.
            grdDocs.Cell(iDocrow, 3).Text = rtbDoc.Rtf
            Call load_docdetails()
            Dim iDORLERA As New DORLERABase
            Call iDORLERA.save_document(lDocrec, "[Contents]")
            iDORLERA.Dispose()
        End If
    End Sub

    Private Sub grdTables_Click(Sender As Object, e As EventArgs) Handles grdTables.Click
        Dim iRow, iCol As Integer
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        ' As in grdData_Click, the code is inserted at the caret and the full contents are saved
        ' at once.
        iRow = grdTables.MouseRow
        If iRow > 0 Then
            rtbDoc.Focus()
            ' As for data fields, code 91 puts "{Spec.table(91)} ". Table codes 101 to 104 overlap
            ' the course data codes, and only the col or table prefix tells them apart.
            rtbDoc.SelectedText = "{Spec.table(" + grdTables.Cell(iRow, 0).Text.ToString + ")} "
            grdDocs.Cell(iDocrow, 3).Text = rtbDoc.Rtf
            Call load_docdetails()
            Dim iDORLERA As New DORLERABase
            Call iDORLERA.save_document(lDocrec, "[Contents]")
            iDORLERA.Dispose()
        End If
    End Sub

    Private Sub txtTitle_GotFocus(sender As Object, e As EventArgs) Handles txtTitle.GotFocus
        ' sDatain keeps the title as it was when editing began.
        sDatain = txtTitle.Text
    End Sub

    Private Sub txtTitle_LostFocus(sender As Object, e As EventArgs) Handles txtTitle.LostFocus
        ' The grid cell is updated before load_docdetails, so the new title is the one saved as
        ' [Title].
        grdDocs.Cell(iDocrow, 1).Text = txtTitle.Text
        Call load_docdetails()
        Dim iDORLERA As New DORLERABase
        Call iDORLERA.save_document(lDocrec, "[Title]")
        iDORLERA.Dispose()
        If bLoading Then Exit Sub
        If iDocrow > -1 Then
            grdDocs.Cell(iDocrow, 1).Text = txtTitle.Text
        End If
    End Sub

    ''' <summary>
    ''' Adds a placeholder document called "Title" and stores it straight away. Only one such
    ''' placeholder may exist, so a second new document is refused until the first one is renamed.
    ''' </summary>
    Private Sub cmdNewdoc_Click(sender As Object, e As EventArgs) Handles cmdNewdoc.Click
        Dim i As Integer
        txtTitle.Enabled = True
        rtbDoc.Enabled = True
        For i = 1 To grdDocs.Rows - 1
            If grdDocs.Cell(i, 1).Text = "Title" Then
                MsgBox("You must change the title of an existing document " _
                & "from 'Title' to something more meaningful " _
                & "before creating a new document.")
                Exit Sub
            End If
        Next
        ' bLoading blocks saves while the defaults below are set. txtLogo_TextChanged and the
        ' option handlers fire here, but they save nothing before the row exists.
        bLoading = True
        txtTitle.Text = "Title"
        ' The logo file name and size come from stored defaults. Sizes read as 0 fall back to 700
        ' by 200 pixels.
        txtLogo.Text = get_default("Doc logo unofficial")
        iLogowidth = Val(get_default("Logo width unofficial"))
        iLogoheight = Val(get_default("Logo height unofficial"))
        If iLogowidth = 0 Then iLogowidth = 700
        If iLogoheight = 0 Then iLogoheight = 200
        optCourse.Checked = True
        iType = 0
        Call load_course_fields()
        optStudent.Checked = False
        iDocrow = -1
        ' -999 is the ID given to the unsaved row. save_new_doc writes lDocrec back into column 0
        ' after storing it.
        lDocrec = -999
        iLogopos = 0
        rtbDoc.Text = ""
        With grdDocs
            .Rows += 1
            ' iDocrow points at the new row before any save reads it.
            iDocrow = .Rows - 1
            .Cell(.Rows - 1, 0).Text = "-999"
            .Cell(.Rows - 1, 1).Text = "Title"
            .Cell(.Rows - 1, 2).Text = "Course"
            .Cell(.Rows - 1, 3).Text = ""
            .Cell(.Rows - 1, 4).Text = txtLogo.Text
            .Cell(.Rows - 1, 5).Text = "0"
            .Cell(.Rows - 1, 6).Text = iLogowidth.ToString
            .Cell(.Rows - 1, 7).Text = iLogoheight.ToString
            .Cell(.Rows - 1, 8).Text = "0"
        End With
        optLogoleft.Checked = True
        optDocPortrait.Checked = True
        bLoading = False
        ' The save happens after bLoading is cleared and every cell of the row is filled.
        Call save_new_doc()
        ' Focus goes to the title so the placeholder can be replaced. txtTitle_LostFocus then
        ' saves the new title.
        txtTitle.Focus()
    End Sub

    Private Sub save_new_doc()
        Call load_docdetails()
        Dim iDORLERA As New DORLERABase
        ' This is the one save that passes an empty field name; the others each name one field.
        Call iDORLERA.save_document(lDocrec, "")
        iDORLERA.Dispose()
        ' Column 0 receives lDocrec as it stands after save_document.
        grdDocs.Cell(iDocrow, 0).Text = lDocrec.ToString
    End Sub

    Private Sub rtbDoc_Leave(sender As Object, e As EventArgs) Handles rtbDoc.Leave
        ' iDocrow is -1 only briefly, inside cmdNewdoc. save_docfield also refuses row 0 and any
        ' save while loading.
        If iDocrow > -1 Then
            save_docfield(3, rtbDoc.Rtf, "[Contents]")
        End If
    End Sub

    Private Sub cmdDeldoc_Click(sender As Object, e As EventArgs) Handles cmdDeldoc.Click
        Dim iDORLERA As New DORLERABase
        ' This deletes every Documents record with the current title. Single quotes are doubled,
        ' so "Year's plan" becomes 'Year''s plan' in the SQL.
        iDORLERA.SQL = "Delete * from [Documents] where [Title] = '" & txtTitle.Text.Replace("'", "''") & "'"
        iDORLERA.InitialiseCommand()
        iDORLERA.ExecuteStoredProcedure()
        iDORLERA.Dispose()
        rtbDoc.Clear()
        ' The full reload rebuilds both lists, so no stale row remains and no document stays open.
        Call load_design_documents()
    End Sub

    Private Sub optDocPortrait_CheckedChanged(sender As Object, e As EventArgs) Handles optDocPortrait.CheckedChanged
        ' This handler runs for both checking and clearing, but it saves only when portrait
        ' becomes checked.
        If bLoading Then Exit Sub
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        If optDocPortrait.Checked Then
            grdDocs.Cell(iDocrow, 8).Text = "0"
            Call load_docdetails()
            Dim iDORLERA As New DORLERABase
            Call iDORLERA.save_document(lDocrec, "[Format]")
            iDORLERA.Dispose()
            iOrientation = 0
            ' Only the preview currently shown is redrawn, in the new orientation.
            If bDisplayingdoc Then
                Call display_doc()
            ElseIf bDisplayinglogo Then
                Call display_logo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the document in the preview below the design tools: its orientation, logo and text,
    ''' merged with the first course or student, with the document preview tools (TabControl5,
    ''' moved onto the preview page) above.
    ''' </summary>
    Private Sub display_doc()
        ' The flags are set before rendering, so later orientation or logo changes know to redraw
        ' this view.
        Dim oDA As New DORLERABase
        Dim dt As New DataTable
        bDisplayingdoc = True
        bDisplayinglogo = False
        TabControl5.SelectedIndex = 2
        oDA.OpenConnection()
        If optStudent.Checked Then
            oDA.SQL = "Select [Student ID] from [Student courses] order by [Family name],[First names]"
        Else
            ' The preview merges the first record in name or title order.
            oDA.SQL = "Select [ID] from [Courses] order by [Title], [Code]"
        End If
        oDA.InitialiseCommand()
        oDA.InitialiseDataAdapter()
        oDA.FillDataTable(dt)
        Call start_document()
        If dt.Rows.Count > 0 Then
            ' "" & value turns a null ID into text, and Val turns that into 0. An empty table also
            ' uses record 0.
            print_document(Val("" & dt.Rows(0)(0)), True)
        Else
            print_document(0, True)
        End If
        cpd1.EndDoc()
        dt.Dispose()
        oDA.Dispose()
        ' Adding TabControl5 to TabPage18's controls moves it from TabPage17, since a control has
        ' only one parent. Button16_Click moves it back.
        TabPage18.Controls.Add(TabControl5)
        TabControl2.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Shows the logo alone on a page of the document's orientation, with the logo tools above.
    ''' </summary>
    Private Sub display_logo()
        ' This shows the logo only, using record 0, because print_document stops before the text
        ' when bText is False.
        bDisplayinglogo = True
        bDisplayingdoc = False
        TabControl5.SelectedIndex = 1
        Call start_document()
        print_document(0, False)
        cpd1.EndDoc()
        TabPage18.Controls.Add(TabControl5)
        TabControl2.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Renders the document in rtbDoc for record lRec (a course ID or a Student ID): the logo of
    ''' txtLogo at iLogopos (0 left, 1 centre, 2 right), iLogowidth by iLogoheight pixels (96 an
    ''' inch), then with bText the text merged by SplitandMerge, each Spec.table part in its place.
    ''' </summary>
    Private Sub print_document(ByVal lRec As Long, ByVal bText As Boolean)
        ' Draws the logo, then the text parts that SplitandMerge produced, in order. Any "Page
        ' break", Spec.table(91) or Spec.table(92) part starts a new page. Other Spec.table parts
        ' go to print_doctable, and the remaining parts are rendered as text.
        Dim i As Integer
        Dim sPart As String
        Dim dStyle As New C1DocStyle(cpd1)
        ' The logo is drawn only when a name is set and picLogo holds an image.
        If txtLogo.Text <> "" And Not picLogo.Image Is Nothing Then
            Dim ri As New RenderImage(cpd1)
            ri.Style.ImageAlign.StretchHorz = True
            ri.Style.ImageAlign.StretchVert = True
            ' The x position is iLogopos times half the free width. 11.69 and 8.27 are the A4
            ' landscape and portrait widths in inches, and 0.8 is subtracted from them. Example:
            ' portrait with a 480 pixel (5 inch) logo gives (8.27 - 0.8 - 5) / 2 = 1.235, so left
            ' is at 0, centre at 1.235 and right at 2.47.
            cpd1.RenderDirectImage(iLogopos * ((IIf(optDocLandscape.Checked, 11.69, 8.27) - 0.8 - iLogowidth / 96) / 2), 0, picLogo.Image, iLogowidth / 96, iLogoheight / 96, ri.Style)
            ' A rendertable call with an empty cell follows the image. It is given the logo height
            ' in inches, for example 200 / 96 ≈ 2.08 for the default.
            rendertable(cpd1, "<1|", "|", 8, False, Color.White, iLogoheight / 96, "")
        End If
        If Not bText Then Exit Sub
        dStyle.Font = rtbDoc.Font
        dStyle.WordWrap = True
        ' The loop below reads parts 1 to iRtfcount from sRTFs after this call.
        SplitandMerge(rtbDoc.Rtf, lRec)
        For i = 1 To iRtfcount
            sPart = sRTFs(i)
            ' Codes 91 and 92 both start a new page here. The orientation in their labels is not
            ' applied at this point.
            If sPart = "Page break" Or sPart = "Spec.table(91)" Or sPart = "Spec.table(92)" Then
                cpd1.NewPage()
            ElseIf sLeft(sPart, 10) = "Spec.table" Then
                ' "Spec.table(" is 11 characters, so Mid from position 12 begins at the code, and
                ' Val stops at ")". For example, "Spec.table(201)" gives 201.
                print_doctable(Val(Mid(sPart, 12)), lRec)
            Else
                ' rtb2 turns the RTF part into plain text. The part's own fonts and colours are
                ' dropped, and it is rendered in rtbDoc's base font with word wrap.
                rtb2.Rtf = sPart
                cpd1.RenderBlockText(rtb2.Text, dStyle)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Renders table iTable of a merged document for record lRec: a course's units (101) or other
    ''' outcomes (103) and its students' results in them (102, 104); a student's units (201) or
    ''' other outcomes (202) with results; tick boxes (93-95); frames of 1/3, 1/4, 1/5 page (96-98).
    ''' </summary>
    Private Sub print_doctable(ByVal iTable As Integer, ByVal lRec As Long)
        ' Each case pairs a query with column specs and headings. sCols gives an alignment sign
        ' and a width per column. Its count must match sHead and the SELECT list: five for 101,
        ' six for 201.
        Dim oDA As New DORLERABase
        Dim dt As New DataTable
        Dim r As DataRow
        Dim sCols As String, sHead As String
        Select Case iTable
            Case 93, 94, 95
                ' Choose maps 93, 94 and 95 to positions 1, 2 and 3, giving a left, centred or
                ' right 7.4-wide cell containing "[   ]".
                rendertable(cpd1, Choose(iTable - 92, "<7.4|", "^7.4|", ">7.4|"), "[   ]|", 14, False, Color.White, 0, "")
                Exit Sub
            Case 96, 97, 98
                ' 96, 97 and 98 give an empty Cornsilk frame 3.3, 2.5 or 2.0 high.
                rendertable(cpd1, "<7.4|", "|", 8, False, Color.Cornsilk, Choose(iTable - 95, 3.3, 2.5, 2.0), "")
                Exit Sub
            Case 101
                ' Course tables 101 to 104 match lRec against the course's [ID] and join the other
                ' tables on its [Code].
                oDA.SQL = "Select u.[Code],u.[Version],u.[Level],u.[Credits],u.[Title] from [Course units] u, [Courses] c where u.[Course ID] = c.[Code] and c.[ID] = ? order by u.[Sort order]"
                sCols = "<0.8|^0.7|^0.7|^0.7|<4.5|"
                sHead = "Standard|Version|Level|Credits|Title|"
            Case 102
                oDA.SQL = "Select s.[Family name],s.[First names],u.[Code],r.[Result] from [Student courses] s, [Course units] u, [Courses] c, [Results] r where s.[Course ID] = c.[Code] and u.[Course ID] = c.[Code] and r.[Student ID] = s.[Student ID] and r.[Code] = u.[Code] and c.[ID] = ? order by s.[Family name],s.[First names],u.[Sort order]"
                sCols = "<2|<2|<1|^1|"
                sHead = "Family name|First names|Standard|Result|"
            Case 103
                oDA.SQL = "Select a.[Abbreviation],a.[Certificate],a.[Provider],a.[Code] from [Course Assessments] a, [Courses] c where a.[Course ID] = c.[Code] and c.[ID] = ?"
                sCols = "<1|<3.4|<2|<1|"
                sHead = "Outcome|Certificate|Provider|Code|"
            Case 104
                oDA.SQL = "Select s.[Family name],s.[First names],a.[Abbreviation],r.[Result] from [Student courses] s, [Course Assessments] a, [Courses] c, [Results] r where s.[Course ID] = c.[Code] and a.[Course ID] = c.[Code] and r.[Student ID] = s.[Student ID] and r.[Code] = a.[Abbreviation] and c.[ID] = ? order by s.[Family name],s.[First names]"
                sCols = "<2|<2|<1|^1|"
                sHead = "Family name|First names|Outcome|Result|"
            Case 201
                ' Student tables 201 and 202 match lRec against [Student ID]. Distinct removes
                ' rows that would repeat when the student has several [Student courses] records.
                oDA.SQL = "Select Distinct u.[Code],u.[Version],u.[Level],u.[Credits],u.[Title],r.[Result] from [Student courses] s, [Course units] u, [Results] r where u.[Course ID] = s.[Course ID] and r.[Student ID] = s.[Student ID] and r.[Code] = u.[Code] and s.[Student ID] = ?"
                sCols = "<0.8|^0.7|^0.7|^0.7|<3.8|^0.7|"
                sHead = "Standard|Version|Level|Credits|Title|Result|"
            Case 202
                oDA.SQL = "Select Distinct a.[Abbreviation],a.[Certificate],a.[Provider],r.[Result] from [Student courses] s, [Course Assessments] a, [Results] r where a.[Course ID] = s.[Course ID] and r.[Student ID] = s.[Student ID] and r.[Code] = a.[Abbreviation] and s.[Student ID] = ?"
                sCols = "<1|<3.4|<2|^1|"
                sHead = "Outcome|Certificate|Provider|Result|"
            ' Any other code renders nothing, and no query runs.
            Case Else
                Exit Sub
        End Select
        oDA.OpenConnection()
        oDA.InitialiseCommand()
        ' The single ? parameter takes lRec.
        oDA.Command.Parameters.AddWithValue("?", lRec)
        oDA.InitialiseDataAdapter()
        oDA.FillDataTable(dt)
        ' The heading row is rendered first with Cornsilk, and the data rows follow with White.
        rendertable(cpd1, sCols, sHead, 8, True, Color.Cornsilk, 0, "")
        For Each r In dt.Rows
            ' Each row's values are joined with "|" plus a trailing "|", with nulls as empty text.
            ' For example, 12345, 2, 3, 10, "Title text" becomes "12345|2|3|10|Title text|".
            rendertable(cpd1, sCols, String.Join("|", Array.ConvertAll(r.ItemArray, Function(o) "" & o.ToString)) & "|", 8, False, Color.White, 0, "")
        Next r
        dt.Dispose()
        oDA.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps one value of the document shown in its grdDocs row and saves that field.
    ''' </summary>
    Private Sub save_docfield(ByVal iCol As Integer, ByVal sValue As String, ByVal sField As String)
        ' Nothing is saved while loading, or when no real row is open: row 0 is the hidden header
        ' and -1 is the placeholder state in cmdNewdoc.
        If bLoading Or iDocrow < 1 Then Exit Sub
        ' The grid is the source that load_docdetails copies, so it is updated first.
        grdDocs.Cell(iDocrow, iCol).Text = sValue
        Call load_docdetails()
        Dim iDORLERA As New DORLERABase
        Call iDORLERA.save_document(lDocrec, sField)
        iDORLERA.Dispose()
    End Sub

    ''' <summary>
    ''' Starts cpd1 for documents: the document's orientation, no page headings or footer.
    ''' </summary>
    Private Sub start_document()
        ' The page orientation comes from optDocLandscape when cpd1 is set up.
        iPurpose = 0
        setup_printer(cpd1, "", optDocLandscape.Checked, False)
        ' The header and footer are cleared after setup_printer, so they stay blank whatever that
        ' call leaves in them.
        cpd1.PageHeader.RenderText.Text = ""
        cpd1.PageFooter.RenderText.Text = ""
        cpd1.StartDoc()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' This switches the view to the logo alone.
        Call display_logo()
    End Sub

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        ' This switches the view to the merged document preview.
        Call display_doc()
    End Sub

    ''' <summary>
    ''' "Return to document design" from the logo or the document preview.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click, Button21.Click
        ' Clearing both flags stops later orientation, size or logo changes from redrawing a
        ' preview that is no longer shown.
        bDisplayingdoc = False
        bDisplayinglogo = False
        TabControl5.SelectedIndex = 0
        ' TabControl5 goes back onto the design page and in front of its siblings.
        TabPage17.Controls.Add(TabControl5)
        TabControl5.BringToFront()
        TabControl2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' B, I and U switch bold, italic or underline on the selected text.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click, Button13.Click, Button14.Click
        ' SelectionFont is Nothing when the selection mixes fonts, and then no change is made.
        If rtbDoc.SelectionFont Is Nothing Then Exit Sub
        ' InStr finds the button's letter in "BIU", so "I" gives 2, which selects Italic. Xor
        ' toggles just that bit: Bold plus Italic Xor Bold leaves Italic.
        rtbDoc.SelectionFont = New Font(rtbDoc.SelectionFont, rtbDoc.SelectionFont.Style Xor CType(Choose(InStr("BIU", sender.Text), FontStyle.Bold, FontStyle.Italic, FontStyle.Underline), FontStyle))
        rtbDoc.Focus()
    End Sub

    ''' <summary>
    ''' Button12 colours the selected text with the colour in Panel12; a click on Panel12 picks it.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' This uses whatever colour Panel12 currently shows, black at first.
        rtbDoc.SelectionColor = Panel12.BackColor
        rtbDoc.Focus()
    End Sub

    Private Sub Panel12_Click(sender As Object, e As EventArgs) Handles Panel12.Click
        ' The dialog opens on the current colour, and a new choice is applied to the selection
        ' straight away.
        cdl1.Color = Panel12.BackColor
        If cdl1.ShowDialog() = DialogResult.OK Then
            Panel12.BackColor = cdl1.Color
            Button12.PerformClick()
        End If
    End Sub

    Private Sub cmbFontName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontName.SelectedIndexChanged, cmbFontsize.SelectedIndexChanged
        ' Both combos share this handler. It applies the chosen name and size and keeps the
        ' selection's style, or Regular when the selection mixes fonts.
        If bSetting Then Exit Sub
        rtbDoc.SelectionFont = New Font(cmbFontName.Text, CSng(Val(cmbFontsize.Text)), If(rtbDoc.SelectionFont Is Nothing, FontStyle.Regular, rtbDoc.SelectionFont.Style))
        rtbDoc.Focus()
    End Sub

    ''' <summary>
    ''' The logo's size in steps of 20 pixels: Button20 narrower, Button19 wider, Button18 lower,
    ''' Button17 taller.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click, Button18.Click, Button19.Click, Button20.Click
        ' Each size has a floor of 20 pixels. From 40, narrower gives 20, and pressing it again
        ' stays at 20. The new size is saved to its column and the logo view is shown.
        If sender Is Button19 Or sender Is Button20 Then
            iLogowidth = Math.Max(20, iLogowidth + IIf(sender Is Button19, 20, -20))
            save_docfield(6, iLogowidth.ToString, "[Width]")
        Else
            iLogoheight = Math.Max(20, iLogoheight + IIf(sender Is Button17, 20, -20))
            save_docfield(7, iLogoheight.ToString, "[Height]")
        End If
        Call display_logo()
    End Sub

    Private Sub optLogoleft_CheckedChanged(sender As Object, e As EventArgs) Handles optLogoleft.CheckedChanged, optLogocentre.CheckedChanged, optLogoright.CheckedChanged
        ' Each switch raises this event twice, once for the option cleared and once for the one
        ' checked. Only the checked call saves.
        If Not sender.Checked Then Exit Sub
        ' 0 means left, 1 centre and 2 right, the same mapping that load_the_document reads back.
        iLogopos = IIf(optLogoleft.Checked, 0, IIf(optLogocentre.Checked, 1, 2))
        save_docfield(5, iLogopos.ToString, "[Position]")
        If bDisplayinglogo Then Call display_logo()
    End Sub

    Private Sub optDocLandscape_CheckedChanged(sender As Object, e As EventArgs) Handles optDocLandscape.CheckedChanged
        ' Landscape is saved as "1" through save_docfield, which also skips saving while loading
        ' or with no row open.
        If bLoading Or Not optDocLandscape.Checked Then Exit Sub
        save_docfield(8, "1", "[Format]")
        iOrientation = 1
        If bDisplayingdoc Then
            Call display_doc()
        ElseIf bDisplayinglogo Then
            Call display_logo()
        End If
    End Sub

    ''' <summary>
    ''' Picks the logo picture; one from elsewhere is copied beside the program, where logos are kept.
    ''' </summary>
    Private Sub txtLogo_Click(sender As Object, e As EventArgs) Handles txtLogo.Click
        ' The file is copied only when no file of that name already exists in sApppath. Otherwise
        ' the existing file of that name is used.
        ofd1.Filter = "Pictures|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        ofd1.InitialDirectory = sApppath
        ofd1.FileName = ""
        If ofd1.ShowDialog() = DialogResult.OK Then
            If Dir(sApppath & "\" & System.IO.Path.GetFileName(ofd1.FileName)) = "" Then
                FileCopy(ofd1.FileName, sApppath & "\" & System.IO.Path.GetFileName(ofd1.FileName))
            End If
            ' Setting the name raises txtLogo_TextChanged, which loads and saves the logo. The
            ' event does not fire if the name is unchanged.
            txtLogo.Text = System.IO.Path.GetFileName(ofd1.FileName)
        End If
        ' The filter is reset, so the next use of ofd1 does not inherit the picture filter.
        ofd1.Filter = ""
    End Sub

    Private Sub txtLogo_TextChanged(sender As Object, e As EventArgs) Handles txtLogo.TextChanged
        ' AndAlso skips the file check for an empty name. The picture loads only if the file
        ' exists.
        If txtLogo.Text <> "" AndAlso Dir(sApppath & "\" & txtLogo.Text) <> "" Then picLogo.Load(System.IO.Path.Combine(sApppath, txtLogo.Text))
        ' The name is saved even when no file was found.
        save_docfield(4, txtLogo.Text, "[Logo]")
        If bDisplayinglogo Then Call display_logo()
    End Sub

    Private Sub cmdNone_Click(sender As Object, e As EventArgs) Handles cmdNone.Click
        ' Clearing the text saves an empty [Logo]. Clearing the image makes print_document skip
        ' the logo.
        txtLogo.Text = ""
        picLogo.Image = Nothing
    End Sub

    ''' <summary>
    ''' "Print Documents": pick a document, then the courses or students to print it for.
    ''' </summary>
    Private Sub cmdDocprint_Click(sender As Object, e As EventArgs) Handles cmdDocprint.Click
        ' Opens the print page: it reloads the documents into lstDocs and empties grdStudents down
        ' to its hidden header row, with the ID column hidden.
        Call clear_buttons()
        cmdDocprint.Image = picStars.Image
        cmdDocprint.ForeColor = Color.White
        TabControl1.Visible = True
        TabControl1.SelectedIndex = 11
        Call load_design_documents()
        grdStudents.Rows = 1
        grdStudents.Column(0).Width = 0
        grdStudents.Row(0).Height = 0
        cmdSelect.Text = "Select all"
    End Sub

    Private Sub lstDocs_Click(sender As Object, e As EventArgs) Handles lstDocs.Click

    End Sub

    ''' <summary>
    ''' Loads the document picked (item i is grdDocs row i + 1) and lists its courses or students.
    ''' </summary>
    Private Sub lstDocs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDocs.SelectedIndexChanged
        Dim oDA As New DORLERABase
        Dim dt As New DataTable
        Dim r As DataRow
        ' Clearing the list selection gives -1, and then nothing is loaded.
        If lstDocs.SelectedIndex < 0 Then Exit Sub
        ' lstDocs item i is grdDocs row i + 1, because load_design_documents fills both in the
        ' same order.
        iDocrow = lstDocs.SelectedIndex + 1
        ' Loading the document sets optCourse or optStudent from its type, which decides the list
        ' below.
        Call load_the_document(iDocrow)
        oDA.OpenConnection()
        If optStudent.Checked Then
            Label63.Text = "Select the students"
            ' Column 1 is built as "Family name, First names". Distinct lists each ID and name
            ' pair once, even when the student is in several courses.
            oDA.SQL = "Select Distinct [Student ID],[Family name] & ', ' & [First names],[Family name],[First names] from [Student courses] order by [Family name],[First names]"
        Else
            Label63.Text = "Select the courses"
            ' Only courses with [Type] 0 are offered.
            oDA.SQL = "Select [ID],[Title] from [Courses] where [Type] = 0 order by [Title], [Code]"
        End If
        oDA.InitialiseCommand()
        oDA.InitialiseDataAdapter()
        oDA.FillDataTable(dt)
        grdStudents.Rows = 1
        For Each r In dt.Rows
            grdStudents.Rows = grdStudents.Rows + 1
            grdStudents.Cell(grdStudents.Rows - 1, 0).Text = "" & r(0)
            grdStudents.Cell(grdStudents.Rows - 1, 1).Text = "" & r(1)
            ' A white cell means not picked. grdStudents_Click and cmdSelect_Click use the colour
            ' as the selection.
            grdStudents.Cell(grdStudents.Rows - 1, 1).BackColor = Color.White
        Next r
        oDA.Dispose()
        cmdSelect.Text = "Select all"
    End Sub

    Private Sub grdStudents_Click(sender As Object, e As EventArgs) Handles grdStudents.Click
        Dim iRow As Integer = grdStudents.MouseRow
        If iRow < 1 Then Exit Sub
        ' Each click on a row toggles it between picked (LightSkyBlue) and not picked (White).
        grdStudents.Cell(iRow, 1).BackColor = IIf(grdStudents.Cell(iRow, 1).BackColor = Color.LightSkyBlue, Color.White, Color.LightSkyBlue)
    End Sub

    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        Dim i As Integer
        For i = 1 To grdStudents.Rows - 1
            ' The button's caption holds the state. "Select all" picks every row and then changes
            ' to "Deselect all".
            grdStudents.Cell(i, 1).BackColor = IIf(cmdSelect.Text = "Select all", Color.LightSkyBlue, Color.White)
        Next i
        cmdSelect.Text = IIf(cmdSelect.Text = "Select all", "Deselect all", "Select all")
    End Sub

    ''' <summary>
    ''' Prints the document merged for each course or student picked, each from a new page, and
    ''' shows what was printed in the Preview tab.
    ''' </summary>
    Private Sub cmdProcPrint_Click(sender As Object, e As EventArgs) Handles cmdProcPrint.Click
        Dim i As Integer
        ' bBegun puts a page break before every record except the first, so the output does not
        ' begin with a blank page.
        Dim bBegun As Boolean = False
        If lstDocs.SelectedIndex < 0 Then
            MsgBox("Please select the document to print")
            Exit Sub
        End If
        Call start_document()
        For i = 1 To grdStudents.Rows - 1
            If grdStudents.Cell(i, 1).BackColor = Color.LightSkyBlue Then
                If bBegun Then cpd1.NewPage()
                bBegun = True
                ' Column 0 holds the course ID or Student ID passed to print_document.
                Call print_document(Val(grdStudents.Cell(i, 0).Text), True)
            End If
        Next i
        ' The document is ended even when nothing was picked, and only then is the message shown.
        cpd1.EndDoc()
        If Not bBegun Then
            MsgBox("Please select the " & IIf(optStudent.Checked, "students", "courses"))
            Exit Sub
        End If
        TabControl1.SelectedIndex = 9
        cpd1.Print(False)
    End Sub

End Class
