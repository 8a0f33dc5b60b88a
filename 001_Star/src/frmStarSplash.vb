''' <summary>
''' Entry screen. On load, set_globals points the application at the chosen year's database, and the
''' site name and year are shown; the screen fades in unless that was turned off. check_logon
''' compares the typed name, ignoring case, and the password with every row of Users. Cancel ends
''' the whole application.
''' </summary>
Public Class frmStarSplash

    Private Sub frmStarSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        set_globals(My.Application.Info.DirectoryPath)
        lblSite.Text = sSitename & "    Year " & sDefault_year
        'Fadein "1" means the user turned the entry screen fade-in off
        If get_default("Fadein") <> "1" Then
            Me.Opacity = 0
            Timer1.Enabled = True
        End If
    End Sub

    Public Sub set_globals(ByVal sPath As String)
        Dim f As Integer
        sApppath = sPath
        sDefault_year = Year(Today).ToString
        ' The year comes from the first line of {prefyear}.cfg in the application folder when that
        ' file exists; otherwise the current year is used.
        If Dir(sApppath & "\{prefyear}.cfg") <> "" Then
            f = FreeFile()
            FileOpen(f, sApppath & "\{prefyear}.cfg", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            ' Only the first four characters of the trimmed first line are kept.
            sDefault_year = sLeft(Trim(LineInput(f)), 4)
            FileClose(f)
        End If
        dbname = sApppath & "\star" & sDefault_year & ".mdb"
        ' A missing year database is created before test_structure checks its structure.
        If Dir(dbname) = "" Then
            make_database(dbname)
        End If
        test_structure(dbname)
        sSitename = get_default("Sitename")
        ' Keeps the main window's normal button colours.
        lButtonback = frmStarMain.cmdCourses.BackColor
        lButtonfore = frmStarMain.cmdCourses.ForeColor
    End Sub

    Public Function check_logon(ByVal sName As String, ByVal sPassword As String) As Boolean
        Dim dba As New DORLERABase
        Dim dt As New System.Data.DataTable
        dba.SQL = "Select [Logon],[Password],[Rights] from [Users]"
        dba.InitialiseCommand()
        dba.InitialiseDataAdapter()
        dba.FillDataTable(dt)
        dba.Dispose()
        check_logon = False
        ' An empty Users table lets any name in with no rights, so the first user can get started.
        bFirst_entry = (dt.Rows.Count = 0)
        If bFirst_entry Then
            sLogon = sName
            sRights = ""
            check_logon = True
        End If
        For Each rowData As System.Data.DataRow In dt.Rows
            ' The loop does not stop at a match, so the last matching row sets sLogon and sRights.
            If LCase(rowData(0)) = LCase(sName) And decode_password("" & rowData(1)) = sPassword Then
                sLogon = rowData(0)
                sRights = "" & rowData(2)
                check_logon = True
            End If
        Next
        sUsername = sLogon
    End Function

    Private Sub cmdLogon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogon.Click
        If check_logon(txtLogon.Text, txtPassword.Text) Then
            Me.Hide()
            frmStarMain.Show()
        Else
            MsgBox("The user name or password is not correct." & vbCr & "Please try again.")
            txtPassword.Text = ""
            txtLogon.Focus()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        End
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick adds 0.05 opacity, so a fade starting from 0 reaches full opacity after 20
        ' ticks and the timer stops.
        If Me.Opacity >= 1 Then
            Timer1.Enabled = False
        Else
            Me.Opacity = Me.Opacity + 0.05
        End If
    End Sub
End Class
