''' <summary>
''' Lists the files Dir finds in the Videos folder under sApppath, or shows a message when there are
''' none, and opens a double-clicked one through Process.Start, showing any failure in a message
''' box. Load keeps the folder in sVideopath for the double-click handler.
''' </summary>
Public Class frmStarVideos
    Private sVideopath As String

    ''' <summary>
    ''' Lists the training videos kept in the Videos folder beside the program.
    ''' </summary>
    Private Sub frmStarVideos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sFile As String
        sVideopath = sApppath & "\Videos\"
        lstVideos.Items.Clear()
        If Dir(sVideopath, vbDirectory) <> "" Then
            sFile = Dir(sVideopath & "*.*")
            While sFile <> ""
                lstVideos.Items.Add(sFile)
                ' Dir with no argument continues the search begun above and returns "" once no
                ' files remain, which ends the loop.
                sFile = Dir()
            End While
        End If
        If lstVideos.Items.Count = 0 Then lblVideos.Text = "No training videos were found in " & sVideopath
    End Sub

    Private Sub lstVideos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVideos.DoubleClick
        If lstVideos.SelectedIndex < 0 Then Exit Sub
        Try
            Process.Start(sVideopath & lstVideos.Text)
        Catch ex As Exception
            MsgBox("The video could not be played : " & ex.Message)
        End Try
    End Sub
End Class
