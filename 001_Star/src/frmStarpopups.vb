Public Class frmStarpopups
    Public sWhich As String = ""

    Public Sub setup()
        Me.Text = sWhich
        lblWhich.Text = "New entry for " & sWhich
        txtNew.Text = ""
    End Sub

    ''' <summary>
    ''' Adds txtNew (bAdd False takes it out) to the "|"-separated list kept in Defaults: 13 is "Outcomes".
    ''' </summary>
    Public Sub Save_entry(ByVal iList As Integer, ByVal bAdd As Boolean)
        Dim sKey As String = "", sList As String = "", sNew As String = Trim(txtNew.Text)
        If iList = 13 Then
            sKey = "Outcomes"
            sList = get_default(sKey)
            ' Until a list is saved the Courses screen offers its built-in one, so the entry joins that.
            If sList = "" AndAlso frmStarCourses.grdOthers.ComboBox(1).DataSource IsNot Nothing Then
                For Each o As Object In frmStarCourses.grdOthers.ComboBox(1).DataSource
                    sList = sList & o & "|"
                Next
            End If
        End If
        If sKey = "" Or sNew = "" Then Exit Sub
        If sList <> "" And sRight(sList, 1) <> "|" Then sList = sList & "|"
        If bAdd Then
            sList = sList & sNew & "|"
        Else
            sList = Mid(Replace("|" & sList, "|" & sNew & "|", "|"), 2)
        End If
        save_default(sKey, sList)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' An empty txtNew tells the caller there is nothing to save.
        txtNew.Text = ""
        Me.Close()
    End Sub
End Class
