' Responds to a cmdGeneth click by highlighting that button, showing the seventh tab, and
' restoring the option and checkbox choices from a saved default string before setting iPurpose.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    Private Sub cmdGeneth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGeneth.Click
        sHeadings = ""
        lblKid.Text = ""
        Call clear_buttons()
        Me.TabControl1.Visible = True
        cmdGeneth.Image = picStars.Image
        cmdGeneth.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 6
        Cursor = Cursors.WaitCursor
        bSetting = True

        sUser_courses4 = get_default("User_geneth_analysis")
        ' With no saved default, the fallback selects optAnal1 and leaves chkAnal unchecked.
        If sUser_courses4 = "" Then sUser_courses4 = "1000                     "

        ' Only "2" or "3" as the first character pick another option; anything else selects
        ' optAnal1.
        If Mid(sUser_courses4, 1, 1) = "1" Then
            optAnal1.Checked = True
        ElseIf Mid(sUser_courses4, 1, 1) = "2" Then
            optAnal2.Checked = True
        ElseIf Mid(sUser_courses4, 1, 1) = "3" Then
            optAnal3.Checked = True
        Else
            optAnal1.Checked = True
        End If

        If Mid(sUser_courses4, 2, 1) = "1" Then
            chkAnal.Checked = True
        Else
            chkAnal.Checked = False
        End If

        bSetting = False
        Cursor = Cursors.Arrow
        iPurpose = 8

    End Sub

End Class
