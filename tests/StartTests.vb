''' <summary>Jobs 1 to 3: start, log in, log out and exit.</summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartShowsTrialStateAndLoginForm()
        StartProgram()
        Ui.Run(Sub()
                   Dim expires = Date.Today.AddDays(30).ToString("dd MMMM yyyy")
                   Assert.Equal("Percobaan sisa 30 hari ( " & expires & " )", Forms.MDIParent.ToolStripStatusLabelLicense.Text)
                   Assert.True(Forms.LoginForm.Visible)
                   Assert.False(Forms.MDIParent.RibbonPanelData.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Maximizing must make the main form cover exactly the primary screen's working area. The
    ''' login form is then set to a fixed 600 by 400 size, and its Panel1 must still fit inside the
    ''' client area. If it doesn't, the panel's bounds appear in the failure message.
    ''' </summary>
    <Fact>
    Public Sub MaximizeFillsTheScreenAndTheLoginPanelStaysInView()
        StartProgram()
        Ui.Run(Sub()
                   Handler(Forms.MDIParent, "PictureBoxMaximize_Click")
                   Assert.Equal(Screen.PrimaryScreen.WorkingArea, Forms.MDIParent.Bounds)
                   Dim login = Forms.LoginForm
                   login.Location = New Point(200, 100)
                   login.Size = New Size(600, 400)
                   Assert.True(login.ClientRectangle.Contains(login.Panel1.Bounds), login.Panel1.Bounds.ToString())
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialEndsThirtyDaysAfterAppDate()
        ' AppDate is set 31 days back, one day past the 30-day trial, before the program starts.
        ' It is written with the current culture's short date pattern "d", so the program must
        ' read it back under the same culture.
        Ui.Run(Sub() Microsoft.Win32.Registry.SetValue(RegistrationModule.HKEY_APP, "AppDate", Date.Today.AddDays(-31).ToString("d")))
        ' The count is taken before start, so ShownSince returns only the message boxes that this
        ' start raised.
        Dim seen = Ui.Shown.Count
        StartProgram()
        Assert.Contains("Aplikasi Berakhir|Percobaan Anda telah berakhir.", Ui.ShownSince(seen))
        Assert.Equal("Percobaan berakhir", Ui.Run(Function() Forms.MDIParent.ToolStripStatusLabelLicense.Text))
    End Sub

    ''' <summary>
    ''' Logging in as admin with no company row must enable user setup and hide the company label.
    ''' It must also open the company form with its message and write exactly one tbl_period row for
    ''' the current month.
    ''' </summary>
    <Fact>
    Public Sub AdminLoginEnablesDataAndAsksForTheCompany()
        StartProgram()
        Dim seen = Ui.Shown.Count
        Login("admin", "admin")
        Ui.Run(Sub()
                   Dim main = Forms.MDIParent
                   Assert.True(main.RibbonPanelData.Enabled)
                   Assert.True(main.RibbonButtonUser.Enabled)
                   Assert.True(main.RibbonOrbMenuItemLogout.Enabled)
                   Assert.Equal("admin", main.ToolStripStatusLabelUsername.Text)
                   Assert.Equal(FunctionModule.GetMonthName(Date.Today.Month, "ID") & " " & Date.Today.Year, main.ToolStripStatusLabelPeriod.Text)
                   Assert.False(main.ToolStripStatusLabelCompany.Visible)
                   Assert.True(Forms.CompanyForm.Visible)
               End Sub)
        Assert.Contains("Setup Data Perusahaan|Data perusahaan masih kosong.", Ui.ShownSince(seen))
        Dim period = Query("SELECT month, year FROM tbl_period")
        Assert.Equal(1, period.Rows.Count)
        Assert.Equal(Date.Today.Month.ToString(), period.Rows(0)("month").ToString())
    End Sub

    ''' <summary>
    ''' A second user is seeded with a Base64-encoded password, matching the encoding the program's
    ''' login expects. A company row is seeded too, so login shows the company name instead of
    ''' asking for company setup.
    ''' </summary>
    <Fact>
    Public Sub LoginOfAnotherUserShowsTheCompanyButNotUserSetup()
        Execute("INSERT INTO tbl_user (username, password, fullname) VALUES (@p0, @p1, @p2)", "budi", EncodeBase64("rahasia"), "Budi")
        Execute("INSERT INTO tbl_company (name, npwp, address) VALUES (@p0, @p1, @p2)", "PT CONTOH MAKMUR", CompanyNpwp, "JAKARTA")
        StartProgram()
        Login("budi", "rahasia")
        Ui.Run(Sub()
                   Assert.True(Forms.MDIParent.RibbonPanelData.Enabled)
                   Assert.False(Forms.MDIParent.RibbonButtonUser.Enabled)
                   Assert.Equal("PT CONTOH MAKMUR", Forms.MDIParent.ToolStripStatusLabelCompany.Text)
                   Assert.True(Forms.MDIParent.ToolStripStatusLabelCompany.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' A refused login must leave tbl_period empty, so no period row may be written before the
    ''' credentials match.
    ''' </summary>
    <Fact>
    Public Sub WrongPasswordIsRefused()
        StartProgram()
        Dim seen = Ui.Shown.Count
        Login("admin", "salah")
        Assert.Contains("Gagal Login|Username / Password tidak ditemukan", Ui.ShownSince(seen))
        Ui.Run(Sub()
                   Assert.False(Forms.MDIParent.RibbonPanelData.Enabled)
                   Assert.True(Forms.LoginForm.Visible)
               End Sub)
        Assert.Equal(0, Count("tbl_period"))
    End Sub

    <Fact>
    Public Sub LogoutClosesChildFormsAndShowsLogin()
        StartLoggedIn()
        ' The company form is opened first so that logout has a child form to close. Afterwards
        ' only LoginForm may remain among the MDI children.
        Ui.Run(Sub() Forms.MDIParent.RibbonButtonCompany.PerformClick())
        ' The count is taken after the company click, so only the logout prompt is checked. With
        ' no answer queued, Ui clicks its first button, so logout goes ahead.
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.MDIParent.RibbonOrbMenuItemLogout.PerformClick())
        Assert.Contains("Logout?|Apakah Anda yakin ingin melakukan logout?", Ui.ShownSince(seen))
        Ui.Run(Sub()
                   Dim main = Forms.MDIParent
                   Assert.Equal({"LoginForm"}, main.MdiChildren.Select(Function(f) f.Name).ToArray())
                   Assert.Equal("", USER_NAME)
                   Assert.False(main.RibbonPanelData.Enabled)
                   Assert.False(main.ToolStripStatusLabelUsername.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndCancelKeepsTheProgram()
        StartLoggedIn()
        ' The queued Cancel answers only the exit prompt, so the main form must stay visible.
        Ui.Answers.Enqueue(DialogResult.Cancel)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.MDIParent.RibbonOrbMenuItemExit.PerformClick())
        Assert.Contains("Keluar?|Apakah Anda yakin ingin keluar dari aplikasi ini?", Ui.ShownSince(seen))
        Assert.True(Ui.Run(Function() Forms.MDIParent.Visible))
        ' The second exit, through the picture box, finds no answer queued and gets the first
        ' button, so the program should close. Either a disposed or a hidden main form passes.
        Ui.Run(Sub() Handler(Forms.MDIParent, "PictureBoxExit_Click"))
        Assert.True(Ui.Run(Function() Forms.MDIParent.IsDisposed Or Not Forms.MDIParent.Visible))
    End Sub

End Class
