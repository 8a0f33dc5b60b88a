''' <summary>
''' Edits one provider at a time. Each time the dialog becomes visible, it reloads every provider,
''' sorted by name, into dtProviders, lists them and clears the fields for a new entry. Picking a
''' list entry copies that row's ID, name, code, location and accreditation flag into the fields and
''' remembers the old name and code. Saving fills sPDetails and calls save_provider(lID). For an
''' existing provider whose name or code changed, it then rewrites the matching course units.
''' </summary>
Public Class frmStarProviders
    Public sOldname As String = ""
    Public sOldcode As String = ""
    ''' <summary>
    ''' -999 means no stored row is selected, and cmdSave_Click treats any other value as an
    ''' existing provider.
    ''' </summary>
    Private lID As Long = -999
    Private dtProviders As DataTable

    ''' <summary>
    ''' Each time the dialog opens it lists the providers and starts on a new one (ID -999).
    ''' </summary>
    Private Sub frmStarProviders_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim dba As New DORLERABase
        dba.OpenConnection()
        dba.SQL = "Select * from [Providers] order by [Provider]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dtProviders = New DataTable
        dba.FillDataTable(dtProviders)
        dba.Dispose()
        lstProviders.Items.Clear()
        For Each dr As DataRow In dtProviders.Rows
            ' List position i stays row i of dtProviders, which lstProviders_SelectedIndexChanged
            ' relies on to find the row.
            lstProviders.Items.Add("" & dr(1) & "   (" & dr(2) & ")")
        Next
        lID = -999
        sOldname = ""
        sOldcode = ""
        txtName.Text = ""
        txtCode.Text = ""
        txtLocation.Text = ""
        chkAccredited.Checked = False
    End Sub

    Private Sub lstProviders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProviders.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example after Items.Clear, so no row
        ' is read.
        If lstProviders.SelectedIndex < 0 Then Exit Sub
        Dim dr As DataRow = dtProviders.Rows(lstProviders.SelectedIndex)
        lID = Val("" & dr(0))
        sOldname = "" & dr(1)
        sOldcode = "" & dr(2)
        txtName.Text = sOldname
        txtCode.Text = sOldcode
        txtLocation.Text = "" & dr(3)
        ' Only a stored 1 checks the box; an empty or other value leaves it unchecked.
        chkAccredited.Checked = (Val("" & dr(4)) = 1)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Taken before saving, since the rename step below must only touch units of a provider
        ' that already existed.
        Dim bOld As Boolean = (lID <> -999)
        txtName.Text = Trim(txtName.Text)
        txtCode.Text = Trim(txtCode.Text)
        If txtName.Text = "" Then
            MsgBox("Please enter the provider's name")
            Exit Sub
        End If
        sPDetails(1) = txtName.Text
        sPDetails(2) = txtCode.Text
        sPDetails(3) = Trim(txtLocation.Text)
        sPDetails(4) = IIf(chkAccredited.Checked, "1", "0")
        Dim dba As New DORLERABase
        dba.save_provider(lID)
        dba.Dispose()
        ' The course units keep their own copy of a provider's name and code (the name cut as save_course_unit cuts it).
        If bOld And (sOldname <> txtName.Text Or sOldcode <> txtCode.Text) Then
            dba = New DORLERABase
            dba.OpenConnection()
            ' OleDb binds ? placeholders by position, so the parameters must be added in SQL
            ' order: new name, new code, old name, old code.
            dba.SQL = "UPDATE [Course units] SET [Provider name] = ?, [Provider] = ? WHERE [Provider name] = ? AND [Provider] = ?"
            dba.InitialiseCommand()
            dba.Command.Parameters.AddWithValue("?", dba.choppit(txtName.Text, 30))
            dba.Command.Parameters.AddWithValue("?", txtCode.Text)
            ' The old name is cut to 30 as the new one is, so it matches the shortened copies
            ' stored in the units.
            dba.Command.Parameters.AddWithValue("?", dba.choppit(sOldname, 30))
            dba.Command.Parameters.AddWithValue("?", sOldcode)
            dba.Command.ExecuteNonQuery()
            dba.Dispose()
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing was saved, so the caller must see no change.
        txtName.Text = sOldname
        txtCode.Text = sOldcode
        Me.Close()
    End Sub
End Class
