'What the tests share: a year's folder started as the program starts it, and a timer that answers message boxes.
Module Fresh
    'A new folder holding the shipped starbase.sql (and sYearfile as {prefyear}.cfg), started by frmStarSplash.set_globals.
    Function start_folder(ByVal sPrefix As String, Optional ByVal sYearfile As String = "") As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), sPrefix & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sFolder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "starbase.sql"), Path.Combine(sFolder, "starbase.sql"))
        If sYearfile <> "" Then File.WriteAllText(Path.Combine(sFolder, "{prefyear}.cfg"), sYearfile)
        Call New Star.frmStarSplash().set_globals(sFolder)
        Return sFolder
    End Function

    'Puts the pointer over a grid cell, where MouseRow and MouseCol read it; returns the point in the grid.
    Function point_at(ByVal g As FlexCell.Grid, ByVal iRow As Integer, ByVal iCol As Integer) As Drawing.Point
        Dim x, y, i As Integer
        For i = 0 To iCol - 1 : x += g.Column(i).Width : Next
        For i = 0 To iRow - 1 : y += g.Row(i).Height : Next
        Cursor.Position = g.PointToScreen(New Drawing.Point(x + 2, y + 2))
        Return New Drawing.Point(x + 2, y + 2)
    End Function

    'Answers every modal message box Yes (or OK).
    Function answer_yes() As Timer
        Dim t As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   For Each c As Control In frm.Controls
                                       If frm.Modal AndAlso TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = "Yes" Or c.Text.Replace("&", "") = "OK") Then CType(c, Button).PerformClick() : Exit Sub
                                   Next
                               Next
                           End Sub
        Return t
    End Function
End Module
