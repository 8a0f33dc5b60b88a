''' <summary>
''' Each test opens the main window in a fresh year folder and checks what it shows at start-up. The
''' constructor starts WebSite.exe under mono on port 18081, serving the folder's site directory,
''' and routes web requests to it through the default proxy. start_main writes the version text the
''' site will serve, then opens the window. Dispose kills the web process.
''' </summary>
Public Class MainTests
    Implements IDisposable
    'The main window's start checks, through frmStarMain_Load as the log-on shows it, against the web site
    'stand-in on this machine.
    Private ReadOnly sFolder As String = start_folder("maintest")
    Private web As Process

    Public Sub New()
        Dim sBin As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(sFolder, "site", "Downloads"))
        ' An empty star.exe is written into the folder before the window starts.
        File.WriteAllText(Path.Combine(sFolder, "star.exe"), "")
        web = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(sBin, "WebSite.exe") & """ 18081 """ & Path.Combine(sFolder, "site") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading the first line of output blocks until the site has started, so no request is
        ' sent before it is ready.
        web.StandardOutput.ReadLine()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:18081")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        web.Kill()
    End Sub

    Private Function start_main(ByVal sServed As String) As Star.frmStarMain
        File.WriteAllText(Path.Combine(sFolder, "site", "Downloads", "starversion.txt"), sServed)
        Dim f As New Star.frmStarMain
        f.Show()
        Return f
    End Function

    <Theory>
    <InlineData("9.0.0 20200101", True, False)>
    <InlineData("1.0.0 20200101", False, False)>
    <InlineData("1.0.0 29991231", False, True)>
    <InlineData("nonsense", False, False)>
    Public Sub The_served_version_and_standards_date_decide_the_new_version_panel(ByVal sServed As String, ByVal bStar As Boolean, ByVal bStandards As Boolean)
        ' The stored standards date is compared with the date part of the served text.
        Star.save_default("Units date", "20250101")
        Dim f = start_main(sServed)
        ' A higher served version shows the new-version label, and a later standards date shows
        ' the standards label; text that cannot be read shows neither.
        Assert.Equal(bStar, f.lblNewStar.Visible)
        Assert.Equal(bStandards, f.lblNewStandards.Visible)
        Assert.Equal(bStar Or bStandards, f.pnlVersion.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub Newer_notes_are_shown_once_and_the_year_menu_lists_the_years_but_not_starbase()
        File.WriteAllText(Path.Combine(sFolder, "Star notes.rtf"), "{\rtf1 Notes}")
        File.Copy(Star.dbname, Path.Combine(sFolder, "star2019.mdb"))
        File.Copy(Star.dbname, Path.Combine(sFolder, "starbase.mdb"))
        Dim iShown As Integer
        ' Counts each notes window that appears and closes it, so the start-up can carry on.
        Dim t As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   If frm.Name = "frmStarNews" Then iShown += 1 : frm.Close() : Exit For
                               Next
                           End Sub
        start_main("1.0.0 20200101").Close()
        start_main("1.0.0 20200101").Close()
        t.Dispose()
        ' Two start-ups with the same notes file show the notes only once.
        Assert.Equal(1, iShown)
        Dim f = start_main("1.0.0 20200101")
        Dim sYears As New List(Of String)
        For Each item As ToolStripItem In f.ChangeYear.DropDownItems
            sYears.Add(item.Text)
        Next
        sYears.Sort()
        ' The copied year file and this year's database are listed, and starbase.mdb is left out.
        Assert.Equal({"star2019.mdb", "star" & Year(Today) & ".mdb"}, sYears.ToArray)
        f.Close()
    End Sub
End Class
