' Builds the figures for a funding-totals printout: it counts domestic enrolments and completions
' by ethnicity group and by a Maori/non-Maori flag, formats gender and ethnicity lines, and lays
' out print tables. calculate_numbers_of_units_taken fills grdHold2 rows 3 to 5 from course units,
' and calculate_numbers_of_others_taken fills rows 6 to 8 from course assessments.
' combine_the_results then adds those rows into rows 9 to 11, so it must run after both. Every
' count is kept as text in a grid cell and added onto what is already there, so the cells must
' start blank or zero. accumulate_CTotals separately resets cTotalsC and sHigh and loads cost
' values from a pipe-separated default.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports SharedFunctions.Data.SQL
Imports System.data
Imports System.data.OleDb
Imports System.convert

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    '======================================================================================================
    Private Function getgenderlineA(ByVal iUpto As Integer, ByVal iNo As Integer) As String
        Dim sLine As String
        Dim sLine1 As String

        sLine = ""
        getgenderlineA = ""
        Select Case iUpto
            Case 1
                If Val(ReturnsA(21, iNo)) > 0 Then
                    sLine = sLine & "   Male : " & ReturnsA(21, iNo) & "  "
                End If
                If Val(ReturnsA(22, iNo)) > 0 Then
                    ' Pads the line when there was no male entry, so a female-only line starts
                    ' with the same indent as a male line.
                    If sLine = "" Then sLine = "   "
                    sLine = sLine & "Female : " & ReturnsA(22, iNo)
                End If
                sLine = sLine & "|"
            Case 2
                If Val(ReturnsA(23, iNo)) > 0 Then
                    sLine = sLine & "   European : " & ReturnsA(23, iNo)
                End If
                sLine = sLine & "|"
            Case 3
                If Val(ReturnsA(24, iNo)) > 0 Then
                    sLine = sLine & "   Māori : " & ReturnsA(24, iNo)
                End If
                sLine = sLine & "|"
            Case 4
                If Val(ReturnsA(25, iNo)) > 0 Then
                    sLine = sLine & "   Polynesian : " & ReturnsA(25, iNo)
                End If
                sLine = sLine & "|"
            Case 5
                If Val(ReturnsA(26, iNo)) > 0 Then
                    sLine = sLine & "   Asian : " & ReturnsA(26, iNo)
                End If
                sLine = sLine & "|"
            Case 6
                If Val(ReturnsA(27, iNo)) > 0 Then
                    sLine = sLine & "   Other : " & ReturnsA(27, iNo)
                End If
                sLine = sLine & "|"
        End Select
        ' Only an iUpto outside 1 to 6 reaches here with an empty line, because every case appends
        ' "|".
        If sLine = "" Then sLine = "|"
        getgenderlineA = sLine
    End Function
    '======================================================================================================
    Private Function getgenderlineB(ByVal iUpto As Integer, ByVal iNo As Integer) As String
        Dim sLine As String
        Dim sLine1 As String

        sLine = ""
        getgenderlineB = ""
        Select Case iUpto
            Case 1
                If Val(ReturnsB(21, iNo)) > 0 Then
                    sLine = sLine & "   Male : " & ReturnsB(21, iNo) & "  "
                End If
                If Val(ReturnsB(22, iNo)) > 0 Then
                    If sLine = "" Then sLine = "   "
                    sLine = sLine & "Female : " & ReturnsB(22, iNo)
                End If

                ' In VB, + binds tighter than &, so the two Val results are added before being
                ' joined to the text. Example: counts 3 and 4 give "   Male : 3  Female : 4 Total
                ' : 7|". Counts 0 and 0 give " Total : 0|".
                sLine = sLine & " Total : " & Val(ReturnsB(21, iNo)) + Val(ReturnsB(22, iNo)) & "|"

            Case 2
                If Val(ReturnsB(23, iNo)) > 0 Then
                    sLine = sLine & "   European : " & ReturnsB(23, iNo)
                End If
                sLine = sLine & "|"
            Case 3
                If Val(ReturnsB(24, iNo)) > 0 Then
                    sLine = sLine & "   Māori : " & ReturnsB(24, iNo)
                End If
                sLine = sLine & "|"
            Case 4
                If Val(ReturnsB(25, iNo)) > 0 Then
                    sLine = sLine & "   Polynesian : " & ReturnsB(25, iNo)
                End If
                sLine = sLine & "|"
            Case 5
                If Val(ReturnsB(26, iNo)) > 0 Then
                    sLine = sLine & "   Asian : " & ReturnsB(26, iNo)
                End If
                sLine = sLine & "|"
            Case 6
                If Val(ReturnsB(27, iNo)) > 0 Then
                    sLine = sLine & "   Other : " & ReturnsB(27, iNo)
                End If
                sLine = sLine & "|"
        End Select
        If sLine = "" Then sLine = "|"
        getgenderlineB = sLine
    End Function
    '======================================================================================================
    Private Sub set_table(ByRef table As C1.C1PrintDocument.RenderTable, ByVal iWhich As Integer)
        Dim i As Integer

        If iWhich = 0 Then
            table.Columns.AddSome(9)
            table.Body.Rows.AddSome(1)

            table.Columns(0).WidthStr = "1.5in"
            table.Columns(1).WidthStr = "1.55in"
            table.Columns(2).WidthStr = "0.7in"
            table.Columns(3).WidthStr = "1.45in"
            table.Columns(4).WidthStr = "0.6in"
            table.Columns(5).WidthStr = "0.6in"
            table.Columns(6).WidthStr = "0.6in"
            table.Columns(7).WidthStr = "2.5in"
            table.Columns(8).WidthStr = "0.9in"

            ' Top-aligns the wide text columns and bottom-aligns the narrow ones in the first body
            ' row.
            For i = 0 To 8
                Select Case i
                    Case 0, 1, 3, 7
                        table.Body.Cell(0, i).StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Top
                    Case 2, 4, 5, 6, 8
                        table.Body.Cell(0, i).StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Bottom
                End Select
            Next

            table.StyleTableCell.BackColor = Color.White
            table.Body.StyleTableCell.Font = New Font("Arial", 8, FontStyle.Regular)
        ElseIf iWhich = 1 Then
            table.Columns.AddSome(7)
            table.Body.Rows.AddSome(1)

            table.Columns(0).WidthStr = "2.4in"
            table.Columns(1).WidthStr = "0.95in"
            table.Columns(2).WidthStr = "1.9in"
            table.Columns(3).WidthStr = "1.0in"
            table.Columns(4).WidthStr = "0.87in"
            table.Columns(5).WidthStr = "2.63in"
            table.Columns(6).WidthStr = "0.75in"

            ' Indices 7 and 8 match no Case here, so only the seven cells that exist in this
            ' layout are touched.
            For i = 0 To 8
                Select Case i
                    Case 0, 2, 5
                        table.Body.Cell(0, i).StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Top
                    Case 1, 3, 4, 6
                        table.Body.Cell(0, i).StyleTableCell.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Bottom
                End Select
            Next

            table.StyleTableCell.BackColor = Color.White
            table.Body.StyleTableCell.Font = New Font("Arial", 8, FontStyle.Regular)
        End If
    End Sub
    '======================================================================================================
    Private Sub calculate_numbers_of_units_taken()
        Dim ok As Boolean
        Dim sWhat1 As String
        Dim sWhat2 As String
        Dim nTot As Long
        Dim nAll As Long
        Dim percent As Single = 0
        Dim dt0 As DataTable
        Dim da0 As DORLERABase
        Dim dt1 As DataTable
        Dim da1 As DORLERABase
        Dim dt2 As DataTable
        Dim da2 As DORLERABase
        Dim dt3 As DataTable
        Dim da3 As DORLERABase
        Dim i0 As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim j1 As Integer
        Dim j2 As Integer
        '======================================================== for domestic students
        da0 = New DORLERABase
        ' Every query opens its own connection through a new DORLERABase, which is disposed once
        ' its rows have been walked.
        da0.OpenConnection()
        da0.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        da0.InitialiseCommand()
        da0.InitialiseDataAdapter()
        dt0 = New DataTable
        da0.FillDataTable(dt0)
        If dt0.Rows.Count > 0 Then
            For i0 = 0 To dt0.Rows.Count - 1
                da1 = New DORLERABase
                da1.OpenConnection()
                ' The course ID comes from column 1 of the Courses row, with single quotes doubled
                ' so that a quote in the value stays inside the SQL literal.
                da1.SQL = "Select * from [Course units] where [Course ID] = '" & Replace("" & dt0.Rows(i0).Item(1), "'", "''") _
                    & "' order by [Domain], [Code]"
                da1.InitialiseCommand()
                da1.InitialiseDataAdapter()
                dt1 = New DataTable
                da1.FillDataTable(dt1)
                If dt1.Rows.Count > 0 Then
                    For i1 = 0 To dt1.Rows.Count - 1
                        da2 = New DORLERABase
                        da2.OpenConnection()
                        da2.SQL = "SELECT * FROM [Student courses] where " _
                            & "[Course ID] = '" & Replace("" & dt1.Rows(i1).Item(1), "'", "''") & "'"
                        da2.InitialiseCommand()
                        da2.InitialiseDataAdapter()
                        dt2 = New DataTable
                        da2.FillDataTable(dt2)
                        If dt2.Rows.Count > 0 Then
                            For i2 = 0 To dt2.Rows.Count - 1
                                ok = False
                                sWhat2 = ""
                                da3 = New DORLERABase
                                da3.OpenConnection()
                                ' The student id from column 1 is inserted without quotes, so the
                                ' SQL treats it as a number. The unit code comes from column 2 of
                                ' the unit row.
                                da3.SQL = "SELECT [Result] FROM [Results] where " _
                                    & "[Student Id] = " & dt2.Rows(i2).Item(1) _
                                    & " and [Code] = '" & Replace("" & dt1.Rows(i1).Item(2), "'", "''") & "'"
                                da3.InitialiseCommand()
                                da3.InitialiseDataAdapter()
                                dt3 = New DataTable
                                da3.FillDataTable(dt3)
                                ' A stored result of "X" counts as withdrawn and leaves ok False,
                                ' so the student is excluded. Having no result row at all still
                                ' counts as enrolled, with an empty result.
                                If dt3.Rows.Count > 0 Then
                                    If "" & dt3.Rows(0).Item(0) <> "X" Then
                                        ok = True       ' only if not withdrawn
                                        sWhat2 = "" & dt3.Rows(0).Item(0)
                                    End If
                                Else
                                    ok = True
                                End If
                                dt3.Dispose()
                                da3.Dispose()

                                ' The appended space means an empty or null field still gives a
                                ' one-character string. That character is not "M", so the student
                                ' falls into the non-Maori count.
                                sWhat1 = sLeft("" & dt2.Rows(i2).Item(6) & " ", 1)
                                If sWhat1 = "M" Then
                                    j2 = 1  ' give Maori counts
                                Else
                                    j2 = 2  ' give Non-Maori counts
                                End If
                                ' The group index j1 runs from 0 to 4 and the flag index j2 is 1
                                ' or 2. Together they give column 3*j1+j2 (1 to 14), group total
                                ' 3*j1+3 (3, 6, 9, 12, 15) and flag totals 15+j2 (16, 17), with 18
                                ' as the grand total. Example: an Asian student flagged "M" has
                                ' j1=3 and j2=1, which updates columns 10, 12, 16 and 18.
                                Select Case eth("" & dt2.Rows(i2).Item(7))
                                    Case "European"
                                        j1 = 0  ' give European counts
                                    ' Several spellings of the Maori label all map to the same
                                    ' group. Any value not listed falls to group 4.
                                    Case "Māori", "Maori", "MÄori", "MÄ" _
                                        & ChrW(129) & "ori"
                                        j1 = 1  ' give Maori counts
                                    Case "Pasfika", "Polynesian"
                                        j1 = 2  ' give Pasifika counts
                                    Case "Asian"
                                        j1 = 3  ' give Asian counts
                                    Case Else
                                        j1 = 4  ' give "Other" counts
                                End Select

                                If sWhat2 <> "X" Then
                                    If ok Then
                                        ' Val of a blank cell is 0, so the first increment writes
                                        ' "1". The result is written back as text.
                                        grdHold2.Cell(3, 3 * j1 + j2).Text = "" & Val(grdHold2.Cell(3, 3 * j1 + j2).Text) + 1
                                        grdHold2.Cell(3, 3 * j1 + 3).Text = "" & Val(grdHold2.Cell(3, 3 * j1 + 3).Text) + 1
                                        grdHold2.Cell(3, 15 + j2).Text = "" & Val(grdHold2.Cell(3, 15 + j2).Text) + 1
                                        grdHold2.Cell(3, 18).Text = "" & Val(grdHold2.Cell(3, 18).Text) + 1

                                    End If
                                    If ok And (sWhat2 = "A" Or sWhat2 = "M") Then
                                        grdHold2.Cell(4, 3 * j1 + j2).Text = "" & Val(grdHold2.Cell(4, 3 * j1 + j2).Text) + 1
                                        grdHold2.Cell(4, 3 * j1 + 3).Text = "" & Val(grdHold2.Cell(4, 3 * j1 + 3).Text) + 1
                                        grdHold2.Cell(4, 15 + j2).Text = "" & Val(grdHold2.Cell(4, 15 + j2).Text) + 1
                                        grdHold2.Cell(4, 18).Text = "" & Val(grdHold2.Cell(4, 18).Text) + 1
                                    End If
                                End If
                            Next
                        End If
                        dt2.Dispose()
                        da2.Dispose()
                    Next    ' next unit of study
                End If
                dt1.Dispose()
                da1.Dispose()
            Next    ' next course
        End If
        dt0.Dispose()
        da0.Dispose()
        ' Percentage of rows 4 over 3 for columns 1 to 18, shown only when row 4 is above zero.
        ' Every row 4 increment comes with a row 3 increment, so row 3 is at least as large here.
        ' Example: 3 of 8 gives "37.5". A column with no completions keeps whatever text row 5
        ' already held.
        For i0 = 1 To 18
            nTot = Val(grdHold2.Cell(4, i0).Text)
            nAll = Val(grdHold2.Cell(3, i0).Text)
            If nTot > 0 Then
                percent = 100 * nTot / nAll
                grdHold2.Cell(5, i0).Text = Format(percent, "##0.0")

            End If
        Next
    End Sub
    '======================================================================================================
    Private Sub calculate_numbers_of_others_taken()
        Dim ok As Boolean
        Dim sWhat As String
        Dim sWhat1 As String
        Dim sWhat2 As String
        Dim nTot As Long
        Dim nAll As Long
        Dim percent As Single = 0
        Dim dt0 As DataTable
        Dim da0 As DORLERABase
        Dim dt1 As DataTable
        Dim da1 As DORLERABase
        Dim dt2 As DataTable
        Dim da2 As DORLERABase
        Dim dt3 As DataTable
        Dim da3 As DORLERABase
        Dim i0 As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim j1 As Integer
        Dim j2 As Integer
        '======================================================== for domestic students
        da0 = New DORLERABase
        da0.OpenConnection()
        da0.SQL = "Select * from [Courses] where [Type] = 0 order by [Title], [Code]"
        da0.InitialiseCommand()
        da0.InitialiseDataAdapter()
        dt0 = New DataTable
        da0.FillDataTable(dt0)
        If dt0.Rows.Count > 0 Then
            For i0 = 0 To dt0.Rows.Count - 1
                da1 = New DORLERABase
                da1.OpenConnection()
                ' Assessments are found by the course ID from column 1 of the Courses row. Each
                ' assessment's column 1 then selects the enrolled students.
                da1.SQL = "Select * from [Course assessments] where [Course ID] = '" & Replace("" & dt0.Rows(i0).Item(1), "'", "''") _
                    & "' order by [Course ID]"
                da1.InitialiseCommand()
                da1.InitialiseDataAdapter()
                dt1 = New DataTable
                da1.FillDataTable(dt1)
                If dt1.Rows.Count > 0 Then
                    For i1 = 0 To dt1.Rows.Count - 1
                        da2 = New DORLERABase
                        da2.OpenConnection()
                        da2.SQL = "SELECT * FROM [Student courses] where " _
                            & "[Course ID] = '" & Replace("" & dt1.Rows(i1).Item(1), "'", "''") & "'"
                        da2.InitialiseCommand()
                        da2.InitialiseDataAdapter()
                        dt2 = New DataTable
                        da2.FillDataTable(dt2)
                        If dt2.Rows.Count > 0 Then
                            For i2 = 0 To dt2.Rows.Count - 1
                                ok = False
                                sWhat = ""
                                da3 = New DORLERABase
                                da3.OpenConnection()
                                da3.SQL = "SELECT [Result] FROM [Results] where " _
                                    & "[Student Id] = " & dt2.Rows(i2).Item(1) _
                                    & " and [Code] = '" & Replace("" & dt1.Rows(i1).Item(3), "'", "''") & "'"
                                da3.InitialiseCommand()
                                da3.InitialiseDataAdapter()
                                dt3 = New DataTable
                                da3.FillDataTable(dt3)
                                ' As with units, "X" excludes the student, and a missing result
                                ' row still counts as enrolled.
                                If dt3.Rows.Count > 0 Then
                                    If "" & dt3.Rows(0).Item(0) <> "X" Then
                                        ok = True       ' only if not withdrawn
                                        sWhat = "" & dt3.Rows(0).Item(0)
                                    End If
                                Else
                                    ok = True
                                End If
                                dt3.Dispose()
                                da3.Dispose()

                                sWhat1 = sLeft("" & dt2.Rows(i2).Item(6) & " ", 1)
                                If sWhat1 = "M" Then
                                    j2 = 1  ' give Maori counts
                                Else
                                    j2 = 2  ' give Non-Maori counts
                                End If
                                Select Case eth("" & dt2.Rows(i2).Item(7))
                                    Case "European"
                                        j1 = 0  ' give European counts
                                    Case "Māori", "Maori", "MÄori", "MÄ" _
                                        & ChrW(129) & "ori"
                                        j1 = 1  ' give Maori counts
                                    Case "Pasfika", "Polynesian"
                                        j1 = 2  ' give Pasifika counts
                                    Case "Asian"
                                        j1 = 3  ' give Asian counts
                                    Case Else
                                        j1 = 4  ' give "Other" counts
                                End Select

                                ' Enrolment is counted for every student not marked "X", whatever
                                ' result they have.
                                If ok Then
                                    grdHold2.Cell(6, 3 * j1 + j2).Text = "" & Val(grdHold2.Cell(6, 3 * j1 + j2).Text) + 1
                                    grdHold2.Cell(6, 3 * j1 + 3).Text = "" & Val(grdHold2.Cell(6, 3 * j1 + 3).Text) + 1
                                    grdHold2.Cell(6, 15 + j2).Text = "" & Val(grdHold2.Cell(6, 15 + j2).Text) + 1
                                    grdHold2.Cell(6, 18).Text = "" & Val(grdHold2.Cell(6, 18).Text) + 1
                                End If
                                ' Only a result of exactly "Y" counts towards row 7.
                                If ok And sWhat = "Y" Then
                                    grdHold2.Cell(7, 3 * j1 + j2).Text = "" & Val(grdHold2.Cell(7, 3 * j1 + j2).Text) + 1
                                    grdHold2.Cell(7, 3 * j1 + 3).Text = "" & Val(grdHold2.Cell(7, 3 * j1 + 3).Text) + 1
                                    grdHold2.Cell(7, 15 + j2).Text = "" & Val(grdHold2.Cell(7, 15 + j2).Text) + 1
                                    grdHold2.Cell(7, 18).Text = "" & Val(grdHold2.Cell(7, 18).Text) + 1
                                End If
                            Next
                        End If
                        dt2.Dispose()
                        da2.Dispose()
                    Next    ' next unit of study
                End If
                dt1.Dispose()
                da1.Dispose()
            Next    ' next course
        End If
        dt0.Dispose()
        da0.Dispose()
        ' Example: 2 "Y" results out of 5 enrolled give "40.0" in row 8.
        For i0 = 1 To 18
            nTot = Val(grdHold2.Cell(7, i0).Text)
            nAll = Val(grdHold2.Cell(6, i0).Text)
            If nTot > 0 Then
                percent = 100 * nTot / nAll
                grdHold2.Cell(8, i0).Text = Format(percent, "##0.0")
            End If
        Next
    End Sub
    '======================================================================================================
    Private Sub combine_the_results()
        Dim i As Integer
        Dim nTot As Long
        Dim nAll As Long
        Dim nPer As Single = 0
        For i = 1 To 18
            nAll = Val(grdHold2.Cell(3, i).Text) + Val(grdHold2.Cell(6, i).Text)
            grdHold2.Cell(9, i).Text = "" & nAll
            nTot = Val(grdHold2.Cell(4, i).Text) + Val(grdHold2.Cell(7, i).Text)
            grdHold2.Cell(10, i).Text = "" & nTot
            ' No percentage is written when nothing was completed, which also avoids dividing by a
            ' zero enrolment.
            If nTot > 0 Then
                nPer = 100 * nTot / nAll
                grdHold2.Cell(11, i).Text = Format(nPer, "##0.0")
            End If
        Next
    End Sub
    '======================================================================================================
    Private Sub accumulate_CTotals()
        Dim i As Integer
        Dim s As String
        Dim n As Integer

        For i = 0 To 20
            cTotalsC(i) = 0
        Next i
        For i = 0 To 7
            sHigh(i) = ""
        Next i
        s = get_default("High_level_costs")
        If s <> "" Then
            ' The trailing pipe ends the last field, so the loop below also reads it. This also
            ' makes the n > 0 test below always pass.
            s = s + "|"
            n = InStr(s, "|")
            If n > 0 Then
                cTotalsC(7) = cTot1
                s = sRight(s, Len(s) - n)
            End If
            ' Example: "a|10|20" becomes "a|10|20|". "a" is dropped, cTotalsC(8)=10 and
            ' cTotalsC(9)=20, and once the text runs out no pipe is found, so the remaining
            ' entries stay 0. Non-numeric fields give 0 through Val.
            For i = 0 To 7
                n = InStr(s, "|")
                If n > 0 Then
                    cTotalsC(8 + i) = Val(sLeft(s, n - 1))
                    s = sRight(s, Len(s) - n)
                End If
            Next i
        End If
    End Sub
    '================================================================================================
End Class
