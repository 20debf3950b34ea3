Imports System.Windows.Forms

Public Class LoginForm

    ' Handle scaling
    Private Sub LoginForm_Shown(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles Me.Shown
        ' Runs the same placement logic once the form is first visible, so the panel is positioned
        ' before any resize happens.
        Call LoginForm_SizeChanged(sender, e)
    End Sub
    Private Sub LoginForm_SizeChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles Me.SizeChanged
        ' The panel is centred horizontally, but its vertical offset is only a third of the
        ' centred offset. For example, a height of 600 with a panel of 300 gives 300 \ 2 = 150,
        ' and 150 / 3 = 50, which places the panel near the top.
        Panel1.Location = New Point((Width - Panel1.Width) \ 2, _
                                   CInt(((Height - Panel1.Height) \ 2) / 3))
    End Sub

    ' Handle keyboard [Enter] and [Esc]
    Private Sub LoginForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Enter triggers OK and Esc triggers Cancel; with the control box hidden, these two
        ' buttons are the only way to leave the form.
        AcceptButton = OK
        CancelButton = Cancel
        ControlBox = False
    End Sub

    Private Sub OK_Click(sender As System.Object, e As System.EventArgs) Handles OK.Click
        ' Builds a two-row array of column-name and value pairs for the lookup. The password is
        ' Base64-encoded first, so stored passwords must use the same encoding.
        Dim key(,) As String
        ReDim key(1, 1)
        key(0, 0) = "username"
        key(0, 1) = TextBoxUsername.Text
        key(1, 0) = "password"
        key(1, 1) = EncodeBase64(TextBoxPassword.Text)

        If DbIsLoginValid(key) Then
            USER_NAME = TextBoxUsername.Text

            UpdateMdiParent("RibbonPanelData", "Enable")
            ' The user button is enabled only for admins; every other item is enabled for any
            ' valid login.
            UpdateMdiParent("RibbonButtonUser", If(DbIsAdmin(), "Enable", "Disable"))
            UpdateMdiParent("RibbonOrbMenuItemChUsername", "Enable")
            UpdateMdiParent("RibbonOrbMenuItemChPassword", "Enable")
            UpdateMdiParent("RibbonOrbMenuItemLogout", "Enable")
            UpdateMdiParent("ToolStripStatusLabelUsername", "Show")

            ' The period is set up before the company is checked. The form closes only after both,
            ' and it stays open on a failed login.
            Call MandatoryPeriod()

            Call MandatoryCompany()

            Close()
        Else
            MessageBox.Show("Username / Password tidak ditemukan", "Gagal Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MandatoryPeriod()
        Dim table As String = "tbl_period"
        Dim period(,) As String

        Dim month As String
        Dim year As String

        ' Only the first row is read; a Nothing result means no period row exists yet.
        Dim data(,) As String = DbGetData(table, {"month", "year"}, Nothing)

        If Not data Is Nothing Then
            month = data(0, 0)
            year = data(0, 1)
        Else
            ' Falls back to the current month and year and stores them, so later logins find a
            ' row.
            month = Date.Now.Month
            year = Date.Now.Year
            ReDim period(1, 1)
            period(0, 0) = "month"
            period(0, 1) = month
            period(1, 0) = "year"
            period(1, 1) = year
            DbInsert(table, period)
        End If

        ' The month string is converted back to a number, so "3" gives GetMonthName(3, "ID")
        ' followed by a space and the year.
        DATE_PERIOD = FunctionModule.GetMonthName(CInt(month), "ID") & " " & year
        UpdateMdiParent("ToolStripStatusLabelPeriod", "Show")
    End Sub

    ''' <summary>
    ''' Returns True when no company row exists and CompanyForm has been opened, and False when the
    ''' name was found.
    ''' </summary>
    Function MandatoryCompany()
        Dim result As Boolean

        Dim table As String = "tbl_company"
        Dim data(,) As String = DbGetData(table, {"name"}, Nothing)

        If Not data Is Nothing Then
            COMPANY_NAME = data(0, 0)
            UpdateMdiParent("ToolStripStatusLabelCompany", "Show")
            result = False
        Else
            UpdateMdiParent("ToolStripStatusLabelCompany", "Hide")
            ShowFormInMdiParent(My.Forms.CompanyForm, My.Forms.MDIParent)
            MessageBox.Show(
                "Data perusahaan masih kosong." & Chr(13) & Chr(10) &
                "Mohon agar diisi dengan benar.",
                "Setup Data Perusahaan",
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            result = True
        End If

        Return result
    End Function

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        ' Cancel, and Esc, close the whole MDI parent window rather than only this form.
        Me.MdiParent.Close()
    End Sub
End Class
