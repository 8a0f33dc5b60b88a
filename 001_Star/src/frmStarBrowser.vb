''' <summary>
''' Form holding WebBrowser1, which the about dialog's label fills with a site; its button closes
''' it.
''' </summary>
Public Class frmStarBrowser

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
