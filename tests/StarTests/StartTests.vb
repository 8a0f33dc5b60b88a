''' <summary>
''' Builds the splash form on a new folder for each test, then reads back the shared Star state that
''' building it and check_logon leave behind. Every test calls start_in first, so sFolder names that
''' test's folder before any assertion runs.
''' </summary>
Public Class StartTests
    'The start's rules, through frmStarSplash as the program starts: the year's database, the default year,
    'the log-on and the first entry.
    Private sFolder As String

    ''' <summary>
    ''' sFolder is set before the form exists, because building the form is enough for the first two
    ''' tests' checks.
    ''' </summary>
    Private Function start_in(ByVal sYearfile As String) As Star.frmStarSplash
        sFolder = start_folder("startest", sYearfile)
        Return New Star.frmStarSplash
    End Function

    <Fact>
    Public Sub A_database_is_made_for_the_year_in_prefyear_cfg()
        start_in("2031")
        Assert.Equal("2031", Star.sDefault_year)
        Assert.True(File.Exists(Path.Combine(sFolder, "star2031.mdb")))
        Assert.Equal("Selbetor Demonstration", Left(Star.sSitename, 22))
    End Sub

    <Fact>
    Public Sub Without_prefyear_cfg_the_year_is_this_year()
        start_in("")
        Assert.Equal(Year(Today).ToString, Star.sDefault_year)
        Assert.True(File.Exists(Path.Combine(sFolder, "star" & Year(Today) & ".mdb")))
    End Sub

    <Fact>
    Public Sub No_users_is_the_first_entry_and_a_user_logs_on_with_the_right_password_only()
        Dim f = start_in("2032")
        Assert.True(f.check_logon("anyone", ""))
        Assert.True(Star.bFirst_entry)
        Dim sEncoded As String = "", bBad As Boolean
        Star.encode_password("pass 1", sEncoded, bBad)
        Star.sUserdets(1) = "Mary"
        Star.sUserdets(2) = sEncoded
        Star.sUserdets(3) = "10011100000000000000"
        Dim dba As New Star.DORLERABase
        ' Saves the user held in sUserdets with the encoded password. From then on a wrong
        ' password fails, and bFirst_entry stays false.
        dba.save_user(-999, "[Logon],[Password],[Rights]")
        Assert.False(f.check_logon("Mary", "pass 2"))
        Assert.False(Star.bFirst_entry)
        Assert.True(f.check_logon("Mary", "pass 1"))
        Assert.Equal("Mary", Star.sLogon)
        Assert.Equal("10011100000000000000", Star.sRights)
    End Sub
End Class
