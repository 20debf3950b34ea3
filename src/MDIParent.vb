''' <summary>
''' Main MDI host window that owns the login flow, the custom caption buttons and the ribbon
''' commands. On load it sets the icon, version label, MDI client background, window-manager panel
''' and status strip, then calls ShowLoginArea and Licensing. ShowLoginArea puts the ribbon and
''' status items back to their logged-out state and opens the login form as a child when USER_NAME
''' is empty. Logout clears USER_NAME before returning to that path, so the login form appears
''' again. Three picture boxes act as minimize, maximize and exit buttons, and FormFullScreenState
''' decides which layout the maximize button switches to. Every close request, including Exit from
''' the menu or picture box, goes through the FormClosing confirmation.
''' </summary>
Public Class MDIParent
    ''' <summary>
    ''' Starts False, so the first Maximize click switches to the full-screen state.
    ''' </summary>
    Dim FormFullScreenState As Boolean
    ''' <summary>
    ''' One ToolTip serves all three hover handlers, and SetToolTip sets the text for each control
    ''' separately.
    ''' </summary>
    Dim tTip As New ToolTip
    Dim mouse_offset As Point

    ''' <summary>
    ''' Toggles between two layouts. Going to full screen fills the working area. Leaving it
    ''' resizes to the working area minus 545 px, e.g. 1920 wide gives 1375.
    ''' </summary>
    Private Sub FormScreenState()
        If FormFullScreenState = True Then
            FormFullScreenState = False
            PictureBoxMaximize.BackgroundImage = My.Resources.window_maximize_16
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 545
        Else
            FormFullScreenState = True
            PictureBoxMaximize.BackgroundImage = My.Resources.window_split_vertical_16
            Me.Bounds = Screen.PrimaryScreen.WorkingArea
        End If

        ' The caption buttons are placed from the new width, right to left: exit sits 36 px from
        ' the right edge and each next button sits 32 px left of the previous one. For example, a
        ' width of 1375 gives X positions of 1339, 1307 and 1275, so this block has to run after
        ' the resize.
        PictureBoxExit.Location = New Point(Me.Width - 36, PictureBoxExit.Location.Y)
        PictureBoxMaximize.Location = New Point(PictureBoxExit.Location.X - 32, PictureBoxMaximize.Location.Y)
        PictureBoxMinimize.Location = New Point(PictureBoxMaximize.Location.X - 32, PictureBoxMinimize.Location.Y)
    End Sub

    Private Sub MDIParent_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The file name is appended straight onto AppPath, so AppPath has to carry its own
        ' trailing separator.
        Icon = New Icon(AppPath & "sefa.ico")
        ToolStripStatusLabelVersion.Text = "Version " & Application.ProductVersion

        Dim ctl As Control
        ' An MDI container shows its client area through an MdiClient child control; only the
        ' first one found is recoloured.
        For Each ctl In Me.Controls
            If TypeOf ctl Is MdiClient Then
                ctl.BackColor = SystemColors.Control
                Exit For
            End If
        Next

        With WindowManagerPanel1
            .DisableHTileAction = True
            .DisablePopoutAction = True
            .DisableTileAction = True
            .ShowIcons = False
            .ShowLayoutButtons = False
            .ShowTitle = False
            .AutoHide = True
            ' Reduces the panel's designer height by 14 px.
            .Size = New Size(.Size.Width, .Size.Height - 14)
        End With

        With StatusStrip
            .BackColor = Color.FromArgb(192, 192, 255)
            .ForeColor = Color.Navy
            .ShowItemToolTips = True
        End With

        ShowLoginArea()

        ' Lets pending window messages, such as painting the newly shown login form, run before
        ' Licensing starts.
        Application.DoEvents()

        Licensing()
    End Sub

    Private Sub MDIParent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled by default and allowed only when OK is chosen, so Cancel or
        ' dismissing the box keeps the application open.
        e.Cancel = True
        If MessageBox.Show("Apakah Anda yakin ingin keluar dari aplikasi ini?", "Keluar?", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            e.Cancel = False
        End If
    End Sub

#Region "Login Area"
    Private Sub ShowLoginArea()
        ClearStatusStrip()

        ' When a user name is already set, only the reset in ClearStatusStrip happens and no login
        ' form opens.
        If USER_NAME = String.Empty Then
            LoginForm.MdiParent = Me
            LoginForm.Show()
        End If
    End Sub

    Private Sub ClearStatusStrip()
        ' Each item is named by a string together with the action word "Disable" or "Hide", so
        ' these strings have to match the names UpdateMdiParent looks up.
        UpdateMdiParent("RibbonPanelData", "Disable")
        UpdateMdiParent("RibbonOrbMenuItemChUsername", "Disable")
        UpdateMdiParent("RibbonOrbMenuItemChPassword", "Disable")
        UpdateMdiParent("RibbonOrbMenuItemLogout", "Disable")
        UpdateMdiParent("ToolStripStatusLabelUsername", "Hide")
        UpdateMdiParent("ToolStripStatusLabelCompany", "Hide")
        UpdateMdiParent("ToolStripStatusLabelPeriod", "Hide")
    End Sub

#End Region

#Region "Ribbon Orb Menu Item Process"
    Private Sub RibbonOrbMenuItemExit_Click(sender As System.Object, e As System.EventArgs) Handles RibbonOrbMenuItemExit.Click
        Me.Close()
    End Sub

    Private Sub RibbonOrbMenuItemLogout_Click(sender As System.Object, e As System.EventArgs) Handles RibbonOrbMenuItemLogout.Click
        If MessageBox.Show("Apakah Anda yakin ingin melakukan logout?", "Logout?", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            ' USER_NAME is cleared before ShowLoginArea runs, so its empty-name check passes and
            ' the login form is shown again after CloseAllForm.
            USER_NAME = String.Empty
            CloseAllForm()
            ShowLoginArea()
        End If
    End Sub

    Private Sub RibbonOrbMenuItemChPassword_Click(sender As System.Object, e As System.EventArgs) Handles RibbonOrbMenuItemChPassword.Click
        ' Opens as a modal dialog, which blocks the parent until it closes.
        ChangePasswordForm.ShowDialog()
    End Sub

    Private Sub RibbonOrbMenuItemChUsername_Click(sender As System.Object, e As System.EventArgs) Handles RibbonOrbMenuItemChUsername.Click
        ChangeUsernameForm.ShowDialog()
    End Sub

#End Region

#Region "Main Menu Process"

#Region "Picture Box Mouse Event"
    ''' <summary>
    ''' One shared handler resets all three buttons, so a hover colour is cleared whichever button
    ''' the pointer leaves.
    ''' </summary>
    Private Sub PictureBox_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBoxMinimize.MouseLeave, PictureBoxMaximize.MouseLeave, PictureBoxExit.MouseLeave
        PictureBoxMinimize.BackColor = SystemColors.GradientActiveCaption
        PictureBoxMaximize.BackColor = SystemColors.GradientActiveCaption
        PictureBoxExit.BackColor = SystemColors.GradientActiveCaption
    End Sub

    Private Sub PictureBoxMinimize_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBoxMinimize.MouseHover
        PictureBoxMinimize.BackColor = Color.SkyBlue
        tTip.SetToolTip(PictureBoxMinimize, "Minimize")
    End Sub

    Private Sub PictureBoxMinimize_Click(sender As Object, e As System.EventArgs) Handles PictureBoxMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBoxMaximize_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBoxMaximize.MouseHover
        PictureBoxMaximize.BackColor = Color.SkyBlue
        ' The tooltip names what the next click will do: "Split Vertical" while in full screen,
        ' matching the icon FormScreenState sets.
        tTip.SetToolTip(PictureBoxMaximize, IIf(FormFullScreenState, "Split Vertical", "Maximize"))
    End Sub

    Private Sub PictureBoxMaximize_Click(sender As Object, e As System.EventArgs) Handles PictureBoxMaximize.Click
        FormScreenState()
    End Sub

    Private Sub PictureBoxExit_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBoxExit.MouseHover
        PictureBoxExit.BackColor = Color.Red
        tTip.SetToolTip(PictureBoxExit, "Exit")
    End Sub

    Private Sub PictureBoxExit_Click(sender As Object, e As System.EventArgs) Handles PictureBoxExit.Click
        ' Reuses the orb Exit handler, so this path also reaches Me.Close and the FormClosing
        ' confirmation.
        Call RibbonOrbMenuItemExit_Click(sender, e)
    End Sub
#End Region

#Region "Ribbon Button Click"
    Private Sub RibbonButtonPeriod_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonPeriod.Click
        ' These ribbon buttons open their forms as children of this window through
        ' ShowFormInMdiParent, unlike the license and about buttons, which open modal dialogs.
        ShowFormInMdiParent(PeriodForm, Me)
    End Sub

    Private Sub RibbonButtonCompany_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonCompany.Click
        ShowFormInMdiParent(CompanyForm, Me)
    End Sub

    Private Sub RibbonButtonUser_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonUser.Click
        ShowFormInMdiParent(UserForm, Me)
    End Sub

    Private Sub RibbonButtonTaxIncome_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonTaxIncome.Click
        ShowFormInMdiParent(IncomeTaxListForm, Me)
    End Sub

    Private Sub RibbonButtonLicense_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonLicense.Click
        RegistrationForm.ShowDialog()
    End Sub

    Private Sub RibbonButtonAbout_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonAbout.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub RibbonButtonHelp_Click(sender As System.Object, e As System.EventArgs) Handles RibbonButtonHelp.Click
    End Sub

#End Region

#Region "Status Strip Mouse Event"
    Private Sub StatusStrip_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip.MouseDown
    End Sub

    Private Sub StatusStrip_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip.MouseMove
    End Sub

#End Region

#End Region

End Class
