' Handles the course screen's duplicate and delete actions, the nine cost lines and student
' income, the course navigation buttons, the other-outcomes list, printing of the student grid and
' a search in the standards grid. Each cost handler opens frmStarCosts as a dialog, reads back its
' budget and details, fills slots of the shared sDetails array and calls DORLERABase.save_course
' with currid and a column list, then calls update_totals. update_totals rebuilds the total,
' surplus and gross labels from the text boxes alone. While bSetting is True, which covers field
' resets and open cost dialogs, the cost click handlers return at once. cmdPrintGrid depends on
' setup_printer having built the document style it uses for headings.
Partial Public Class frmStarCourses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the shown course under a new code. It blanks the costing fields, saves a new course
    ''' with -999 as the id, and copies every named row of grdStandards and grdOthers under the new
    ''' code. It then reloads the course list and shows the selection again. Only code, title,
    ''' start, end, hours and comment carry over; costs, flags, income and classes start empty.
    ''' </summary>
    Private Sub cmdDuplicate_Click_1(sender As System.Object, e As System.EventArgs) Handles cmdDuplicate.Click
        ' An empty code means no course is loaded, so there is nothing to copy.
        If txtCode.Text = "" Then
            MsgBox("No course selected")
            Exit Sub
        End If
        ' The old code is kept in sOldcode before txtCode is overwritten with the new one.
        sOldcode = txtCode.Text
        Dim snewcode As String
        snewcode = getnewcode()
        ' A currid of 0 detaches the form from the source course's row until the copy's id is read
        ' back near the end.
        currid = 0
        ' bSetting stays True while the fields and grids are reset, so the cost click handlers
        ' return instead of saving.
        bSetting = True
        txtCode.Text = snewcode
        cmdViewstudents.Text = "View students"
        txtCosts0.Text = "" : txtDetails0.Text = ""
        txtCosts1.Text = "" : txtDetails1.Text = ""
        txtCosts2.Text = "" : txtDetails2.Text = ""
        txtCosts3.Text = "" : txtDetails3.Text = ""
        txtCosts4.Text = "" : txtDetails4.Text = ""
        txtCosts5.Text = "" : txtDetails5.Text = ""
        txtCosts6.Text = "" : txtDetails6.Text = ""
        txtCosts7.Text = "" : txtDetails7.Text = ""
        txtCosts8.Text = "" : txtDetails8.Text = ""
        chkBools0.Checked = False
        chkBools1.Checked = False
        chkBools2.Checked = False
        chkBools3.Checked = False
        chkBools4.Checked = False
        lblTotalCosts.Text = "" : lblBudget.Text = "" : txtStudentIncome.Text = ""
        lblSurplus0.Text = "" : lblSurplus1.Text = ""
        optCurrent.Checked = True : txtClasses.Text = ""

        setup_grdstudents()
        setup_grdCosts()
        bSetting = False
        ' ReDim without Preserve empties every slot, so none of the source course's costs remain;
        ' only the slots set below hold values.
        ReDim sDetails(100)
        sDetails(1) = txtCode.Text
        sDetails(2) = txtTitle.Text
        sDetails(4) = txtStart.Text
        sDetails(5) = txtEnd.Text
        sDetails(6) = txtHours.Text
        sDetails(7) = txtComment.Text
        sDetails(27) = ""

        'Now copy the standards
        Dim ist, ien As Integer
        Dim i As Integer

        Dim dorlera As New DORLERABase
        ' The id -999 is passed here and for each copied unit and other assessment in place of a
        ' real row id; the column list names title, code, start and end.
        dorlera.save_course(-999, "[Title],[Code],[Start],[End]")
        dorlera.Dispose()

        ' Row 0 is skipped, and rows whose first cell is empty are not copied.
        ist = 1 : ien = grdStandards.Rows - 1
        For i = ist To ien
            If grdStandards.Cell(i, 1).Text <> "" Then
                ' Each row gets a fresh array. Slot 8 is fixed to "01" and slot 11 to "True", and
                ' grid columns 6 and 7 go to slots 10 and 7, out of column order.
                ReDim sUDetails(12)
                sUDetails(1) = snewcode
                sUDetails(2) = grdStandards.Cell(i, 1).Text
                sUDetails(3) = grdStandards.Cell(i, 2).Text
                sUDetails(4) = grdStandards.Cell(i, 3).Text
                sUDetails(5) = grdStandards.Cell(i, 4).Text
                sUDetails(6) = grdStandards.Cell(i, 5).Text
                sUDetails(7) = grdStandards.Cell(i, 7).Text
                sUDetails(8) = "01"
                sUDetails(9) = grdStandards.Cell(i, 9).Text
                sUDetails(10) = grdStandards.Cell(i, 6).Text
                sUDetails(11) = "True"
                Dim dorlera0 = New DORLERABase
                dorlera0.save_course_unit(-999, "[Course ID],[Code],[Version],[Level],[Credits],[Title],[Provider],[Location],[Domain],[Provider name]")
                dorlera0.Dispose()
            End If
        Next
        Dim scode, stopstring As String
        ' Each named other-assessment row gets a new abbreviation that no row of [Course
        ' Assessments] already uses.
        ist = 1 : ien = grdOthers.Rows - 1
        For i = ist To ien
            If grdOthers.Cell(i, 1).Text <> "" Then
                ReDim sODetails(5)
                sODetails(1) = txtCode.Text
                sODetails(2) = grdOthers.Cell(i, 1).Text
                stopstring = ""
                ' The prefix comes from the upper-cased name passed through sLeft with a length of
                ' 3.
                scode = UCase(grdOthers.Cell(i, 1).Text)
                scode = Trim(sLeft(scode, 3) & "   ")
                Dim icount As Integer = 0
                Dim bcontinue As Boolean = True
                ' Tries counters 1, 2, 3 and so on after the prefix, taking two characters from
                ' the right of "00" plus the counter, so 1 gives 01 and 12 gives 12. The loop
                ' stops at the first value with no matching row: with prefix P, if P01 exists and
                ' P02 does not, the copy gets P02.
                While bcontinue
                    icount += 1
                    stopstring = scode & sRight("00" & icount, 2)
                    bcontinue = False
                    Dim dt As DataTable
                    ' Each try opens and disposes its own DORLERABase, so every taken abbreviation
                    ' costs one more query.
                    Dim dorlera1 As New DORLERABase
                    dorlera1.OpenConnection()
                    ' Single quotes are doubled so that a name containing one does not end the SQL
                    ' string early.
                    dorlera1.SQL = "Select [Abbreviation] from [Course Assessments] where [Abbreviation] = '" & Replace(stopstring, "'", "''") & "'"
                    dorlera1.InitialiseCommand()
                    dorlera1.InitialiseDataAdapter()
                    dt = New DataTable
                    dorlera1.FillDataTable(dt)
                    If dt.Rows.Count > 0 Then
                        bcontinue = True
                    End If
                    dt.Dispose()
                    dorlera1.Dispose()
                End While
                ' The free abbreviation is stored with grid columns 3 and 4; column 2 is not
                ' carried into sODetails.
                sODetails(3) = stopstring
                sODetails(4) = grdOthers.Cell(i, 3).Text
                sODetails(5) = grdOthers.Cell(i, 4).Text
                Dim dorlera3 As New DORLERABase
                dorlera3.save_other(-999)
                dorlera3.Dispose()
            End If
        Next
        ' load_courses runs before currid is read from slot 0 and before show_course, so the list
        ' already holds the new course.
        load_courses()
        currid = Val(sDetails(0))
        sOldTitle = sDetails(2)
        ' The copy is shown from the database, so its grids hold its own rows.
        If irowselected > 0 Then show_course(irowselected)
        MsgBox("A new code has been automatically allocated to the new course." & Chr(13) _
               & "You might wish to change it." & Chr(13) & "This also applies to any 'Other Assessments' involved in the copy.")
    End Sub
    Private Sub setup_grdCosts()
        'Not required currently
    End Sub
    ''' <summary>
    ''' Deletes the shown course and every row tied to its code, but only after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub cmdDelcourse_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelcourse.Click
        ' An empty title is taken to mean no course is loaded.
        If txtTitle.Text = "" Then
            MsgBox("No course selected")
            Exit Sub
        End If
        Dim sSQL As String
        Dim i As Integer
        ' Style 4 asks Yes/No, and 6 is the value MsgBox returns for Yes; any other answer leaves
        ' all data in place.
        i = MsgBox("Are you SURE that you wish to delete this course, along with any student attachments and any student results?", 4)
        If i = 6 Then
            ' The code is quoted once and reused in all five statements.
            Dim sCodeSafe As String = Replace(txtCode.Text, "'", "''")
            'First delete from results
            sSQL = "Delete * from [Results] where [Code] = '" & sCodeSafe & "'"
            Dim dorlera As New DORLERABase
            dorlera.update(sSQL)
            dorlera.Dispose()
            'Then from course units
            sSQL = "Delete * from [Course units] where [Course ID] = '" & sCodeSafe & "'"
            Dim dorlera0 = New DORLERABase
            dorlera0.update(sSQL)
            dorlera0.Dispose()
            sSQL = "Delete * from [Course Assessments] where [Course ID] = '" & sCodeSafe & "'"
            Dim dorlera1 = New DORLERABase
            dorlera1.update(sSQL)
            dorlera1.Dispose()
            sSQL = "Delete * from [Student courses] where [Course ID] = '" & sCodeSafe & "'"
            Dim dorlera2 = New DORLERABase
            dorlera2.update(sSQL)
            dorlera2.Dispose()
            ' The course row goes last, after the results, units, assessments and student links
            ' that carry its code; results match on [Code], the other three tables on [Course ID].
            sSQL = "Delete * from [Courses] where [Code] = '" & sCodeSafe & "'"
            Dim dorlera3 = New DORLERABase
            dorlera3.update(sSQL)
            dorlera3.Dispose()
            ' After deletion the form is cleared, the list is reloaded, and irowselected is set to
            ' -1 to mark that no row is selected.
            clear_course()
            setup_grdStandards()
            cmdViewstudents.Text = "View students"
            lblKidcount.Text = "Students : "
            load_courses()
            irowselected = -1
        End If

    End Sub
    ''' <summary>
    ''' Opens the costing tab only when a course is loaded.
    ''' </summary>
    Private Sub cmdFinancials_Click(sender As System.Object, e As System.EventArgs) Handles cmdFinancials.Click
        If txtTitle.Text = "" Then
            MsgBox("No course selected")
            Exit Sub
        End If
        TabControl2.SelectedIndex = 2
    End Sub
    ''' <summary>
    ''' Edits the administration cost line. The dialog gets the current amount and details, and what
    ''' it leaves in sBudget and sDetails replaces the two boxes, is saved against currid and feeds
    ''' the totals. The next seven handlers repeat this with their own title, boxes and slots.
    ''' </summary>
    Private Sub txtCosts0_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails0.Click, txtCosts0.Click
        ' Returns while bSetting is True, which covers form filling and the time any cost dialog
        ' is open.
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Administration Costs"
        frmStarCosts.sDetails = txtDetails0.Text : frmStarCosts.sBudget = txtCosts0.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        ' bSetting is raised around ShowDialog so that a click on any cost box meanwhile cannot
        ' open a second dialog.
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts0.Text = frmStarCosts.sBudget
        txtDetails0.Text = frmStarCosts.sDetails
        ' The values are read before Close, because they are held on the dialog form.
        frmStarCosts.Close()
        ' The details slot and the amount slot follow the order of the two columns in the save
        ' call, details first.
        sDetails(28) = txtDetails0.Text
        sDetails(9) = txtCosts0.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details admin],[Admin]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for school staffing, using slots 17 and 10.
    ''' </summary>
    Private Sub txtCosts1_Click(sender As System.Object, e As System.EventArgs) Handles txtCosts1.Click, txtDetails1.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Staffing Costs (School)"
        frmStarCosts.sDetails = txtDetails1.Text : frmStarCosts.sBudget = txtCosts1.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts1.Text = frmStarCosts.sBudget
        txtDetails1.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(17) = txtDetails1.Text
        sDetails(10) = txtCosts1.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details school staff],[School staff]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for support staffing, using slots 18 and 11.
    ''' </summary>
    Private Sub txtCosts2_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails2.Click, txtCosts2.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Staffing Support"
        frmStarCosts.sDetails = txtDetails2.Text : frmStarCosts.sBudget = txtCosts2.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts2.Text = frmStarCosts.sBudget
        txtDetails2.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(18) = txtDetails2.Text
        sDetails(11) = txtCosts2.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details support staff],[Support staff]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for course costs, using slots 29 and 12.
    ''' </summary>
    Private Sub txtCosts3_Click(sender As System.Object, e As System.EventArgs) Handles txtCosts3.Click, txtDetails3.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Course Costs"
        frmStarCosts.sDetails = txtDetails3.Text : frmStarCosts.sBudget = txtCosts3.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts3.Text = frmStarCosts.sBudget
        txtDetails3.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(29) = txtDetails3.Text
        sDetails(12) = txtCosts3.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details course],[Course]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for materials, using slots 19 and 13.
    ''' </summary>
    Private Sub txtCosts4_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails4.Click, txtCosts4.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Material Costs"
        frmStarCosts.sDetails = txtDetails4.Text : frmStarCosts.sBudget = txtCosts4.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts4.Text = frmStarCosts.sBudget
        txtDetails4.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(19) = txtDetails4.Text
        sDetails(13) = txtCosts4.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details materials],[Materials]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for travel, using slots 30 and 14.
    ''' </summary>
    Private Sub txtCosts5_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails5.Click, txtCosts5.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Travel Costs"
        frmStarCosts.sDetails = txtDetails5.Text : frmStarCosts.sBudget = txtCosts5.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts5.Text = frmStarCosts.sBudget
        txtDetails5.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(30) = txtDetails5.Text
        sDetails(14) = txtCosts5.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details travel],[Travel]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for capital, using slots 20 and 15.
    ''' </summary>
    Private Sub txtCosts6_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails6.Click, txtCosts6.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Capital Costs"
        frmStarCosts.sDetails = txtDetails6.Text : frmStarCosts.sBudget = txtCosts6.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts6.Text = frmStarCosts.sBudget
        txtDetails6.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(20) = txtDetails6.Text
        sDetails(15) = txtCosts6.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details capital],[Capital]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Same flow for other costs, using slots 21 and 16.
    ''' </summary>
    Private Sub txtCosts7_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails7.Click, txtCosts7.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Other Costs"
        frmStarCosts.sDetails = txtDetails7.Text : frmStarCosts.sBudget = txtCosts7.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts7.Text = frmStarCosts.sBudget
        txtDetails7.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(21) = txtDetails7.Text
        sDetails(16) = txtCosts7.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Details other],[Other]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Recoveries works differently. Amount and details share slot 40, joined by a bar, so 250 with
    ''' details "bus hire" is saved as "250|bus hire" in one column.
    ''' </summary>
    Private Sub txtCosts8_Click(sender As System.Object, e As System.EventArgs) Handles txtDetails8.Click, txtCosts8.Click
        If bSetting = True Then Exit Sub
        frmStarCosts.iWhich = 1 : frmStarCosts.lblCentre.Text = "Recoveries Expenditure"
        frmStarCosts.sDetails = txtDetails8.Text : frmStarCosts.sBudget = txtCosts8.Text
        frmStarCosts.sCoursename = txtTitle.Text : frmStarCosts.sCoursecode = txtCode.Text
        bSetting = True
        frmStarCosts.ShowDialog()
        bSetting = False
        txtCosts8.Text = frmStarCosts.sBudget
        txtDetails8.Text = frmStarCosts.sDetails
        frmStarCosts.Close()
        sDetails(40) = txtCosts8.Text & "|" & txtDetails8.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Other expenditure]")
        dorlera.Dispose()
        update_totals()
    End Sub
    ''' <summary>
    ''' Rebuilds the summary labels from the text boxes, with Val reading each one's leading number
    ''' and a blank counting as 0. Example: costs of 100 and 200 with the rest blank and a budget of
    ''' 400 give a total of 300.00, a surplus of 100.00 and 25.00 percent. Income of 150 then gives
    ''' a gross of 550.00, and recoveries of 50 leave 100.00 in lblGross1.
    ''' </summary>
    Private Sub update_totals()
        Dim fvalue As Single
        fvalue = 0
        ' Only boxes 0 to 7 are summed; the recoveries amount in txtCosts8 is taken only from
        ' student income, further down.
        fvalue = Val(txtCosts0.Text) + Val(txtCosts1.Text) + Val(txtCosts2.Text) + Val(txtCosts3.Text) _
                + Val(txtCosts4.Text) + Val(txtCosts5.Text) + Val(txtCosts6.Text) + Val(txtCosts7.Text)
        lblTotalCosts.Text = Format(fvalue, "####.00")
        ' The surplus is worked from the formatted total label, read back through Val.
        fvalue = Val(lblBudget.Text) - Val(lblTotalCosts.Text)
        lblSurplus0.Text = Format(fvalue, "####.00")
        ' A zero or blank budget shows 0 percent instead of dividing by zero.
        If Val(lblBudget.Text) = 0 Then
            fvalue = 0
        Else
            fvalue = 100 * fvalue / Val(lblBudget.Text)
        End If
        lblSurplus1.Text = Format(fvalue, "###.00")
        fvalue = Val(lblBudget.Text) + Val(txtStudentIncome.Text)
        lblGross0.Text = Format(fvalue, "####.00")
        lblGross1.Text = Format(Val(txtStudentIncome.Text) - Val(txtCosts8.Text), "####.00")
    End Sub
    ''' <summary>
    ''' Enter or Down saves at once, and SuppressKeyPress stops the key from reaching the text box.
    ''' </summary>
    Private Sub txtStudentIncome_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtStudentIncome.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            save_studentincome()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Leaving the box also saves, so pressing Enter and then leaving writes the same value twice.
    ''' </summary>
    Private Sub txtStudentIncome_Leave(sender As Object, e As System.EventArgs) Handles txtStudentIncome.Leave
        save_studentincome()
    End Sub
    ''' <summary>
    ''' Puts the income in slot 26, saves the [Students] column for currid and refreshes the totals.
    ''' </summary>
    Private Sub save_studentincome()
        sDetails(26) = txtStudentIncome.Text
        Dim dorlera As New DORLERABase
        dorlera.save_course(currid, "[Students]")
        dorlera.Dispose()
        update_totals()
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        TabControl2.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Moves to the next course row, up to grdCourses.Rows - 1.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If irowselected < grdCourses.Rows - 1 Then
            show_course(irowselected + 1)
        End If
    End Sub
    ''' <summary>
    ''' Moves to the previous course row, stopping at row 1, so row 0 is never shown from here.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If irowselected > 1 Then
            show_course(irowselected - 1)
        End If
    End Sub
    ''' <summary>
    ''' Opens the outcomes popup. Text left in txtNew after the dialog closes is saved only after a
    ''' Yes to the confirmation.
    ''' </summary>
    Private Sub cmdAddOther_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddOther.Click
        Dim i As Integer
        frmStarpopups.sWhich = "Other Outcomes"
        frmStarpopups.setup()
        frmStarpopups.ShowDialog()
        If frmStarpopups.txtNew.Text <> "" Then
            i = MsgBox("Save " & frmStarpopups.txtNew.Text & "?", 4)
            If i = 6 Then
                frmStarpopups.Save_entry(13, True)
            End If
        End If
        frmStarpopups.Close()
        ' Setting the default instance to Nothing makes the next use of frmStarpopups start from a
        ' new form.
        frmStarpopups = Nothing
        ' Reloads the drop-down so that it shows the defaults as they now stand.
        load_outcomes()
    End Sub
    ' Fills the other assessments' drop-down from the Defaults "Outcomes" list.
    Private Sub load_outcomes()
        Dim alist As New ArrayList
        Dim i As Integer
        Dim sValues As String
        sValues = get_default("Outcomes")
        ' When the stored "Outcomes" value is empty, the built-in list is used instead.
        If sValues = "" Then
            sValues = "Credits banked|Enhanced independence|Motivated to stay at school|Working towards unit|Enrolled at a tertiary " _
                & "institution|Apprenticeship taken up|Employment taken up|Retained in secondary education|Apprenticeship declined/continued with school|Attendance certificate for a Short Intro Course|" _
                & "Exploring career pathway|Work-based learning|Awareness of tertiary education|Awareness of life in workplace|Certificate|" _
                & "Career pathway affirmation|Informed student decision making|Gained new skill(s)|Set new goal(s)|"
        End If
        ' A bar is added if missing so the loop also takes the last item. Example: "A|B" becomes
        ' "A|B|", the loop adds "A" and then "B", and then no bar is left and it stops. Two bars
        ' in a row would add an empty item.
        If sRight(sValues, 1) <> "|" Then sValues = sValues & "|"
        i = InStr(sValues, "|")
        While i > 0
            alist.Add(sLeft(sValues, i - 1))
            sValues = sRight(sValues, Len(sValues) - i)
            i = InStr(sValues, "|")
        End While

        ' The parsed list becomes the data source of the combo box in column 1 of grdOthers.
        grdOthers.ComboBox(1).DataSource = alist

    End Sub
    ''' <summary>
    ''' Prints the student grid in passes of columns. Each pass keeps the two fixed columns of
    ''' widths 2.0 and 0.4, taken from grid columns 2 and 3, and adds visible columns after istart
    ''' while the running width stays under 10.4. Each row with text in column 2 is then printed for
    ''' that range.
    ''' </summary>
    Private Sub cmdPrintGrid_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintGrid.Click
        Dim bFinished, bSaidOK As Boolean
        bSaidOK = False
        Dim j1, j2, istart, ik As Integer
        Dim sDetail As String
        Dim fnum, ftotal As Single
        ' Starting istart at 3 makes the first pass begin at column 4.
        istart = 3
        setup_printer(cpd1, "", True)
        cpd1.DefaultUnit = 3
        bFinished = False
        Dim sHorz0, shead0 As String
        shead0 = "<2.0|^0.4|"
        While bFinished = False
            'Set the standard fixed columns
            If istart = 3 Then
                j1 = 4 : j2 = j1 : sHorz0 = shead0 : ftotal = 2.4
            Else
                sHorz0 = shead0 : ftotal = 2.4
                j1 = istart + 1 : j2 = j1
            End If
            ' Column 4 is 0.6 wide, 5 is 1.5, 6 is 0.85 and 7 to 150 are 0.8; columns of width 1
            ' or less add nothing. With all columns visible, 2.4 + 0.6 + 1.5 + 0.85 = 5.35, and
            ' six columns of 0.8 reach 10.15. A seventh would make 10.95, so the first pass holds
            ' columns 4 to 12 and the next pass starts at 13.
            For ik = istart + 1 To grdStudents.Cols - 2
                fnum = 0
                If grdStudents.Column(ik).Width > 1 Then
                    Select Case ik
                        Case 4 : fnum = 0.6
                        Case 5 : fnum = 1.5
                        Case 6 : fnum = 0.85
                        ' Columns beyond 150 get no width and are left out.
                        Case 7 To 150
                            If grdStudents.Column(ik).Width > 0 Then fnum = 0.8 Else fnum = 0
                    End Select
                End If
                If fnum > 0 Then
                    If ftotal + fnum < 10.4 Then
                        j2 = ik : ftotal += fnum
                        ' The leading character of each width entry differs for columns before 7,
                        ' for column 7 and for later columns.
                        If ik < 7 Then
                            sHorz0 &= "<" & fnum.ToString & "|"
                        ElseIf ik = 7 Then
                            sHorz0 &= "^" & fnum.ToString & "|"
                        Else
                            sHorz0 &= ">" & fnum.ToString & "|"
                        End If

                    Else
                        ' The first column that would take the width to 10.4 or more ends this
                        ' pass; since istart becomes j2, the next pass begins with that column.
                        Exit For
                    End If
                End If
            Next
            ' No page is drawn for a pass in which no column fitted.
            If ftotal <= 2.4 Then
            Else
                ' The first page starts the document, and each later pass opens a new page.
                If bSaidOK = False Then cpd1.StartDoc() : bSaidOK = True Else cpd1.NewPage()
                sDetail = "Student data for " & txtTitle.Text
                cpd1.RenderDirectText(0, 0.35, sDetail, 10, 1, lDocstyleA12B)
                sDetail = "Date of Printing : " & Format(Today, "dd/MM/yyyy")
                cpd1.RenderDirectText(0, 0.55, sDetail, 10, 1, lDocstyleA12B)
                cpd1.RenderBlockText(Chr(13) & Chr(13))
                For ik = 0 To grdStudents.Rows - 1
                    If grdStudents.Cell(ik, 2).Text <> "" Then
                        sDetail = grdStudents.Cell(ik, 2).Text & "|" & grdStudents.Cell(ik, 3).Text & "|"
                        ' Only this pass's range, j1 to j2, is written, and columns of width 0 are
                        ' skipped.
                        For ic = j1 To j2
                            If grdStudents.Column(ic).Width > 0 Then sDetail &= grdStudents.Cell(ik, ic).Text & "|"
                        Next
                        '*****Print the line here
                        StarPrints.rendertable(cpd1, sHorz0, sDetail, 8, False, Color.White, 0, "")
                    End If
                Next
            End If

            'Moving along the page now...................
            If j2 >= grdStudents.Cols - 2 Or grdStudents.Cols < 12 Then
                'end of printing
                bFinished = True
            Else
                'Start again
                istart = j2
            End If
        End While
        ' The document is closed and printed once, after all passes.
        cpd1.EndDoc()
        cpd1.Print(False)
    End Sub
    Dim sFontnameA As String
    Dim sFontsize As Single
    Dim sfont8B As Font
    ''' <summary>
    ''' Built by setup_printer and used for the heading lines in cmdPrintGrid, so setup_printer must
    ''' run before printing.
    ''' </summary>
    Dim lDocstyleA12B As C1.C1PrintDocument.C1DocStyle
    ''' <summary>
    ''' Clears cpd1 and sets landscape from bOrientation, 40 on every margin, a header holding
    ''' sSitename and the given text, and a footer with the print date. It then builds the bold
    ''' style for the passed document.
    ''' </summary>
    Private Sub setup_printer(cpd As C1.C1PrintDocument.C1PrintDocument, sheadertext As String, bOrientation As Boolean, Optional bfeet As Boolean = True)
        cpd1.KillDoc()
        cpd1.PageSettings.Landscape = bOrientation
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        cpd1.PageHeader.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Top
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "        " & sheadertext
        cpd1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        cpd1.PageFooter.RenderText.Text = "Date printed : " & Format(Today, "dd MMMM yyyy")
        sFontnameA = "Arial" : sFontsize = 12
        ' With GraphicsUnit.Pixel, the size 12 means 12 pixels, not points.
        sfont8B = New Font(sFontnameA, sFontsize, Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
        lDocstyleA12B = New C1.C1PrintDocument.C1DocStyle(cpd)
        lDocstyleA12B.Font = sfont8B
    End Sub
    ''' <summary>
    ''' As text is typed, scrolls grdSelStandards so that the first row from 1 whose column 0 starts
    ''' with the text is at the top; empty text or no match leaves the scroll as it was.
    ''' </summary>
    Private Sub txtFind_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFind.TextChanged
        Dim i As Integer
        Dim sSeek As String
        sSeek = txtFind.Text
        If sSeek <> "" Then
            For i = 1 To grdSelStandards.Rows - 1
                If sLeft(grdSelStandards.Cell(i, 0).Text, Len(sSeek)) = sSeek Then grdSelStandards.TopRow = i : Exit For
            Next
        End If
    End Sub
End Class
