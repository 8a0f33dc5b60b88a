' Fills the age, gender and ethnicity table for Part C of the form, and draws the fixed header and
' footer parts of each form page with C1PrintDocument. Process_C reads student rows either from a
' comma-separated export file in the application folder or from an Access database reached through
' Jet OLE DB. It adds counts into grdHold cells that other code has already laid out. outline_page
' draws the title band and column headings at fixed page positions. It then calls
' outline_page_bottom, which draws the footer and increments the shared page counter iPages.
Imports C1.C1PrintDocument
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds one to grdHold counters for each student aged 9 to 13 whose age row is active. Rows 1
    ''' to 5 hold ages 9 to 13, rows 7 to 11 hold ethnic groups and row 12 holds the totals. Column
    ''' 8 counts males, column 10 counts non-males and column 12 counts everyone. The method never
    ''' clears these cells, so they must be zero or blank before it runs, or the counts carry over
    ''' from the last run.
    ''' </summary>
    Private Sub Process_C()

        Dim iage As Integer
        Dim bMale As Boolean

        ' With no data source chosen, only the row-0 headings in columns 3 to 5 are written and
        ' nothing is counted.
        If sCMPath = "" Or sCMPath = "Not using CM" Or sCMPath = "Neither" Then

            grdHold.Cell(0, 3).Text = "Number assisted by STAR"
            grdHold.Cell(0, 4).Text = "Number of males"
            grdHold.Cell(0, 5).Text = "Number of females"
            Exit Sub

        End If

        Const sComma As String = ","
        Dim sLine As String
        Dim sDummy As String
        ' These two values read the export file. Every other non-empty path is treated as a folder
        ' that holds cm.mdb.
        If sCMPath = "KAMAR" Or sCMPath = "The Edge" Then

            ' Dir returns an empty string when the file does not exist, so a missing export stops
            ' the method before anything is counted.
            If Dir(sApppath & "\selbetor.csv") = "" Then

                MsgBox("You have indicated that you are using KAMAR or The Edge or PCSchool as your Student Management System but the export file 'selbetor.csv' cannot be found.")
                Exit Sub

            Else

                ' Padding with four spaces lets sRight always take four characters even when the
                ' label is shorter. A mismatch with the current year only warns; the file is still
                ' read.
                If Val(sRight("    " & frmStarMain.lblYear.Text, 4)) <> Year(Now) Then

                    MsgBox("Warning.  You are printing the FRF for a 'previous year'.  The figures for the whole school roll in Table 1 are taking from the selbetor.csv found in the \star folder. If your selbetor.csv is for the CURRENT year then these figures will not match the school roll for the previous year.")

                End If

            End If

            ' FreeFile gives an unused file number. Shared read access lets the file be read while
            ' another program has it open.
            Dim iFileD As Integer = FreeFile()
            FileOpen(iFileD, sApppath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Dim bFirstVersion As Boolean
            Dim bWarned As Boolean
            Do Until EOF(iFileD)

                sLine = LineInput(iFileD)

                ' The extra comma ends the last field with a comma too, so the comma search below
                ' also finds field 15 when it is the final field on the line.
                sLine = sLine & ","
                sLine = sTidy(sLine)
                ' The two spaces guarantee two characters for the prefix test even when the tidied
                ' line is empty or one character long.
                sDummy = sLeft(sLine & "  ", 2)

                ' Only lines starting with one of these prefixes are parsed. This test runs on
                ' every line; a line that fails it is not counted, and only the first non-blank
                ' such line raises a message.
                If sDummy = "ï»" Or sDummy = "H," Or sDummy = "S," Or sDummy = "R," Or sDummy = "M," Or sDummy = "F," Then

                    bFirstVersion = True

                Else

                    bFirstVersion = False

                End If

                If bFirstVersion = False Then

                    ' bWarned keeps the message to one per file. A line made only of commas and
                    ' spaces does not trigger it, so blank trailing lines in the export are
                    ' ignored quietly.
                    If Not bWarned And Trim(Replace(sLine, sComma, "")) <> "" Then

                        bWarned = True
                        MsgBox("You seem to have a very old version of the export file from Kamar or PCSchool" + vbCr + "Please contact Selbetor Software for assistance.")

                    End If

                Else

                    Dim iloop As Integer
                    Dim iPoint As Integer
                    ' Walks the first 15 comma-separated fields from the left, consuming one each
                    ' pass. Only fields 13 (age), 14 (gender) and 15 (ethnicity) are used, and the
                    ' counting happens at field 15. So a line with fewer than 15 fields adds
                    ' nothing.
                    For iloop = 1 To 15

                        iPoint = InStr(sLine, sComma)
                        If iPoint > 0 Then

                            Select Case iloop

                                Case 13
                                    ' Val returns 0 for non-numeric text, so a missing or textual
                                    ' age fails the 9 to 13 range test and the student is skipped.
                                    iAge = Val(sLeft(sLine, iPoint - 1))
                                Case 14
                                    ' Only an exact "M" counts as male. Any other value, including
                                    ' blank, is counted in the female column.
                                    If sLeft(sLine, iPoint - 1) = "M" Then

                                        bMale = True

                                    Else

                                        bMale = False

                                    End If
                                Case 15

                                    sDummy = "" & sLeft(sLine, iPoint - 1)
                                    sDummy = eth(sDummy)
                                    ' The row is age minus 8. For example, age 11 goes to row 3
                                    ' and age 13 to row 5, while ages 8 and 14 fall outside the
                                    ' strict range.
                                    If iAge > 8 And iAge < 14 Then

                                        ' A row is counted only when column 6 of its age row
                                        ' already holds a positive number. Ages whose column 6 is
                                        ' blank or zero are left out of every total, including row
                                        ' 12.
                                        If Val(grdHold.Cell(iAge - 8, 6).Text) > 0 Then

                                            If bMale Then

                                                grdHold.Cell(iAge - 8, 8).Text = "" & (Val(grdHold.Cell(iAge - 8, 8).Text) + 1)

                                            Else

                                                grdHold.Cell(iAge - 8, 10).Text = "" & (Val(grdHold.Cell(iAge - 8, 10).Text) + 1)

                                            End If

                                            ' Column 12 of the age row counts each included
                                            ' student once, whatever the gender, so it stays equal
                                            ' to columns 8 plus 10.
                                            grdHold.Cell(iAge - 8, 12).Text = "" & (Val(grdHold.Cell(iAge - 8, 12).Text) + 1)

                                            ' The file path accepts several labels per group, and
                                            ' the Maori case lists several literal spellings of
                                            ' the same word. A value that matches no case adds to
                                            ' no ethnic row but is still counted in the age row
                                            ' and row 12.
                                            Select Case sDummy

                                                Case "European", "NZ European"

                                                    If bMale Then

                                                        grdHold.Cell(7, 8).Text = "" & (Val(grdHold.Cell(7, 8).Text) + 1)

                                                    Else

                                                        grdHold.Cell(7, 10).Text = "" & (Val(grdHold.Cell(7, 10).Text) + 1)

                                                    End If

                                                    grdHold.Cell(7, 12).Text = "" & (Val(grdHold.Cell(7, 12).Text) + 1)


                                                Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(&H81) & "ori"
                                                    grdHold.Cell(8, 12).Text = "" & (Val(grdHold.Cell(8, 12).Text) + 1)
                                                    If bMale Then

                                                        grdHold.Cell(8, 8).Text = "" & (Val(grdHold.Cell(8, 8).Text) + 1)

                                                    Else

                                                        grdHold.Cell(8, 10).Text = "" & (Val(grdHold.Cell(8, 10).Text) + 1)

                                                    End If

                                                Case "Pacific Peoples", "Pasifika", "Polynesian"
                                                    grdHold.Cell(9, 12).Text = "" & (Val(grdHold.Cell(9, 12).Text) + 1)
                                                    If bMale Then

                                                        grdHold.Cell(9, 8).Text = "" & (Val(grdHold.Cell(9, 8).Text) + 1)

                                                    Else

                                                        grdHold.Cell(9, 10).Text = "" & (Val(grdHold.Cell(9, 10).Text) + 1)

                                                    End If

                                                Case "Asian"
                                                    grdHold.Cell(10, 12).Text = "" & (Val(grdHold.Cell(10, 12).Text) + 1)
                                                    If bMale Then

                                                        grdHold.Cell(10, 8).Text = "" & (Val(grdHold.Cell(10, 8).Text) + 1)

                                                    Else

                                                        grdHold.Cell(10, 10).Text = "" & (Val(grdHold.Cell(10, 10).Text) + 1)

                                                    End If

                                                Case "Other"
                                                    grdHold.Cell(11, 12).Text = "" & (Val(grdHold.Cell(11, 12).Text) + 1)
                                                    If bMale Then

                                                        grdHold.Cell(11, 8).Text = "" & (Val(grdHold.Cell(11, 8).Text) + 1)

                                                    Else

                                                        grdHold.Cell(11, 10).Text = "" & (Val(grdHold.Cell(11, 10).Text) + 1)

                                                    End If

                                            End Select

                                            ' Row 12 is updated for every included student, so its
                                            ' columns equal the sum of the age rows 1 to 5, not
                                            ' the sum of the ethnic rows.
                                            If bMale Then

                                                grdHold.Cell(12, 8).Text = "" & (Val(grdHold.Cell(12, 8).Text) + 1)

                                            Else

                                                grdHold.Cell(12, 10).Text = "" & (Val(grdHold.Cell(12, 10).Text) + 1)

                                            End If

                                            grdHold.Cell(12, 12).Text = "" & (Val(grdHold.Cell(12, 12).Text) + 1)

                                        End If

                                    End If

                            End Select
                        End If

                        ' Drops the consumed field and its comma. If no comma was found, iPoint is
                        ' 0, the line is kept whole, and the later passes do nothing.
                        sLine = sRight(sLine, Len(sLine) - iPoint)

                    Next iloop

                End If

            Loop
            FileClose(iFileD)

        Else

            ' The database file is expected as cm.mdb directly inside the chosen folder.
            sMainfile = sCMPath & "\cm.mdb"
            MUSACConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + sMainfile + ";Jet OLEDB:Database Password=YOUR_CM_DATABASE_PASSWORD")

            ' Joins several cell tables on Row, each filtered to one column number. Item(0) is
            ' read as the age, Item(1) is an enumerated value passed to eth, and Item(2) is an
            ' enumerated value whose first letter gives the gender. Because these are inner joins,
            ' a student missing any of the three values returns no row.
            sMUSACSQL = "SELECT Cells0.Data, Enumerated.Data, Enumerated_1.Data FROM ((((Cells1 INNER JOIN Cells0 ON Cells1.Row = Cells0.Row) INNER JOIN Cells4 ON Cells1.Row = Cells4.Row) INNER JOIN Cells4 AS Cells4_1 ON Cells1.Row = Cells4_1.Row) INNER JOIN Enumerated ON Cells4_1.Data = Enumerated.EnumID) INNER JOIN Enumerated AS Enumerated_1 ON Cells4.Data = Enumerated_1.EnumID WHERE (((Cells1.Col)=1) AND ((Cells0.Col)=16) AND ((Cells4.Col)=22) AND ((Cells4_1.Col)=244))"

            Try

                ' Any OleDbException here is rethrown as a general Exception with the same
                ' message, so callers see one exception type.
                MUSACCommand = New OleDbCommand(sMUSACSQL, MUSACConnection)
                MUSACCommand.CommandType = CommandType.Text

            Catch ex As OleDbException

                Throw New Exception(ex.Message, ex.InnerException)

            End Try

            Try

                MUSACDataAdapter = New OleDbDataAdapter
                MUSACDataAdapter.SelectCommand = MUSACCommand

            Catch ex As OleDbException

                Throw New Exception(ex.Message, ex.InnerException)

            End Try

            Dim MUSACDataTable As New System.Data.DataTable
            ' Fill opens the connection itself when it is closed and closes it again afterwards,
            ' which is why no explicit Open call is needed.
            MUSACDataAdapter.Fill(MUSACDataTable)

            If MUSACDataTable.Rows.Count > 0 Then

                Dim iloop As Integer

                For iloop = 0 To MUSACDataTable.Rows.Count - 1

                    ' Uses the same age range, row mapping and column-6 check as the file path, so
                    ' both sources fill the same cells in the same way.
                    iAge = Val("" & MUSACDataTable.Rows(iloop).Item(0))

                    If iAge > 8 And iAge < 14 Then

                        If Val(grdHold.Cell(iAge - 8, 6).Text) > 0 Then

                            ' The appended space gives sLeft a character to return even for a null
                            ' or empty value. That value is not "M", so it is counted as female.
                            If sLeft("" & MUSACDataTable.Rows(iloop).Item(2) & " ", 1) = "M" Then

                                bMale = True

                            Else

                                bMale = False

                            End If

                            sDummy = eth("" & MUSACDataTable.Rows(iloop).Item(1))

                            If bMale Then

                                grdHold.Cell(iAge - 8, 8).Text = "" & (Val(grdHold.Cell(iAge - 8, 8).Text) + 1)

                            Else

                                grdHold.Cell(iAge - 8, 10).Text = "" & (Val(grdHold.Cell(iAge - 8, 10).Text) + 1)

                            End If

                            grdHold.Cell(iAge - 8, 12).Text = "" & (Val(grdHold.Cell(iAge - 8, 12).Text) + 1)

                            ' The database path matches fewer labels than the file path: only
                            ' "European" for row 7 and only "Polynesian" for row 9.
                            Select Case sDummy

                                Case "European"

                                    If bMale Then

                                        grdHold.Cell(7, 8).Text = "" & (Val(grdHold.Cell(7, 8).Text) + 1)

                                    Else

                                        grdHold.Cell(7, 10).Text = "" & (Val(grdHold.Cell(7, 10).Text) + 1)

                                    End If

                                    grdHold.Cell(7, 12).Text = "" & (Val(grdHold.Cell(7, 12).Text) + 1)

                                Case "Māori", "Maori", "MÄori", "MÄ" & ChrW(&H81) & "ori"
                                    If bMale Then

                                        grdHold.Cell(8, 8).Text = "" & (Val(grdHold.Cell(8, 8).Text) + 1)

                                    Else

                                        grdHold.Cell(8, 10).Text = "" & (Val(grdHold.Cell(8, 10).Text) + 1)

                                    End If

                                    grdHold.Cell(8, 12).Text = "" & (Val(grdHold.Cell(8, 12).Text) + 1)

                                Case "Polynesian"

                                    If bMale Then

                                        grdHold.Cell(9, 8).Text = "" & (Val(grdHold.Cell(9, 8).Text) + 1)

                                    Else

                                        grdHold.Cell(9, 10).Text = "" & (Val(grdHold.Cell(9, 10).Text) + 1)

                                    End If

                                    grdHold.Cell(9, 12).Text = "" & (Val(grdHold.Cell(9, 12).Text) + 1)

                                Case "Asian"

                                    If bMale Then

                                        grdHold.Cell(10, 8).Text = "" & (Val(grdHold.Cell(10, 8).Text) + 1)

                                    Else

                                        grdHold.Cell(10, 10).Text = "" & (Val(grdHold.Cell(10, 10).Text) + 1)

                                    End If

                                    grdHold.Cell(10, 12).Text = "" & (Val(grdHold.Cell(10, 12).Text) + 1)

                                Case "Other"

                                    If bMale Then

                                        grdHold.Cell(11, 8).Text = "" & (Val(grdHold.Cell(11, 8).Text) + 1)

                                    Else

                                        grdHold.Cell(11, 10).Text = "" & (Val(grdHold.Cell(11, 10).Text) + 1)

                                    End If

                                    grdHold.Cell(11, 12).Text = "" & (Val(grdHold.Cell(11, 12).Text) + 1)

                            End Select

                            If bMale Then

                                grdHold.Cell(12, 8).Text = "" & (Val(grdHold.Cell(12, 8).Text) + 1)

                            Else

                                grdHold.Cell(12, 10).Text = "" & (Val(grdHold.Cell(12, 10).Text) + 1)

                            End If

                            grdHold.Cell(12, 12).Text = "" & (Val(grdHold.Cell(12, 12).Text) + 1)

                        End If

                    End If

                Next iloop

            End If

            ' Releases the table, adapter and command built above, then closes the shared
            ' connection field.
            MUSACDataTable.Dispose()
            MUSACDataAdapter.Dispose()
            MUSACCommand.Dispose()
            MUSACConnection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Draws the fixed top of a landscape form page for iwhich 1 (Part A), 2 (Part B), 3 (summary)
    ''' or 5 (expenditure). Value 4 gets only the solid band, with no title and no footer. Positions
    ''' are absolute page coordinates, so nothing here moves the flowing text except the blank lines
    ''' written at the end of each branch.
    ''' </summary>
    Private Sub outline_page(ByVal iwhich As Integer, ByVal sPage As String)

        ' cpd is a local alias of cpd1, used only for the background rectangles. Later drawing
        ' calls cpd1 directly, so both refer to the same document.
        Dim cpd As C1PrintDocument = cpd1

        ' For pages 1 and 2, the solid band lies behind the title and a ruled box holds the column
        ' headings. Page 2's box is deeper (to 1.75) because its headings run to four lines.
        If iwhich = 1 Then

            cpd.RenderDirectRectangle(0, 0.5, 10.4, 1, lBlocksolid)
            cpd.RenderDirectRectangle(0, 1, 10.4, 1.6, lDocstyleA14R)


        ElseIf iwhich = 2 Then

            cpd.RenderDirectRectangle(0, 0.5, 10.4, 1, lBlocksolid)
            cpd.RenderDirectRectangle(0, 1, 10.4, 1.75, lDocstyleA14R)


        ElseIf iwhich = 3 Or iwhich = 4 Or iwhich = 5 Then

            ' The summary and expenditure pages get a narrower title band and no heading box.
            cpd.RenderDirectRectangle(0, 0.5, 10.4, 0.8, lBlocksolid)

        End If

        Dim sstr As String

        If iwhich = 1 Then

            sstr = "STAR " & sYear & " PROGRAMME PART A:  STUDENT ACHIEVEMENT WHERE THERE ARE UNIT STANDARDS"
            cpd1.RenderDirectText(1.5, 0.55, sstr, 10, 1, lDocstyleA16B)
            sstr = "(Please complete one line for each course/experience offered. Add more lines if needed.)"
            cpd1.RenderDirectText(1.9, 0.77, sstr, 8, 1, lDocstyleA16B)
            ' Draws the footer and counts the page. Each branch that calls it must call it exactly
            ' once, or iPages will drift from the real page count.
            outline_page_bottom(sPage)

            sstr = "Courses/Experiences"
            cpd1.RenderDirectText(0.15, 1.2, sstr, 8, 1, lDocstyleA12B)
            ' Each vertical line runs the full height of the heading box and separates two column
            ' headings. The headings sit between these x positions, so moving one means moving its
            ' neighbours too.
            cpd1.RenderDirectLine(1.5, 1, 1.5, 1.6, lDocstyleA12R)

            sstr = "Domain"
            cpd1.RenderDirectText(2, 1.2, sstr, 8, 1, lDocstyleA12B)

            sstr = "No. of"
            cpd1.RenderDirectText(3.25, 1.12, sstr, 8, 1, lDocstyleA12B)
            sstr = "students"
            cpd1.RenderDirectText(3.14, 1.3, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(3.05, 1, 3.05, 1.6, lDocstyleA12R)

            sstr = "Unit Standard"
            cpd1.RenderDirectText(4.05, 1.12, sstr, 8, 1, lDocstyleA12B)
            sstr = "Number(s) / Levels"
            cpd1.RenderDirectText(3.91, 1.3, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(3.75, 1, 3.75, 1.6, lDocstyleA12R)

            sstr = "Total"
            cpd1.RenderDirectText(5.34, 1.05, sstr, 8, 1, lDocstyleA12B)
            sstr = "Stnds."
            cpd1.RenderDirectText(5.3, 1.2, sstr, 8, 1, lDocstyleA12B)
            sstr = "Achvd."
            cpd1.RenderDirectText(5.28, 1.35, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(5.2, 1, 5.2, 1.6, lDocstyleA12R)

            sstr = "Total"
            cpd1.RenderDirectText(5.96, 1.05, sstr, 8, 1, lDocstyleA12B)
            sstr = "Creds"
            cpd1.RenderDirectText(5.92, 1.2, sstr, 8, 1, lDocstyleA12B)
            sstr = "Achvd"
            cpd1.RenderDirectText(5.9, 1.35, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(5.8, 1, 5.8, 1.6, lDocstyleA12R)

            sstr = "Length"
            cpd1.RenderDirectText(6.5, 1.05, sstr, 8, 1, lDocstyleA12B)
            sstr = "of"
            cpd1.RenderDirectText(6.66, 1.2, sstr, 8, 1, lDocstyleA12B)
            sstr = "Course"
            cpd1.RenderDirectText(6.5, 1.35, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(6.4, 1, 6.4, 1.6, lDocstyleA12R)

            sstr = "Courses/Experiences"
            cpd1.RenderDirectText(7.58, 1.12, sstr, 8, 1, lDocstyleA12B)
            sstr = "provider"
            cpd1.RenderDirectText(8, 1.3, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(7, 1, 7, 1.6, lDocstyleA12R)

            sstr = "Provider"
            cpd1.RenderDirectText(9.75, 1.12, sstr, 8, 1, lDocstyleA12B)
            sstr = "Number"
            cpd1.RenderDirectText(9.78, 1.3, sstr, 8, 1, lDocstyleA12B)

            cpd1.RenderDirectLine(9.5, 1, 9.5, 1.6, lDocstyleA12R)

            ' Direct rendering does not move the flow position. These six line breaks push later
            ' flowing content below the heading box that ends at 1.6.
            cpd1.RenderBlockText(vbCr & vbCr & vbCr & vbCr & vbCr & vbCr)

        ElseIf iwhich = 2 Then

            sstr = "STAR " & sYear & " PROGRAMME PART B:  STUDENT ACHIEVEMENT WHERE THERE ARE OTHER ASSESSMENTS"
            cpd1.RenderDirectText(1.2, 0.55, sstr, 10, 1, lDocstyleA16B)
            sstr = "(Please complete one line for each course/experience offered. Add more lines if needed.)"
            cpd1.RenderDirectText(1.7, 0.77, sstr, 8, 1, lDocstyleA16B)
            outline_page_bottom(sPage)

            sstr = "Courses/Experiences"
            cpd1.RenderDirectText(0.15, 1.3, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(2.38, 1, 2.38, 1.75, lDocstyleA12R)

            sstr = "Number of"
            cpd1.RenderDirectText(2.55, 1.06, sstr, 8, 1, lDocstyleA12B)
            sstr = "students"
            cpd1.RenderDirectText(2.6, 1.22, sstr, 8, 1, lDocstyleA12B)
            sstr = "taking"
            cpd1.RenderDirectText(2.65, 1.38, sstr, 8, 1, lDocstyleA12B)
            sstr = "outcome"
            cpd1.RenderDirectText(2.6, 1.52, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(3.35, 1, 3.35, 1.75, lDocstyleA12R)

            sstr = "Certificates or other"
            cpd1.RenderDirectText(3.78, 1.06, sstr, 8, 1, lDocstyleA12B)
            sstr = "outcomes including"
            cpd1.RenderDirectText(3.78, 1.22, sstr, 8, 1, lDocstyleA12B)
            sstr = "working towards"
            cpd1.RenderDirectText(3.85, 1.38, sstr, 8, 1, lDocstyleA12B)
            sstr = "unit standards (1)"
            cpd1.RenderDirectText(3.82, 1.52, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(5.25, 1, 5.25, 1.75, lDocstyleA12R)

            sstr = "Number of"
            cpd1.RenderDirectText(5.44, 1.06, sstr, 8, 1, lDocstyleA12B)
            sstr = "students"
            cpd1.RenderDirectText(5.5, 1.22, sstr, 8, 1, lDocstyleA12B)
            sstr = "achieving"
            cpd1.RenderDirectText(5.46, 1.38, sstr, 8, 1, lDocstyleA12B)
            sstr = "outcome"
            cpd1.RenderDirectText(5.5, 1.52, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(6.25, 1, 6.25, 1.75, lDocstyleA12R)

            sstr = "Length of"
            cpd1.RenderDirectText(6.4, 1.14, sstr, 8, 1, lDocstyleA12B)
            sstr = "the Course"
            cpd1.RenderDirectText(6.36, 1.3, sstr, 8, 1, lDocstyleA12B)
            sstr = "(in hours)"
            cpd1.RenderDirectText(6.4, 1.48, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(7.12, 1, 7.12, 1.75, lDocstyleA12R)

            sstr = "Name of Course Provider"
            cpd1.RenderDirectText(7.65, 1.14, sstr, 8, 1, lDocstyleA12B)
            sstr = "(if provided by staff at your"
            cpd1.RenderDirectText(7.6, 1.3, sstr, 8, 1, lDocstyleA12B)
            sstr = "school write 'Own school'"
            cpd1.RenderDirectText(7.65, 1.48, sstr, 8, 1, lDocstyleA12B)
            cpd1.RenderDirectLine(9.75, 1, 9.75, 1.75, lDocstyleA12R)

            sstr = "Provider"
            cpd1.RenderDirectText(9.85, 1.22, sstr, 8, 1, lDocstyleA12B)
            sstr = "Number"
            cpd1.RenderDirectText(9.87, 1.38, sstr, 8, 1, lDocstyleA12B)

            ' Seven breaks instead of six, because the Part B heading box is deeper and ends at
            ' 1.75.
            cpd1.RenderBlockText(vbCr & vbCr & vbCr & vbCr & vbCr & vbCr & vbCr)

        ElseIf iwhich = 3 Then

            ' The summary title is centred by its x offset alone. A longer sYear or a changed
            ' title would need a new offset.
            sstr = "STAR " & sYear & " PROGRAMME PARTS A & B:  SUMMARY INFORMATION"
            cpd1.RenderDirectText(2.5, 0.55, sstr, 10.03, 1, lDocstyleA16B)
            outline_page_bottom(sPage)

            ' Two breaks are enough because this page has only the title band and no heading box.
            cpd1.RenderBlockText(vbCr & vbCr)

        ElseIf iwhich = 5 Then

            sstr = "STAR " & sYear & " PROGRAMME : Expenditure Details  (Please include with Returns Part C)"
            cpd1.RenderDirectText(1.8, 0.55, sstr, 10.03, 1, lDocstyleA16B)
            outline_page_bottom(sPage)

            cpd1.RenderBlockText(vbCr & vbCr)

        End If
        ' This clears only the local alias. cpd1 and its content are untouched.
        cpd = Nothing


    End Sub
    ''' <summary>
    ''' Draws the footer text at fixed positions near the bottom edge and counts the page in iPages.
    ''' iWhat picks the style of the version line: 0 uses the larger bold style offset to 3.4, and
    ''' any other value uses the small style at 1.3.
    ''' </summary>
    Private Sub outline_page_bottom(ByVal sPage As String, Optional ByVal iWhat As Integer = 0)

        Dim sstr As String = "STAR Funding Report Form"
        cpd1.RenderDirectText(0.3, 7.8, sstr, 11, 1, lDocstyleA8R)

        sstr = "www.minedu.govt.nz/goto/resourcingforms"
        cpd1.RenderDirectText(0.3, 7.92, sstr, 11, 1, lDocstyleA8R)

        ' The version numbers come from the running assembly's major, minor and build parts, so
        ' they change with each build and not with the data printed.
        sstr = "Printed using Selbetor Software Ltd's STAR software - " & sYear & " Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        If iWhat = 0 Then

            cpd1.RenderDirectText(3.4, 7.9, sstr, 11, 1, lDocstyleA12B)

        Else

            cpd1.RenderDirectText(1.3, 7.9, sstr, 11, 1, lDocstyleA8R)

        End If
        sstr = "Resourcing Divison, Ministry of Education"
        cpd1.RenderDirectText(8.75, 7.9, sstr, 3, 1, lDocstyleA8R)

        ' iPages is shared state that this call increments every time, so the page total depends
        ' on how many times the footer is drawn.
        iPages = iPages + 1

    End Sub

End Class
