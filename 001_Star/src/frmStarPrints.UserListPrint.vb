' Builds a user-defined list report from the columns set up in grdList, where row 1 holds each
' column's heading, row 2 its print title, row 3 "Sort" or "Total", row 4 a field code passed to
' sKidata and row 5 its width. generate_UDList picks the record ids and their group names, then
' handles each group in turn. For a group it can first run print_kid in a sort pass that fills
' grdHold with sort keys, and it then calls print_kid once per id to render a row into cpd1 and,
' in export mode, write a csv line. print_kid adds into the shared sTotals array, which
' print_UDTotals prints as a final row, and it reads the bSort, iRowno and iFexport values that
' generate_UDList sets beforehand.
Imports System.data.oledb
Imports System.io
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one record by id, from Courses when bCourse is True and otherwise from Student
    ''' Courses, and turns it into one list row; nothing is added when no record matches.
    ''' </summary>
    Private Sub print_kid(ByVal lKidrec As Long, ByVal iFlag As Integer, ByVal bCourse As Boolean)
        Dim i As Integer

        Dim dtaList As DataTable

        Dim iCol, iColCount, iPos As Integer
        Dim datX As New DORLERABase
        Dim sDateConv As String
        Dim drCurrent As DataRow
        Dim sText As String
        Dim sHold As String
        Dim sTitle As String
        Dim sData As String

        ' Grid column 0 is skipped, so columns 1 to Cols-1 are the list fields, and in grdHold
        ' column Cols itself holds the sort key.
        iColCount = grdList.Cols

        'Start
        datX.OpenConnection()

        If bCourse = True Then
            datX.SQL = "Select * from [Courses] where [Id] = " & lKidrec
        Else
            datX.SQL = "Select * from [Student Courses] where [Id] = " & lKidrec
        End If

        datX.InitialiseCommand()
        datX.InitialiseDataAdapter()
        dtaList = New DataTable()
        datX.FillDataTable(dtaList)

        If dtaList.Rows.Count > 0 Then
            drCurrent = dtaList.Rows(0)

            If bSort = False Then
                sTitle = ""
                sData = ""
            Else

                ' In the sort pass each record takes the next grdHold row, so the caller's k-th id
                ' lands in row k+1.
                iRowno = iRowno + 1
                grdHold.Rows = iRowno + 1
            End If

            sText = ""
            sTitle = ""
            sData = ""
            sHold = ""

            For iCol = 1 To iColCount - 1

                If bSort = False Then

                    ' Each title cell carries the column title followed by its width in inches,
                    ' converted from the centimetres in row 5; 5.08 cm gives 2.
                    sTitle = sTitle & grdList.Cell(2, iCol).Text & (Val(grdList.Cell(5, iCol).Text) / 2.54).ToString & "|"
                    sHold = sKidata(Int(Val(grdList.Cell(4, iCol).Text)), drCurrent, lKidrec)
                    sData = sData & sHold & "|"
                Else
                    'Write Data to Grid
                    grdHold.Cell(iRowno, iCol).Text = sKidata(Int(Val(grdList.Cell(4, iCol).Text)), drCurrent, lKidrec)

                    If (grdList.Cell(3, iCol).Text = "Sort") Then

                        sDateConv = sKidata(Int(Val(grdList.Cell(4, iCol).Text)), drCurrent, lKidrec)
                        'Need to build field for Sorting
                        Select Case Val(grdList.Cell(4, iCol).Text)
                            ' Text codes go into the key unchanged.
                            Case 101, 102, 103, 106, 107, 201, 202, 204, 205, 208
                            Case 104, 105, 207
                                ' Dates become yyyyMMdd so that string order follows date order.
                                If IsDate(sDateConv) = True Then
                                    sDateConv = Format(CDate(sDateConv), "yyyyMMdd")
                                End If
                            ' Numbers are zero-padded to seven digits before the decimal point so
                            ' that string order follows numeric order: "45" gives "0000045" and
                            ' "12.5" gives "0000012" followed by ".5".
                            Case Else
                                iPos = InStr(sDateConv, ".")
                                If iPos = 0 Then
                                    sDateConv = sRight("0000000" & sDateConv, 7)
                                Else

                                    sDateConv = sRight("0000000" & sLeft(sDateConv, iPos - 1), 7) & sRight(sDateConv, Len(sDateConv) - iPos + 1)
                                End If

                        End Select


                        ' Several Sort columns concatenate their keys from left to right, so the
                        ' leftmost Sort column ranks first.
                        grdHold.Cell(iRowno, iColCount).Text = grdHold.Cell(iRowno, iColCount).Text & sDateConv

                    End If


                End If

                ' Code 1 columns always count records, whatever row 3 says.
                If Val(grdList.Cell(4, iCol).Text) = 1 Then
                    sTotals(iCol) = sTotals(iCol) + 1
                Else

                    ' Total columns count records for the text and date codes, and add up the
                    ' value held in sHold for the numeric codes.
                    If grdList.Cell(3, iCol).Text = "Total" Then

                        Select Case grdList.Cell(4, iCol).Text
                            Case 101, 102, 103, 106, 107, 201, 202, 204, 205, 208, 104, 105, 207
                                sTotals(iCol) = sTotals(iCol) + 1
                            Case Else
                                sTotals(iCol) = sTotals(iCol) + Val(sHold)
                        End Select

                    End If
                End If

' Commas inside a value become spaces, so each value stays one csv field.
again:
                If InStr(sHold, ",") > 0 Then
                    Mid(sHold, InStr(sHold, ","), 1) = " "
                    GoTo again
                End If

                sText = sText & sHold & ","
            Next

            ' Drops the trailing comma before ending the line.
            sText = Star.sLeft(sText, Len(sText) - 1) & vbCrLf

            If iFlag = 1 Then
                Print(iFexport, sText)
            End If

            i = i + 1

            If bSort = False Then
                ' Only the printing pass renders a row; the sort pass just fills grdHold.
                StarPrints.rendertable(cpd1, sTitle, sData, 10.0F, False, System.Drawing.Color.White, 0, "")
            End If

        End If
        dtaList.Dispose()
        datX.CloseConnection()
        datX.Dispose()

    End Sub

    ''' <summary>
    ''' Prints a bold one-row table of the sTotals values under the list, using the same column
    ''' widths as the list rows. Table column n shows grid column n+1, the first cell holds the word
    ''' "Totals", and totals of zero stay blank.
    ''' </summary>
    Private Sub print_UDTotals()

        Dim trCurrent As C1.C1PrintDocument.RenderTable
        Dim iCol, iColCount As Integer

        iColCount = grdList.Cols - 1

        trCurrent = New C1.C1PrintDocument.RenderTable(cpd1)
        trCurrent.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
        trCurrent.Columns.AddSome(iColCount)
        trCurrent.Body.Rows.AddSome(1)

        trCurrent.Body.Rows(0).HeightStr = "0.6cm"

        For iCol = 0 To iColCount - 1
            trCurrent.Columns(iCol).WidthStr = grdList.Cell(5, iCol + 1).Text & "cm"
            trCurrent.StyleTableCell.BackColor = System.Drawing.Color.PaleGreen
            If iCol = 0 Then
                trCurrent.Body.Cell(0, iCol).RenderText.Text = "Totals"
            Else
                If sTotals(iCol + 1) > 0 Then
                    trCurrent.Body.Cell(0, iCol).RenderText.Text = "" & sTotals(iCol + 1).ToString
                End If
            End If
        Next

        Application.DoEvents()
        cpd1.RenderBlock(trCurrent)

    End Sub

    ''' <summary>
    ''' Prints the list in grdList for the chosen courses or students, one print_kid row each, in
    ''' groups (a year or a course) that each start a page. iMode 1 also writes the rows as csv to
    ''' sExportfilename. With a Sort column a first pass gathers each row's key in grdHold.
    ''' </summary>
    Private Sub generate_UDList(ByVal iMode As Integer)
        Dim oDA As New DORLERABase
        Dim dt As New DataTable
        Dim sGroups As New List(Of String), lIds As New List(Of Long)
        Dim sDone As String = "|"
        Dim sYears As String = "|"
        Dim sLine As String = ""
        Dim bSorting As Boolean = False
        Dim i, j, k, iCol As Integer
        Dim r As DataRow

        For iCol = 1 To grdList.Cols - 1
            ' Row 5 takes the column's width on screen in centimetres (96 pixels an inch).
            grdList.Cell(5, iCol).Text = Format(grdList.Column(iCol).Width * 2.54 / 96, "0.00")
            If grdList.Cell(3, iCol).Text = "Sort" Then bSorting = True
            ' Builds the csv header from row 1, with commas replaced so that each heading stays
            ' one field.
            sLine = sLine & Replace(grdList.Cell(1, iCol).Text, ",", " ") & ","
        Next iCol
        ' sYears becomes a delimited set such as "|11|13|", so a year is found by searching for
        ' "|year|".
        If chk11.Checked Then sYears = sYears & "11|"
        If chk12.Checked Then sYears = sYears & "12|"
        If chk13.Checked Then sYears = sYears & "13|"
        If chk14.Checked Then sYears = sYears & "14|"

        oDA.OpenConnection()
        If optCourses.Checked Then
            oDA.SQL = "Select [ID],[Start],[Type] from [Courses] order by [Title], [Code]"
        ElseIf optByyear.Checked Then
            oDA.SQL = "Select [ID],[Student ID],[Year] from [Student courses] order by " & IIf(chkSeparate.Checked, "[Year],", "") & "[Family name],[First names]"
        Else
            oDA.SQL = "Select [ID],[Student ID],[Course ID] from [Student courses] order by [Family name],[First names]"
        End If
        oDA.InitialiseCommand()
        oDA.InitialiseDataAdapter()
        oDA.FillDataTable(dt)
        If optCourses.Checked Then
            ' Current (Type 0) or all courses, which start between the two dates.
            For Each r In dt.Rows
                If (optAll.Checked Or Val("" & r(2)) = 0) And IsDate(r(1)) Then
                    If CDate(r(1)) >= CDate(txtStart.Text) And CDate(r(1)) <= CDate(txtEnd.Text) Then
                        sGroups.Add("")
                        lIds.Add(r(0))
                    End If
                End If
            Next r
        ElseIf optByyear.Checked Then
            ' One row per student of the ticked years.
            For Each r In dt.Rows
                ' sDone lists each Student ID already taken, so a student with several course rows
                ' contributes only the first one in name order.
                If InStr(sDone, "|" & r(1) & "|") = 0 And InStr(sYears, "|" & Val("" & r(2)) & "|") > 0 Then
                    sDone = sDone & r(1) & "|"
                    ' Separate year groups rely on the query ordering by Year, which keeps each
                    ' year's rows contiguous.
                    sGroups.Add(IIf(chkSeparate.Checked, "Year " & Val("" & r(2)), ""))
                    lIds.Add(r(0))
                End If
            Next r
        Else
            ' By course: the students of each course picked (blue) in grdCourses.
            For i = 1 To grdCourses.Rows - 1
                If grdCourses.Cell(i, 1).BackColor = Color.LightSkyBlue Then
                    For Each r In dt.Rows
                        If "" & r(2) = grdCourses.Cell(i, 0).Text Then
                            sGroups.Add(grdCourses.Cell(i, 1).Text)
                            lIds.Add(r(0))
                        End If
                    Next r
                End If
            Next i
        End If
        dt.Dispose()
        oDA.Dispose()

        ' FreeFile gives an unused file number, kept in iFexport, which print_kid writes to.
        If iMode = 1 Then
            iFexport = FreeFile()
            FileOpen(iFexport, sExportfilename, OpenMode.Output)
            Print(iFexport, sLeft(sLine, Len(sLine) - 1) & vbCrLf)
        End If
        ' sTotals holds indexes 0 to 40, one per grid column, so the list can have at most 40
        ' field columns.
        ReDim sTotals(40)
        iPurpose = 1
        bListstarted = False
        setup_printer(cpd1, txtListtitle.Text, optLandscape.Checked, True)
        i = 0
        ' Each pass takes the run of consecutive ids that share a group name, from i up to j-1.
        ' With no ids at all the loop runs once with an empty run, so the document holds only the
        ' totals row.
        Do
            j = i
            Do While j < lIds.Count AndAlso sGroups(j) = sGroups(i)
                j = j + 1
            Loop
            Dim lKids() As Long = lIds.GetRange(i, j - i).ToArray
            If bSorting Then
                ' The sort pass also adds into sTotals, so a copy is kept and restored afterwards,
                ' and each record is counted only once.
                Dim sHeld() As Single = sTotals.Clone
                Dim sKeys(j - i - 1) As String
                grdHold.Range(0, 0, grdHold.Rows - 1, grdHold.Cols - 1).ClearAll()
                grdHold.Rows = 1
                grdHold.Cols = grdList.Cols + 1
                iRowno = 0
                bSort = True
                For k = 0 To UBound(lKids)
                    print_kid(lKids(k), 0, optCourses.Checked)
                    ' Reads the key that print_kid appended in the extra last column of row k+1.
                    sKeys(k) = grdHold.Cell(k + 1, grdList.Cols).Text
                Next k
                bSort = False
                ' Reorders the ids to follow their keys.
                Array.Sort(sKeys, lKids)
                sTotals = sHeld
            End If
            sHeadings = txtListtitle.Text
            ' The group name is added to the heading except in the ungrouped case.
            If j > i AndAlso sGroups(i) <> "" Then sHeadings = sHeadings & " - " & sGroups(i)
            ' The first group starts the document and each later group starts a new page.
            If bListstarted Then
                cpd1.NewPage()
            Else
                cpd1.StartDoc()
                bListstarted = True
            End If
            For k = 0 To UBound(lKids)
                print_kid(lKids(k), iMode, optCourses.Checked)
            Next k
            i = j
        Loop While i < lIds.Count
        ' The totals cover every group, because sTotals is cleared only once, before the first
        ' group.
        print_UDTotals()
        cpd1.EndDoc()
        If iMode = 1 Then
            FileClose(iFexport)
            MsgBox(sExportfilename & " complete")
        Else
            TabControl1.SelectedIndex = 9
        End If
    End Sub



End Class
