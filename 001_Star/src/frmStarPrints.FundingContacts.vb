' Lets the user edit four contact values (principal, coordinator, coordinator phone and
' coordinator email) on one tab of the print form. Enter, Down and Up move focus through the four
' boxes in order. Each box saves its text with save_default under a fixed key when it loses focus.
' CmdFRF's click resets the headings and the kid label, highlights the button, shows tab 4,
' reloads the four values with get_default, and sets bFullreport and iPurpose.
Option Explicit On
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.data.oledb
Imports System.drawing
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            TextBox2.Focus()
            ' Suppressing the key stops the text box from also handling it after focus has moved.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            TextBox1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub


    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            TextBox4.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            TextBox2.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        ' TextBox4 is the last box, so only Up is handled and Enter or Down stay with the box.
        If e.KeyCode = Keys.Up Then
            TextBox3.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' These key strings must match the ones get_default reads in CmdFRF_Click, or saved values
    ''' won't come back.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        save_default("Principal", TextBox1.Text)
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        save_default("Coordinator", TextBox2.Text)
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        save_default("Coord phone", TextBox3.Text)
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        save_default("Coord email", TextBox4.Text)
    End Sub

    Private Sub CmdFRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFRF.Click
        sHeadings = ""
        lblKid.Text = ""
        clear_buttons()
        TabControl1.Visible = True
        CmdFRF.Image = picStars.Image
        CmdFRF.ForeColor = Color.White
        ' Index 4 is assumed to be the tab page holding TextBox1 to TextBox4.
        TabControl1.SelectedIndex = 4
        Me.Cursor = Cursors.WaitCursor
        ' bSetting is true only while the boxes are refilled from stored defaults.
        bSetting = True
        TextBox1.Text = get_default("Principal")
        TextBox2.Text = get_default("Coordinator")
        TextBox3.Text = get_default("Coord phone")
        TextBox4.Text = get_default("Coord email")
        bFullreport = True
        bSetting = False
        Me.Cursor = Cursors.Arrow
        iPurpose = 4
    End Sub
End Class
