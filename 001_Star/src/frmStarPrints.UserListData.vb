' Turns a numeric field code and one database row into a single text value for the form's printed
' reports, all through one function, sKidata. Simple codes copy or reformat a column of objrow.
' Codes 111–117 and 208–218 run nested queries over the enrolment, unit, assessment and result
' tables and return counts, joined course names or percentages. Codes 219 and 220 scan an export
' CSV file for a line that matches the row. Every query follows the same sequence on a fresh
' DORLERABase (OpenConnection, SQL, InitialiseCommand, InitialiseDataAdapter, FillDataTable), and
' each is disposed inside its own branch. Outside the function it reads Style1, sCMPath and
' sApppath and calls the helpers sLeft, sRight and sTidy.
Option Strict Off
Option Explicit On
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Ionic.Zip
Imports System.Data.OleDb

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the value for ifield as a String held in an Object, and the empty string for any
    ''' code that no Case lists. In the query branches, objrow(1) serves as a course ID for codes
    ''' 111–117 and as a numeric student ID for codes 208–218, so each code range needs the matching
    ''' kind of row.
    ''' </summary>
    Private Function sKidata(ByVal ifield As Integer, ByVal objrow As DataRow, ByVal lKidrec As Long) As Object
        Dim objKidR As Object
        ' iJn, iJt and iTm are counters whose meaning changes from Case to Case, and iSb, iAn and
        ' iJs are loop indexes. In the CSV cases iJn also holds the file number. sCMPointer
        ' likewise holds column 40 text, the accumulated course names or the current CSV line,
        ' depending on the Case.
        Dim iJn, iJt, iSb, iTm, iAn, iJs As Integer
        Dim sField As String
        Dim sDOB As String
        Dim v As Integer
        Dim sCMPointer As String
        Dim sIDList As String
        ' These handles serve the queries. In the 208–218 cases up to three are alive at once,
        ' while the outer enrolment table is still being looped over.
        Dim DORLERA1, DORLERA2, DORLERA3, DORLERA4, DORLERA5, DORLERA6, DORLERA7, DORLERA8 As DORLERABase

        ' The empty string is the default result. It is kept when ifield matches no Case and when
        ' the CSV cases find nothing or are switched off by the path setting.
        objKidR = ""

        sDOB = ""
        ' Holds enrolled student IDs as "|12|40|", with a bar on both sides of each ID, so a
        ' lookup for "|4|" cannot match inside "|40|".
        sIDList = "|"
        iJn = 0
        iJt = 0
        iSb = 0
        sCMPointer = ""
        Select Case ifield
            Case 101
                objKidR = "" & objrow(2)
            Case 102
                objKidR = "" & objrow(1)
            Case 103
                objKidR = "" & objrow(3)
                ' A value of "0" in column 3 prints as "Yes"; any other text, including an empty
                ' field, prints "No".
                If objKidR = "0" Then
                    objKidR = "Yes"
                Else
                    objKidR = "No"
                End If
            Case 104
                objKidR = "" & objrow(4).ToString
                ' Only text that IsDate accepts is rewritten as day/month/year. Anything else,
                ' such as an empty field, is returned as it stands.
                If IsDate(objKidR) Then
                    objKidR = Format(CDate(objKidR), "dd/MM/yyyy")
                End If
            Case 105
                objKidR = "" & objrow(5)
                If IsDate(objKidR) Then
                    objKidR = Format(CDate(objKidR), "dd/MM/yyyy")
                End If
            Case 106
                objKidR = "" & objrow(6).ToString
            Case 107
                objKidR = "" & objrow(7)
            Case 108
                ' Val reads only the leading number, so a blank or non-numeric field formats as 0
                ' with Style1.
                objKidR = Format(Val("" & objrow(8)), Style1)
            Case 109
                Dim nSum As Single = 0
                ' Adds the eight columns 9 through 16; through Val, a blank column adds 0.
                For iSb = 0 To 7
                    nSum += Val("" & objrow(9 + iSb))
                Next iSb
                objKidR = Format(nSum, Style1)
            Case 110
                Dim nFees As Single = 0
                Dim nScholarship As Single = 0
                nFees = Val("" & objrow(8))
                ' The number before the first bar in column 40 is subtracted from column 8. If
                ' there is no bar, nothing is subtracted. Example: fees 1200 and a column 40 of
                ' "300|..." give 1200 − 300 = 900 before Style1 formatting.
                sCMPointer = "" & objrow(40)
                v = InStr(sCMPointer, "|")
                If v > 0 Then
                    nScholarship = Val(sLeft(sCMPointer, v - 1))
                End If
                objKidR = Format(nFees - nScholarship, Style1)

            ' Unit statistics for course objrow(1): 111 gives enrolled students, 112 expected unit
            ' results, 113 results of E, M or A, and 114 the 113 count as a percentage of the 112
            ' count.
            Case 111, 112, 113, 114
                iJt = 0
                iJn = 0
                Dim sSQL As String
                DORLERA1 = New DORLERABase
                DORLERA1.OpenConnection()
                ' Quotes in the course ID are doubled so the value stays inside the SQL string
                ' literal.
                sSQL = "Select * from [Student courses] where [Course ID] = '" & Replace("" & objrow(1), "'", "''") & "'"
                DORLERA1.SQL = sSQL
                DORLERA1.InitialiseCommand()
                DORLERA1.InitialiseDataAdapter()
                Dim dt2 As DataTable = New DataTable
                DORLERA1.FillDataTable(dt2)
                ' The row count goes through a string and back to Integer by implicit conversion.
                ' It is both the enrolled-student total and the student side of the slot grid
                ' below.
                iTm = "" & dt2.Rows.Count.ToString
                For iSb = 0 To iTm - 1
                    ' Column 1 of each enrolment row is the student ID. Val normalises it, so
                    ' "007" and "7" give the same key "7".
                    sIDList = sIDList & Val("" & dt2.Rows(iSb)(1)).ToString & "|"
                Next iSb
                dt2.Dispose()
                DORLERA1.Dispose()
                If ifield = 112 Or ifield = 113 Or ifield = 114 Then
                    DORLERA2 = New DORLERABase
                    DORLERA2.OpenConnection()
                    sSQL = "Select * from [Course units] where [Course ID] = '" & Replace("" & objrow(1), "'", "''") & "'"
                    DORLERA2.SQL = sSQL
                    DORLERA2.InitialiseCommand()
                    DORLERA2.InitialiseDataAdapter()
                    Dim dt3 As DataTable = New DataTable
                    DORLERA2.FillDataTable(dt3)
                    If dt3.Rows.Count > 0 Then
                        ' Starts from every enrolled student having one result slot in every unit;
                        ' each "X" result below removes a slot. Example: 10 students and 3 units
                        ' give 30.
                        iJn = iTm * dt3.Rows.Count
                        For iSb = 0 To dt3.Rows.Count - 1
                            DORLERA3 = New DORLERABase
                            DORLERA3.OpenConnection()
                            ' Results are matched to the unit by the code in its column 2. The SQL
                            ' drops rows with a Student ID of 0 or less, and sIDList then drops
                            ' students not enrolled in this course.
                            sSQL = "Select [Result],[Student ID] from [Results] where [Code] = '" & Replace("" & dt3.Rows(iSb)(2), "'", "''") & "' and [Student ID] > 0"
                            DORLERA3.SQL = sSQL
                            DORLERA3.InitialiseCommand()
                            DORLERA3.InitialiseDataAdapter()
                            Dim dt4 As DataTable = New DataTable
                            DORLERA3.FillDataTable(dt4)
                            If dt4.Rows.Count > 0 Then
                                For iAn = 0 To dt4.Rows.Count - 1
                                    If InStr(sIDList, "|" & Val("" & dt4.Rows(iAn)(1)).ToString & "|") > 0 Then
                                        ' X removes a slot, while E, M or A adds to the count. Any
                                        ' other result stays in the slots without adding, so it
                                        ' lowers the percentage. Example: 30 slots, 2 X and 14
                                        ' E/M/A give 28 and 14, so code 114 shows 100 × 14 / 28 =
                                        ' 50 before formatting.
                                        If "" & dt4.Rows(iAn)(0) = "X" Then
                                            iJn -= 1
                                        ElseIf "" & dt4.Rows(iAn)(0) = "E" Or "" & dt4.Rows(iAn)(0) = "M" Or "" & dt4.Rows(iAn)(0) = "A" Then
                                            iJt += 1
                                        End If
                                    End If
                                Next
                            End If
                            dt4.Dispose()
                            DORLERA3.Dispose()
                        Next iSb
                    End If
                    dt3.Dispose()
                    DORLERA2.Dispose()
                End If
                If ifield = 111 Then
                    objKidR = iTm.ToString
                ElseIf ifield = 112 Then
                    objKidR = iJn.ToString
                ElseIf ifield = 113 Then
                    objKidR = iJt.ToString
                ElseIf ifield = 114 Then
                    ' With no slots the percentage is the literal "0.00", which also avoids a
                    ' division by zero.
                    If iJn = 0 Then
                        objKidR = "0.00"
                    Else
                        objKidR = Format(100 * iJt / iJn, Style1)
                    End If
                End If

            ' Same tally as codes 111–114, but over the course's assessments. Results are matched
            ' by the code in assessment column 3, and "Y" is counted instead of E, M or A. 115
            ' gives slots, 116 Y results and 117 the percentage.
            Case 115, 116, 117 ' assessment
                iJn = 0
                iJt = 0
                Dim sSQL As String
                DORLERA2 = New DORLERABase
                DORLERA2.OpenConnection()
                sSQL = "Select * from [Student courses] where [Course ID] = '" & Replace("" & objrow(1), "'", "''") & "'"
                DORLERA2.SQL = sSQL
                DORLERA2.InitialiseCommand()
                DORLERA2.InitialiseDataAdapter()
                Dim dt2 As DataTable = New DataTable
                DORLERA2.FillDataTable(dt2)
                iTm = "" & dt2.Rows.Count.ToString
                For iSb = 0 To iTm - 1
                    sIDList = sIDList & Val("" & dt2.Rows(iSb)(1)).ToString & "|"
                Next iSb
                dt2.Dispose()
                DORLERA2.Dispose()
                If ifield = 115 Or ifield = 116 Or ifield = 117 Then
                    DORLERA3 = New DORLERABase
                    DORLERA3.OpenConnection()
                    sSQL = "Select * from [Course Assessments] where [Course ID] = '" & Replace("" & objrow(1), "'", "''") & "'"
                    DORLERA3.SQL = sSQL
                    DORLERA3.InitialiseCommand()
                    DORLERA3.InitialiseDataAdapter()
                    Dim dt3 As DataTable = New DataTable
                    DORLERA3.FillDataTable(dt3)
                    If dt3.Rows.Count > 0 Then
                        ' Slots are enrolled students times assessments, reduced by one for each X
                        ' result found below.
                        iJn = iTm * dt3.Rows.Count
                        For iSb = 0 To dt3.Rows.Count - 1
                            DORLERA4 = New DORLERABase
                            DORLERA4.OpenConnection()
                            sSQL = "Select [Result],[Student ID] from [Results] where [Code] = '" & Replace("" & dt3.Rows(iSb)(3), "'", "''") & "' and [Student ID] > 0"
                            DORLERA4.SQL = sSQL
                            DORLERA4.InitialiseCommand()
                            DORLERA4.InitialiseDataAdapter()
                            Dim dt4 As DataTable = New DataTable
                            DORLERA4.FillDataTable(dt4)
                            If dt4.Rows.Count > 0 Then
                                For iAn = 0 To dt4.Rows.Count - 1
                                    If InStr(sIDList, "|" & Val("" & dt4.Rows(iAn)(1)).ToString & "|") > 0 Then
                                        If "" & dt4.Rows(iAn)(0) = "X" Then
                                            iJn -= 1
                                        ElseIf "" & dt4.Rows(iAn)(0) = "Y" Then
                                            iJt += 1
                                        End If
                                    End If
                                Next
                            End If
                            dt4.Dispose()
                            DORLERA4.Dispose()
                        Next iSb
                    End If
                    dt3.Dispose()
                    DORLERA3.Dispose()
                End If

                If ifield = 115 Then
                    objKidR = iJn.ToString
                ElseIf ifield = 116 Then
                    objKidR = iJt.ToString
                ElseIf ifield = 117 Then
                    If iJn = 0 Then
                        objKidR = "0.00"
                    Else
                        objKidR = Format(100 * iJt / iJn, Style1)
                    End If
                End If

            ' Codes 199 and 299 return a single space rather than an empty string.
            Case 199
                objKidR = " "

            ' Codes 201–207 copy columns 3 through 9 of the row as text.
            Case 201
                objKidR = "" & objrow(3)
            Case 202
                objKidR = "" & objrow(4)
            Case 203
                objKidR = "" & objrow(5)
            Case 204
                objKidR = "" & objrow(6)
            Case 205
                objKidR = "" & objrow(7)
            Case 206
                objKidR = "" & objrow(8)
            Case 207
                objKidR = "" & objrow(9)
            ' Per-student statistics across all courses of student ID Val(objrow(1)). 208 gives
            ' course names and 209 the course count. 210 gives units less X results and 211 the
            ' units with E/M/A. 212 sums column 5 over units with a non-X result, 213 sums it over
            ' E/M/A units, and 214 gives 213 as a percentage of 212.
            Case 208, 209, 210, 211, 212, 213, 214
                iJn = 0
                iJt = 0
                Dim sSQL As String
                DORLERA1 = New DORLERABase
                DORLERA1.OpenConnection()

                sSQL = "Select * from [Student courses] where [Student ID] = " & Val("" & objrow(1))
                DORLERA1.SQL = sSQL
                DORLERA1.InitialiseCommand()
                DORLERA1.InitialiseDataAdapter()
                Dim dt2 As DataTable = New DataTable
                DORLERA1.FillDataTable(dt2)
                ' Code 209 needs only the enrolment count, so it skips the per-course loop.
                If ifield = 209 Then
                    iJt = "" & dt2.Rows.Count
                Else
                    If dt2.Rows.Count > 0 Then
                        For iJs = 0 To dt2.Rows.Count - 1
                            ' Column 2 of the enrolment row is the course code, used for both the
                            ' name lookup and the unit lookup.
                            If ifield = 208 Then
                                DORLERA2 = New DORLERABase
                                DORLERA2.OpenConnection()
                                sSQL = "Select * from [Courses] where [Code] = '" & Replace("" & dt2.Rows(iJs)(2), "'", "''") & "'"
                                DORLERA2.SQL = sSQL
                                DORLERA2.InitialiseCommand()
                                DORLERA2.InitialiseDataAdapter()
                                Dim dt5 As DataTable = New DataTable
                                DORLERA2.FillDataTable(dt5)
                                If dt5.Rows.Count > 0 Then
                                    If sCMPointer <> "" Then
                                        sCMPointer += vbCrLf
                                    End If
                                    ' Takes column 2 of the first matching course row and joins
                                    ' names with CRLF, so each course prints on its own line. An
                                    ' enrolment with no matching course adds nothing.
                                    sCMPointer = sCMPointer & dt5.Rows(0)(2)
                                    dt5.Dispose()
                                    DORLERA2.Dispose()
                                End If
                                dt5.Dispose()
                                DORLERA2.Dispose()

                            Else ' Units and Results
                                DORLERA3 = New DORLERABase
                                DORLERA3.OpenConnection()
                                sSQL = "Select * from [Course units] where [Course ID] = '" & Replace("" & dt2.Rows(iJs)(2), "'", "''") & "'"
                                DORLERA3.SQL = sSQL
                                DORLERA3.InitialiseCommand()
                                DORLERA3.InitialiseDataAdapter()
                                Dim dt4 As DataTable = New DataTable
                                DORLERA3.FillDataTable(dt4)
                                If dt4.Rows.Count > 0 Then
                                    For iAn = 0 To dt4.Rows.Count - 1
                                        ' Every unit counts toward code 210, whether or not the
                                        ' student has a result for it.
                                        iJt = iJt + 1
                                        DORLERA4 = New DORLERABase
                                        DORLERA4.OpenConnection()
                                        ' Only the first result row for this student and unit is
                                        ' examined.
                                        sSQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & objrow(1)) & " and [Code] = '" & Replace("" & dt4.Rows(iAn)(2), "'", "''") & "'"
                                        DORLERA4.SQL = sSQL
                                        DORLERA4.InitialiseCommand()
                                        DORLERA4.InitialiseDataAdapter()
                                        Dim dt6 As DataTable = New DataTable
                                        DORLERA4.FillDataTable(dt6)
                                        If dt6.Rows.Count > 0 Then
                                            ' An X takes the unit off the 210 count and, by
                                            ' skipping the Else branch, leaves it out of every
                                            ' column-5 total.
                                            If "" & dt6.Rows(0)(0) = "X" Then
                                                If ifield = 210 Then
                                                    iJt -= 1
                                                End If
                                            Else
                                                ' Any non-X result, including one other than E, M or
                                                ' A, adds column 5 to the 212/214 denominator. Units
                                                ' with no result row add nothing here.
                                                If ifield = 212 Or ifield = 214 Then
                                                    iTm += dt4.Rows(iAn)(5)
                                                End If
                                                ' An E, M or A result adds one unit for code 211, or
                                                ' adds column 5 to the 213/214 numerator. Example:
                                                ' units worth 4 (E), 6 (N) and 3 (X) give iTm 10 and
                                                ' iJn 4, so code 214 shows 40 before formatting.
                                                If "" & dt6.Rows(0)(0) = "E" Or "" & dt6.Rows(0)(0) = "M" Or "" & dt6.Rows(0)(0) = "A" Then
                                                    If ifield = 211 Then
                                                        iTm += 1
                                                    ElseIf ifield = 213 Or ifield = 214 Then
                                                        iJn += dt4.Rows(iAn)(5)
                                                    End If
                                                End If 'e, m or a
                                            End If 'X
                                        End If 'dt6.rows count > 0
                                        dt6.Dispose()
                                        DORLERA4.Dispose()
                                    Next iAn
                                End If 'dt4.rows.count > 0
                                dt4.Dispose()
                                DORLERA3.Dispose()
                            End If  'courses or units
                        Next iJs
                    End If 'dt2.Rows count > 0 then

                End If
                ' Each code reports the one counter its path fed. iTm is not reset in this Case,
                ' but as a plain local it starts at zero on every call.
                If ifield = 208 Then
                    objKidR = sCMPointer
                ElseIf ifield = 209 Then
                    objKidR = iJt.ToString
                ElseIf ifield = 210 Then
                    objKidR = iJt.ToString
                ElseIf ifield = 211 Then
                    objKidR = iTm.ToString
                ElseIf ifield = 212 Then
                    objKidR = iTm.ToString
                ElseIf ifield = 213 Then
                    objKidR = iJn.ToString
                Else
                    ' Code 214 returns "0.00" when no column-5 total was collected.
                    If iTm = 0 Then
                        objKidR = "0.00"
                    Else
                        objKidR = Format(100 * iJn / iTm, Style1)
                    End If
                End If
                dt2.Dispose()
                DORLERA1.Dispose()

            ' Per-student assessment statistics: 215 gives course names as for 208, 216
            ' assessments less X results, 217 Y results, and 218 the 217 count as a percentage of
            ' the 216 count.
            Case 215, 216, 217, 218
                iJt = 0
                ' iJt and iTm are reset because this Case reads them as totals.
                iTm = 0
                Dim sSQL As String
                DORLERA5 = New DORLERABase
                DORLERA5.OpenConnection()
                sSQL = "Select * from [Student courses] where [Student ID] = " & Val("" & objrow(1))
                DORLERA5.SQL = sSQL
                DORLERA5.InitialiseCommand()
                DORLERA5.InitialiseDataAdapter()
                Dim dt2 As DataTable = New DataTable
                DORLERA5.FillDataTable(dt2)
                If dt2.Rows.Count > 0 Then
                    For iJs = 0 To dt2.Rows.Count - 1
                        If ifield = 215 Then
                            DORLERA6 = New DORLERABase
                            DORLERA6.OpenConnection()
                            sSQL = "Select * from [Courses] where [Code] = '" & Replace("" & dt2.Rows(iJs)(2), "'", "''") & "'"
                            DORLERA6.SQL = sSQL
                            DORLERA6.InitialiseCommand()
                            DORLERA6.InitialiseDataAdapter()
                            Dim dt5 As DataTable = New DataTable
                            DORLERA6.FillDataTable(dt5)
                            If dt5.Rows.Count > 0 Then
                                If sCMPointer <> "" Then
                                    sCMPointer += vbCrLf
                                End If
                                sCMPointer = sCMPointer & dt5.Rows(0)(2)
                                dt5.Dispose()
                                DORLERA6.Dispose()
                            End If
                            dt5.Dispose()
                            DORLERA6.Dispose()

                        Else ' Units and Results
                            DORLERA7 = New DORLERABase
                            DORLERA7.OpenConnection()
                            sSQL = "Select * from [Course Assessments] where [Course ID] = '" & Replace("" & dt2.Rows(iJs)(2), "'", "''") & "'"
                            DORLERA7.SQL = sSQL
                            DORLERA7.InitialiseCommand()
                            DORLERA7.InitialiseDataAdapter()
                            Dim dt4 As DataTable = New DataTable
                            DORLERA7.FillDataTable(dt4)
                            If dt4.Rows.Count > 0 Then
                                ' iJn is only the loop index here; none of these codes reports it.
                                For iJn = 0 To dt4.Rows.Count - 1
                                    iJt = iJt + 1
                                    DORLERA8 = New DORLERABase
                                    DORLERA8.OpenConnection()
                                    ' The result is matched by student and by the assessment code
                                    ' in column 3, and only its first row is read.
                                    sSQL = "Select [Result] from [Results] where [Student ID] = " & Val("" & objrow(1)) & " and [Code] = '" & Replace("" & dt4.Rows(iJn)(3), "'", "''") & "'"
                                    DORLERA8.SQL = sSQL
                                    DORLERA8.InitialiseCommand()
                                    DORLERA8.InitialiseDataAdapter()
                                    Dim dt6 As DataTable = New DataTable
                                    DORLERA8.FillDataTable(dt6)
                                    If dt6.Rows.Count > 0 Then
                                        ' An X takes the assessment off the count, and a Y adds
                                        ' one to iTm. Any other value, or a missing result, leaves
                                        ' the assessment counted with no Y. Example: 5 assessments
                                        ' with 1 X and 2 Y give 216 = 4, 217 = 2 and 218 = 50.
                                        If "" & dt6.Rows(0)(0) = "X" Then
                                            iJt -= 1
                                        ElseIf "" & dt6.Rows(0)(0) = "Y" Then
                                            iTm += 1
                                        End If 'X
                                    End If 'dt6.rows count > 0
                                    dt6.Dispose()
                                    DORLERA8.Dispose()
                                Next iJn
                            End If 'dt4.rows.count > 0
                            dt4.Dispose()
                            DORLERA7.Dispose()
                        End If  'courses or units
                    Next iJs


                End If
                If ifield = 215 Then
                    objKidR = sCMPointer
                ElseIf ifield = 216 Then
                    objKidR = iJt.ToString
                ElseIf ifield = 217 Then
                    objKidR = iTm.ToString
                Else
                    ' Returns "0.00" when no assessments remain after X results are removed.
                    If iJt = 0 Then
                        objKidR = "0.00"
                    Else
                        objKidR = Format(100 * iTm / iJt, Style1)
                    End If
                End If
                dt2.Dispose()
                DORLERA5.Dispose()
            ' Returns the 19th (code 219) or 23rd (code 220) comma-separated field of a matching
            ' "S" line in the export CSV file. The file is read only when sCMPath names one of the
            ' two accepted systems.
            Case 219, 220
                Dim bIsKamar As Boolean
                ' An empty sCMPath, or either opt-out value, skips the lookup and keeps the
                ' empty-string result.
                If Not sCMPath = "" And Not sCMPath = "Not using CM" And Not sCMPath = "Neither" Then
                    ' If the export file is absent, the user is shown a message and the result
                    ' stays empty.
                    If sCMPath = "KAMAR" Or sCMPath = "The Edge" Then
                        'Read with KAMAR record where ID marches IDNo
                        If Dir(sApppath & "\selbetor.csv", vbNormal) = "" Then
                            MsgBox("You have indicated that you are using KAMAR or The Edge or PCSchool as your Student Management System but the export file 'selbetor.csv' cannot be found.")
                        Else
                            ' The file number from FreeFile is kept in iJn, and both exits shown
                            ' close it before the function leaves this Case.
                            iJn = FreeFile()
                            FileOpen(iJn, sApppath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                            Do While EOF(iJn) = False
                                sCMPointer = LineInput(iJn)
                                ' A trailing comma is added so the last field ends with a comma
                                ' like every other field, which the field walk below relies on.
                                sCMPointer = sCMPointer & ","
                                sCMPointer = sTidy(sCMPointer)
                                ' Padding with two spaces ensures sField has two characters even
                                ' for a line shorter than that.
                                sField = sLeft(sCMPointer + "  ", 2)
                                ' A line matches when the text of objrow(8) is a whole
                                ' comma-separated field of it, not only the ID field. Reading goes
                                ' on after a match, so the last matching "S" line supplies the value.
                                If "" & objrow(8) <> "" AndAlso InStr("," & sCMPointer, "," & objrow(8) & ",") > 0 Then
                                    ' A matching line must start with one of six recognised
                                    ' two-character record prefixes. Any other start is taken as
                                    ' an unsupported file layout.
                                    If sField = "ï»" Or sField = "H," Or sField = "S," Or sField = "R," Or sField = "M," Or sField = "F," Then
                                        bIsKamar = True
                                    Else
                                        bIsKamar = False
                                    End If
                                    ' This stops the whole scan and returns the value an earlier
                                    ' "S" line already set, or the empty string if none did.
                                    If bIsKamar = False Then
                                        MsgBox("You seem to have a very old version of the export file from Kamar or PCSchool" & vbCr & _
                                        "Please contact Selbetor Software for assistance.")
                                        FileClose(iJn)
                                        Return objKidR
                                    ElseIf sLeft(sCMPointer, 1) = "S" Then
                                        If ifield = 219 Then
                                            iAn = 1
                                            ' Each pass cuts off one field up to its comma, so on
                                            ' pass 19 the text before the first comma is field 19.
                                            ' The leading record letter counts as field 1.
                                            ' Example: for "S,a,b,..." pass 1 removes "S" and pass
                                            ' 2 removes "a". If a line has too few fields, InStr
                                            ' returns 0 and no value is taken from it.
                                            Do While iAn <= 19
                                                iSb = InStr(sCMPointer, ",")
                                                If iSb > 0 Then
                                                    Select Case iAn
                                                        Case 19
                                                            objKidR = "" & sLeft(sCMPointer, iSb - 1)
                                                    End Select
                                                End If
                                                sCMPointer = sRight(sCMPointer, Len(sCMPointer) - iSb)
                                                iAn = iAn + 1
                                            Loop
                                        Else
                                            iAn = 1
                                            ' Same field walk for code 220, taking the text on
                                            ' pass 23.
                                            Do While iAn <= 23
                                                iSb = InStr(sCMPointer, ",")
                                                If iSb > 0 Then
                                                    Select Case iAn
                                                        Case 23
                                                            objKidR = "" & sLeft(sCMPointer, iSb - 1)
                                                    End Select
                                                End If
                                                sCMPointer = sRight(sCMPointer, Len(sCMPointer) - iSb)
                                                iAn = iAn + 1
                                            Loop
                                        End If
                                    End If
                                End If
                            Loop
                            FileClose(iJn)
                        End If
                    End If
                End If
            Case 299
                objKidR = " "
        End Select


        Return objKidR

    End Function

End Class
