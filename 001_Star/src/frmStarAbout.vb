''' <summary>
''' Dialog that closes from its button, while its label opens the browser form maximized and points
''' it at a fixed site.
''' </summary>
Public Class frmStarAbout
 
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        frmStarBrowser.WindowState = FormWindowState.Maximized
        frmStarBrowser.Show()

        ' Sets the address on the same default browser form instance that was just shown.
        frmStarBrowser.WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example")

    End Sub
End Class
