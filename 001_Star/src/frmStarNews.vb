Public Class frmStarNews

    ''' <summary>
    ''' Shows Star notes.rtf and records its date (yyyyMMdd) in "Star Notes", so the start shows it once per new file.
    ''' </summary>
    Private Sub frmStarNews_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sNotes As String = sApppath & "\Star notes.rtf"
        If Dir(sNotes, vbNormal) = "" Then
            RichTextBox1.Text = "No notes of the latest changes were found."
            Exit Sub
        End If
        RichTextBox1.LoadFile(sNotes)
        save_default("Star Notes", Format(FileSystem.FileDateTime(sNotes), "yyyyMMdd"))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
