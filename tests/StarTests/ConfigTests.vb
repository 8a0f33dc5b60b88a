''' <summary>
''' Tests the configuration screen by driving a real frmStarConfig as a user would. Each test sets
''' button clicks, text and check boxes, and uses reflection to fire the private LostFocus handlers.
''' It then checks what was written to the database or the defaults, and what the form or the main
''' window shows when reopened. Star.save_default seeds the stored settings before a form opens, and
''' Star.get_default and Star.retrieve_field read them back afterwards. Closing the form is the step
''' that saves some values, such as CMPath.
''' </summary>
Public Class ConfigTests
    'The configuration screen's rules, through frmStarConfig's own code on a fresh year's database.
    Private ReadOnly sFolder As String = start_folder("configtest")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this empty star.exe is written into the test
    ''' folder before every test.
    ''' </summary>
    Public Sub New()
        File.WriteAllText(Path.Combine(sFolder, "star.exe"), "")
    End Sub

    Private Function open_config() As Star.frmStarConfig
        Dim f As New Star.frmStarConfig
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Invokes a non-public instance handler by name with the given sender and empty event args, as
    ''' if the event had fired. A misspelled name makes GetMethod return Nothing, so the test fails
    ''' with a null reference.
    ''' </summary>
    Private Sub run(ByVal f As Object, ByVal sHandler As String, ByVal sender As Object)
        f.GetType().GetMethod(sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {sender, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub A_user_is_saved_with_an_encoded_password_and_rights_and_read_back()
        Dim f = open_config()
        f.cmdAdduser.PerformClick()
        f.txtLogin.Text = "Ann"
        run(f, "txtLogin_LostFocus", f.txtLogin)
        f.txtPassword.Text = "pass 1"
        run(f, "txtPassword_LostFocus", f.txtPassword)
        f.chkUtils.Checked = False
        Dim sEncoded As String = "", bBad As Boolean
        Star.encode_password("pass 1", sEncoded, bBad)
        Assert.Equal(sEncoded, Star.retrieve_field("Users", "Password", "Logon", "Ann"))
        Assert.Equal("10111001000000000000", Star.retrieve_field("Users", "Rights", "Logon", "Ann"))
        Assert.True(New Star.frmStarSplash().check_logon("Ann", "pass 1"))
        Assert.Equal("10111001000000000000", Star.sRights)
        ' Opening a fresh form and selecting the user must reload the saved password and rights,
        ' which shows that the values came from storage and not from the old form.
        f.Close()
        f = open_config()
        f.lstUsers.SelectedItem = "Ann"
        Assert.Equal("pass 1", f.txtPassword.Text)
        Assert.False(f.chkUtils.Checked)
        Assert.True(f.chkConfig.Checked)
        f.Close()
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub The_package_link_saved_by_its_option_drives_the_main_windows_Kamar_label(ByVal bKamar As Boolean)
        Star.save_default("Auto check version", "1")
        Star.save_default("Update week", "999")
        Dim f = open_config()
        f.optKamar.Checked = True
        ' For the False case, Kamar is chosen first and then Neither, so the later choice must be
        ' the one stored when Close saves CMPath.
        If Not bKamar Then f.optNeither.Checked = True
        f.Close()
        Assert.Equal(If(bKamar, "KAMAR", "Neither"), Star.get_default("CMPath"))
        Dim m As New Star.frmStarMain
        m.Show()
        Assert.Equal(bKamar, m.lblKamar.Visible)
        m.Close()
    End Sub

    <Fact>
    Public Sub Income_totals_add_the_year_and_less_what_is_budgeted()
        Star.save_default("Contingencies", "500")
        Dim f = open_config()
        f.txtIncome0.Text = "1000"
        f.txtIncome1.Text = "2000.5"
        f.txtIncome4.Text = "250"
        ' One LostFocus handler serves all the income boxes. Here the sum is 1000 + 2000.5 + 250 =
        ' 3250.50, and less the 500 of contingencies it is 2750.50. The stored "Income 1" value is
        ' formatted to two decimals.
        run(f, "txtIncome0_LostFocus", f.txtIncome1)
        f.CmdIncome.PerformClick()
        Assert.Equal("3250.50", f.lblTotal0.Text)
        Assert.Equal("500.00", f.lblContingencies.Text)
        Assert.Equal("2750.50", f.lblTotal2.Text)
        Assert.Equal("2000.50", Star.get_default("Income 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub The_summary_adds_two_courses_budgets_and_the_overheads_against_the_income()
        For Each c In {New String() {"WOO01", "Woodwork", "100", "40"}, New String() {"COO01", "Cooking", "30", "60"}}
            Star.sDetails(1) = c(0) : Star.sDetails(2) = c(1) : Star.sDetails(3) = "0"
            Star.sDetails(32) = c(2) : Star.sDetails(36) = c(3)
            Call New Star.DORLERABase().save_course(-999, "[Code],[Title],[Type],[Admin budget],[Materials budget]")
        Next
        Star.save_default("High_level_budgets", "20|||||||")
        Star.save_default("Income forward", "1000")
        Star.save_default("Income 1", "500")
        Dim f = open_config()
        f.cmdSummary.PerformClick()
        Assert.Equal("500.00", f.grdReport.Cell(1, 2).Text)
        Assert.Equal("150.00", f.grdReport.Cell(1, 4).Text)
        Assert.Equal("100.00", f.grdReport.Cell(5, 4).Text)
        ' The income total is 1000 carried forward plus 500 from Income 1, which gives 1500.00.
        ' The final cell is that 1500.00 less the 250.00 budget total, which gives 1250.00.
        Assert.Equal("1500.00", f.grdReport.Cell(9, 2).Text)
        Assert.Equal("250.00", f.grdReport.Cell(9, 4).Text)
        Assert.Equal("1250.00", f.grdReport.Cell(10, 4).Text)
        f.Close()
    End Sub
End Class
