''' <summary>
''' Updates Star from a web download when the fifth line of usertemp.txt in the application folder
''' asks for it. Load finds that folder and starts a chain of one-shot timers: Timer1 fetches and
''' shows the version, Timer2 starts an asynchronous download of the installer, and Timer4 polls the
''' progress bar until DownloadDone sets it to 100. Timer3 then renames star.exe to starreplaced.txt
''' as a backup, runs the installer and waits for it to exit. If star.exe is missing after the
''' install, the backup is restored. Either way star.exe is started and the form closes.
''' </summary>
Public Class frmStarupdater
    Private bOK As Boolean
    Dim sApppath As String
    Dim bGetStarexe As Boolean
    Dim sFaults As String
    Private WithEvents client1 As New Net.WebClient
    ''' <summary>
    ''' Format pattern for the megabyte figures, giving two decimals, e.g. 2.50.
    ''' </summary>
    Dim style4 As String = "####0.00"

    Private Sub frmStarupdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim f As Integer
        sFaults = ""
        bOK = False
        sApppath = My.Application.Info.DirectoryPath
        ' Strips a build output suffix so files are looked up next to the project, e.g.
        ' "C:\app\bin\Debug" less 10 characters gives "C:\app".
        If sRight(sApppath, 10) = "\bin\Debug" Then
            sApppath = sLeft(sApppath, Len(sApppath) - 10)
        ElseIf sRight(sApppath, 12) = "\bin\Release" Then
            sApppath = sLeft(sApppath, Len(sApppath) - 12)
        ElseIf sRight(sApppath, 16) = "\bin\x86\Release" Then
            sApppath = sLeft(sApppath, Len(sApppath) - 16)
        End If
        Dim i As Integer
        Dim s13 As String = ""
        If Dir(sApppath & "\usertemp.txt") <> "" Then
            f = FreeFile()
            FileOpen(f, sApppath & "\usertemp.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            ' Only the fifth line is kept; the earlier reads just skip lines.
            For i = 1 To 5
                s13 = LineInput(f)
            Next
            bGetStarexe = False
            If InStr(s13, "Update Star.exe") > 0 Then
                bGetStarexe = True
            End If
            FileClose(f)
        End If

        ' Nothing starts without the request line, so the form stays idle until Button1 ends the
        ' program.
        If bGetStarexe = True Then
            Timer1.Enabled = True
        End If

    End Sub
    Private Sub get_version()
        Dim objClient As New Net.WebClient
        Try
            Dim page As String = objClient.DownloadString("http://updates.example/Downloads/starversion.txt")
            Dim s13 As Integer
            ' The version is the text before the first space, e.g. "3.2 build" gives InStr 4 and
            ' sLeft(page, 3) = "3.2"; with no space InStr is 0 and sLeft of -1 gives "".
            s13 = InStr(page, " ")
            Label1.Text = "Star " & sLeft(page, s13 - 1) & " is being downloaded for installation"
            Label1.Visible = True
            Label1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objClient.Dispose()
        End Try
    End Sub
    Private Sub download()
        Dim uriSource As Uri
        Dim stTarget As String
        uriSource = New Uri("http://updates.example/Downloads/StarUpdate.msi")
        stTarget = sApppath & "\starupdate.msi"
        Me.Cursor = Cursors.WaitCursor
        ' Timer4 watches pb1 for 100, since DownloadFileAsync returns before the file arrives.
        Timer4.Enabled = True
        client1.Credentials = New System.Net.NetworkCredential("", "")
        client1.DownloadFileAsync(uriSource, stTarget)
    End Sub
    Private Sub install()
        Try
            Dim sPath As String
            Dim proc As Process
            Try
                ' Clears any earlier backup so the rename below does not collide with it; errors
                ' are ignored because the file may not exist.
                Kill(sApppath & "\starreplaced.txt")
            Catch ex As Exception
            End Try
            Try
                If Dir(sApppath & "\star.exe") <> "" Then
                    Rename(sApppath & "\star.exe", sApppath & "\starreplaced.txt")
                End If
            Catch ex As Exception

            End Try

            sPath = sApppath & "\starupdate.msi"
            proc = New Process
            Label3.Text = "Installing...."
            Label3.Visible = True
            Label3.Refresh()
            Timer3.Enabled = False
            proc.StartInfo.FileName = sPath
            proc.Start()
            ' Blocks the UI thread until the installer exits, so the star.exe check below sees its
            ' result.
            proc.WaitForExit()
            bOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            bOK = False
        End Try
        If bOK Then
            ' A missing star.exe after the installer is treated as a failed install and the
            ' renamed backup is put back.
            If Dir(sApppath & "\star.exe") = "" Then
                Rename(sApppath & "\starreplaced.txt", sApppath & "\star.exe")
                MsgBox("The installation was not successful." & vbCr & "You will return to the previous version")
            End If
            ' Runs only when bOK is True; after an exception the form stays open.
            Shell(sApppath & "\star.exe", AppWinStyle.MinimizedFocus)
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each timer disables itself first so its step runs only once per chain.
        Timer1.Enabled = False
        get_version()
        Timer2.Enabled = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        download()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        install()
    End Sub

    Private Sub DownloadStateChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles client1.DownloadProgressChanged
        pb1.Value = e.ProgressPercentage
        Dim received As Double
        Dim total As Double
        ' Bytes are shown in millions, e.g. 2,500,000 of 10,000,000 gives "2.50" and "10.00".
        received = Double.Parse(e.BytesReceived.ToString)
        total = Double.Parse(e.TotalBytesToReceive.ToString)
        Label4.Text = Format(received / 1000000, style4) & " 0f " & Format((total / 1000000), style4) & " meg"

    End Sub

    Private Sub DownloadDone(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client1.DownloadFileCompleted
        ' On error or cancel Timer4 stops and pb1 never reaches 100 here, so Timer3 and the
        ' install never start.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Timer4.Enabled = False
            Me.Cursor = Cursors.Default
            If e.Error IsNot Nothing Then
                MsgBox(e.Error.Message)
            Else
                MsgBox("The download was cancelled.")
            End If
        Else
            ' Forces 100 so Timer4 sees completion even if the last progress event reported less.
            pb1.Value = 100
        End If
    End Sub
    Public Function sRight(ByVal sTemp As String, ByVal iLen As Integer) As String
        ' Returns the rightmost iLen characters from the passed sTemp
        If iLen <= 0 Then ' Length requested is less than or equal to 0
            sRight = ""
        ElseIf Len(sTemp) <= iLen Then ' Length of string is less than the total requested
            sRight = sTemp    ' return the whole string
        Else
            ' e.g. sRight("abcdef", 2) starts Mid at 6 - 2 + 1 = 5 and gives "ef".
            sRight = Mid(sTemp, Len(sTemp) - iLen + 1, iLen)
        End If
    End Function

    Public Function sLeft(ByVal sTemp As String, ByVal iLen As Integer) As String
        ' Returns the leftmost iLen characters from the passed sTemp
        If iLen <= 0 Then ' Length requested is less than or equal to 0
            sLeft = ""
        ElseIf Len(sTemp) <= iLen Then ' Length of string is less than total requested
            sLeft = sTemp    ' return the whole string
        Else
            ' e.g. sLeft("abcdef", 2) gives "ab"; requests longer than the string return it whole
            ' above.
            sLeft = Mid(sTemp, 1, iLen)
        End If
    End Function

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If pb1.Value = 100 Then
            Timer4.Enabled = False
            ' The shared client is disposed only after completion, and install is started by
            ' Timer3 on a later tick.
            client1.Dispose()
            Application.DoEvents()
            Label2.Text = "Download successful. Begining installation."
            Label2.Visible = True
            Label2.Refresh()
            Timer3.Enabled = True
        End If
    End Sub
End Class
