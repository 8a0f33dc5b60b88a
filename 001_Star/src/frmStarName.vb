Public Class frmStarName
    Public sFname As String, sFirstnames As String, sYearhere As String, sGender As String
    Public sEthnicity As String, sNSID As String, sDateofBirth As String
    Public bOK As Boolean

    ''' <summary>
    ''' Copies the fields into the controls before the dialog is shown. Mode 0 edits an enrolled student.
    ''' </summary>
    Public Sub setup(ByVal iMode As Integer)
        bOK = False
        load_ethnicities(cmbEthnicity)
        txtFname.Text = sFname
        txtFirstnames.Text = sFirstnames
        txtYear.Text = sYearhere
        cmbGender.Text = sGender
        cmbEthnicity.Text = sEthnicity
        txtNSID.Text = sNSID
        txtDOB.Text = sDateofBirth
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim sDate As String
        ' check_date gives "" after its own message for a date it can't read, so the dialog stays open.
        sDate = check_date(Trim(txtDOB.Text))
        If sDate = "" And Trim(txtDOB.Text) <> "" Then
            txtDOB.Focus()
            Exit Sub
        End If
        sFname = Trim(txtFname.Text)
        sFirstnames = Trim(txtFirstnames.Text)
        sYearhere = Trim(txtYear.Text)
        sGender = cmbGender.Text
        sEthnicity = cmbEthnicity.Text
        sNSID = Trim(txtNSID.Text)
        sDateofBirth = sDate
        bOK = True
        Me.Close()
    End Sub
End Class
