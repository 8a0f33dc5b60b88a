' Two button handlers switch the form to a settings tab for courses or students and load saved
' choices into its option buttons. Each handler resets the buttons, shows the tab control, marks
' the clicked button with the star image and white text, and selects a fixed tab page. It then
' reads a stored default string through get_default and picks an option from each character
' position. bSetting is raised while the options are loaded and lowered afterwards. iPurpose is
' set last, to 7 for courses and 4 for students.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    Private Sub cmdCourses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCourses.Click
        sHeadings = ""
        clear_buttons()
        Me.TabControl1.Visible = True
        cmdCourses.Image = Me.picStars.Image
        cmdCourses.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 2
        Me.Cursor = Cursors.WaitCursor
        bSetting = True
        ' Only a stored value of -1 selects Yes; any other value selects No.
        If Val(get_default("Include cancelled1")) = -1 Then
            OptYes1.Checked = True
        Else
            OptNo1.Checked = True
        End If
        sUser_courses2 = get_default("User_course_list")
        ' With no stored list, every position reads "0", so the first option in each group is
        ' chosen. Positions 1 to 4 hold the assessments, sort, comments and boxes choices.
        If sUser_courses2 = "" Then sUser_courses2 = "0000                     "
        If Mid(sUser_courses2, 1, 1) = "0" Then
            optAssessments1.Checked = True
        Else
            optAssessments2.Checked = True
        End If
        If Mid(sUser_courses2, 2, 1) = "0" Then
            optSort1.Checked = True
        ElseIf Mid(sUser_courses2, 2, 1) = "1" Then
            optSort2.Checked = True
        Else
            optSort3.Checked = True
        End If
        If Mid(sUser_courses2, 3, 1) = "0" Then
            optComments1.Checked = True
        Else
            optComments2.Checked = True
        End If
        If Mid(sUser_courses2, 4, 1) = "0" Then
            optBoxes1.Checked = True
        Else
            optBoxes2.Checked = True
        End If
        bSetting = False
        Me.Cursor = Cursors.Arrow
        iPurpose = 7
    End Sub

    Private Sub cmdStudents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStudents.Click
        sHeadings = ""
        Me.lblKid.Text = ""
        clear_buttons()
        Me.TabControl1.Visible = True
        cmdStudents.Image = Me.picStars.Image
        cmdStudents.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 3
        Me.Cursor = Cursors.WaitCursor
        bSetting = True
        sUser_courses3 = get_default("User_students")
        ' With no stored value, "1100" selects optInclude2, optOrderBy2 and optPrintFormat1.
        If sUser_courses3 = "" Then sUser_courses3 = "1100                     "
        ' Digits 0 to 5 map to optInclude1 to optInclude6. Any other character matches no branch,
        ' so the group keeps its previous selection.
        If Mid(sUser_courses3, 1, 1) = "0" Then
            optInclude1.Checked = True
        ElseIf Mid(sUser_courses3, 1, 1) = "1" Then
            optInclude2.Checked = True
        ElseIf Mid(sUser_courses3, 1, 1) = "2" Then
            optInclude3.Checked = True
        ElseIf Mid(sUser_courses3, 1, 1) = "3" Then
            optInclude4.Checked = True
        ElseIf Mid(sUser_courses3, 1, 1) = "4" Then
            optInclude5.Checked = True
        ElseIf Mid(sUser_courses3, 1, 1) = "5" Then
            optInclude6.Checked = True
        End If
        If Mid(sUser_courses3, 2, 1) = "0" Then
            optOrderBy1.Checked = True
        ElseIf Mid(sUser_courses3, 2, 1) = "1" Then
            optOrderBy2.Checked = True
        End If
        If Mid(sUser_courses3, 3, 1) = "0" Then
            optPrintFormat1.Checked = True
        ElseIf Mid(sUser_courses3, 3, 1) = "1" Then
            optPrintFormat2.Checked = True
        End If
        bSetting = False
        Me.Cursor = Cursors.Arrow
        iPurpose = 4
    End Sub

End Class
