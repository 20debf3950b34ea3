<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelLicense = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelSpUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelSpCompany = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelCompany = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelSpPeriod = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelPeriod = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Ribbon1 = New System.Windows.Forms.Ribbon()
        Me.RibbonOrbMenuItemChUsername = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonOrbMenuItemChPassword = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonSeparator1 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonOrbMenuItemLogout = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonOrbMenuItemExit = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonTabMenu = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanelData = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButtonPeriod = New System.Windows.Forms.RibbonButton()
        Me.RibbonButtonCompany = New System.Windows.Forms.RibbonButton()
        Me.RibbonButtonUser = New System.Windows.Forms.RibbonButton()
        Me.RibbonSeparator2 = New System.Windows.Forms.RibbonSeparator()
        Me.RibbonButtonTaxIncome = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanelProduct = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButtonLicense = New System.Windows.Forms.RibbonButton()
        Me.RibbonButtonAbout = New System.Windows.Forms.RibbonButton()
        Me.RibbonButtonHelp = New System.Windows.Forms.RibbonButton()
        Me.WindowManagerPanel1 = New MDIWindowManager.WindowManagerPanel()
        Me.PictureBoxExit = New System.Windows.Forms.PictureBox()
        Me.PictureBoxMaximize = New System.Windows.Forms.PictureBox()
        Me.PictureBoxMinimize = New System.Windows.Forms.PictureBox()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PictureBoxExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMaximize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelLicense, Me.ToolStripStatusLabelSpUsername, Me.ToolStripStatusLabelUsername, Me.ToolStripStatusLabelSpCompany, Me.ToolStripStatusLabelCompany, Me.ToolStripStatusLabelSpPeriod, Me.ToolStripStatusLabelPeriod, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabelVersion})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip.TabIndex = 2
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabelLicense
        '
        Me.ToolStripStatusLabelLicense.Image = My.Resources.Resources.ribbon_product_licence
        Me.ToolStripStatusLabelLicense.Name = "ToolStripStatusLabelLicense"
        Me.ToolStripStatusLabelLicense.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabelLicense.Text = "Lisensi"
        '
        'ToolStripStatusLabelSpUsername
        '
        Me.ToolStripStatusLabelSpUsername.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabelSpUsername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 1)
        Me.ToolStripStatusLabelSpUsername.Name = "ToolStripStatusLabelSpUsername"
        Me.ToolStripStatusLabelSpUsername.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripStatusLabelUsername
        '
        Me.ToolStripStatusLabelUsername.Image = My.Resources.Resources.ribbon_setup_administrator
        Me.ToolStripStatusLabelUsername.Name = "ToolStripStatusLabelUsername"
        Me.ToolStripStatusLabelUsername.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabelUsername.Text = "Username"
        Me.ToolStripStatusLabelUsername.ToolTipText = "Username"
        '
        'ToolStripStatusLabelSpCompany
        '
        Me.ToolStripStatusLabelSpCompany.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabelSpCompany.Margin = New System.Windows.Forms.Padding(3, 2, 3, 1)
        Me.ToolStripStatusLabelSpCompany.Name = "ToolStripStatusLabelSpCompany"
        Me.ToolStripStatusLabelSpCompany.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripStatusLabelCompany
        '
        Me.ToolStripStatusLabelCompany.Image = My.Resources.Resources.ribbon_setup_company
        Me.ToolStripStatusLabelCompany.Name = "ToolStripStatusLabelCompany"
        Me.ToolStripStatusLabelCompany.Size = New System.Drawing.Size(84, 17)
        Me.ToolStripStatusLabelCompany.Text = "Perusahaan"
        '
        'ToolStripStatusLabelSpPeriod
        '
        Me.ToolStripStatusLabelSpPeriod.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabelSpPeriod.Margin = New System.Windows.Forms.Padding(3, 2, 3, 1)
        Me.ToolStripStatusLabelSpPeriod.Name = "ToolStripStatusLabelSpPeriod"
        Me.ToolStripStatusLabelSpPeriod.Size = New System.Drawing.Size(4, 19)
        '
        'ToolStripStatusLabelPeriod
        '
        Me.ToolStripStatusLabelPeriod.Image = My.Resources.Resources.ribbon_setup_calendar
        Me.ToolStripStatusLabelPeriod.Name = "ToolStripStatusLabelPeriod"
        Me.ToolStripStatusLabelPeriod.Size = New System.Drawing.Size(63, 17)
        Me.ToolStripStatusLabelPeriod.Text = "Periode"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(617, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'ToolStripStatusLabelVersion
        '
        Me.ToolStripStatusLabelVersion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabelVersion.Name = "ToolStripStatusLabelVersion"
        Me.ToolStripStatusLabelVersion.Size = New System.Drawing.Size(81, 17)
        Me.ToolStripStatusLabelVersion.Text = "Version 1.0.0.0"
        '
        'Ribbon1
        '
        Me.Ribbon1.CaptionBarVisible = False
        Me.Ribbon1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Minimized = False
        Me.Ribbon1.Name = "Ribbon1"
        '
        'Ribbon1.OrbDropDown
        '
        Me.Ribbon1.OrbDropDown.BorderRoundness = 8
        Me.Ribbon1.OrbDropDown.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonOrbMenuItemChUsername)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonOrbMenuItemChPassword)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonSeparator1)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonOrbMenuItemLogout)
        Me.Ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonOrbMenuItemExit)
        Me.Ribbon1.OrbDropDown.Name = ""
        Me.Ribbon1.OrbDropDown.Size = New System.Drawing.Size(160, 251)
        Me.Ribbon1.OrbDropDown.TabIndex = 0
        Me.Ribbon1.OrbImage = CType(resources.GetObject("Ribbon1.OrbImage"), System.Drawing.Image)
        Me.Ribbon1.OrbStyle = System.Windows.Forms.RibbonOrbStyle.Office_2010
        Me.Ribbon1.OrbText = ""
        Me.Ribbon1.QuickAcessToolbar.Text = ""
        Me.Ribbon1.RibbonTabFont = New System.Drawing.Font("Trebuchet MS", 9.0!)
        Me.Ribbon1.Size = New System.Drawing.Size(1024, 120)
        Me.Ribbon1.TabIndex = 1
        Me.Ribbon1.Tabs.Add(Me.RibbonTabMenu)
        Me.Ribbon1.TabsMargin = New System.Windows.Forms.Padding(12, 2, 20, 0)
        Me.Ribbon1.Text = "Ribbon1"
        Me.Ribbon1.ThemeColor = System.Windows.Forms.RibbonTheme.Black
        '
        'RibbonOrbMenuItemChUsername
        '
        Me.RibbonOrbMenuItemChUsername.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.RibbonOrbMenuItemChUsername.Image = My.Resources.Resources.ribbon_file_user_edit
        Me.RibbonOrbMenuItemChUsername.SmallImage = My.Resources.Resources.ribbon_file_user_edit
        Me.RibbonOrbMenuItemChUsername.Text = "Ubah Username"
        '
        'RibbonOrbMenuItemChPassword
        '
        Me.RibbonOrbMenuItemChPassword.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.RibbonOrbMenuItemChPassword.Image = My.Resources.Resources.ribbon_file_password_edit
        Me.RibbonOrbMenuItemChPassword.SmallImage = My.Resources.Resources.ribbon_file_password_edit
        Me.RibbonOrbMenuItemChPassword.Text = "Ubah Password"
        '
        'RibbonSeparator1
        '
        '
        'RibbonOrbMenuItemLogout
        '
        Me.RibbonOrbMenuItemLogout.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.RibbonOrbMenuItemLogout.Image = My.Resources.Resources.ribbon_file_hibernate
        Me.RibbonOrbMenuItemLogout.SmallImage = My.Resources.Resources.ribbon_file_hibernate
        Me.RibbonOrbMenuItemLogout.Text = "Logout"
        '
        'RibbonOrbMenuItemExit
        '
        Me.RibbonOrbMenuItemExit.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.RibbonOrbMenuItemExit.Image = My.Resources.Resources.ribbon_file_turn_off
        Me.RibbonOrbMenuItemExit.SmallImage = My.Resources.Resources.ribbon_file_turn_off
        Me.RibbonOrbMenuItemExit.Text = "Exit"
        '
        'RibbonTabMenu
        '
        Me.RibbonTabMenu.Panels.Add(Me.RibbonPanelData)
        Me.RibbonTabMenu.Panels.Add(Me.RibbonPanelProduct)
        Me.RibbonTabMenu.Text = "Menu"
        '
        'RibbonPanelData
        '
        Me.RibbonPanelData.ButtonMoreVisible = False
        Me.RibbonPanelData.Items.Add(Me.RibbonButtonPeriod)
        Me.RibbonPanelData.Items.Add(Me.RibbonButtonCompany)
        Me.RibbonPanelData.Items.Add(Me.RibbonButtonUser)
        Me.RibbonPanelData.Items.Add(Me.RibbonSeparator2)
        Me.RibbonPanelData.Items.Add(Me.RibbonButtonTaxIncome)
        Me.RibbonPanelData.Text = "Data"
        '
        'RibbonButtonPeriod
        '
        Me.RibbonButtonPeriod.Image = My.Resources.Resources.ribbon_setup_calendar
        Me.RibbonButtonPeriod.SmallImage = CType(resources.GetObject("RibbonButtonPeriod.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonPeriod.Text = "Setup Periode"
        '
        'RibbonButtonCompany
        '
        Me.RibbonButtonCompany.Image = My.Resources.Resources.ribbon_setup_company
        Me.RibbonButtonCompany.SmallImage = CType(resources.GetObject("RibbonButtonCompany.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonCompany.Text = "Setup Perusahaan"
        '
        'RibbonButtonUser
        '
        Me.RibbonButtonUser.Enabled = False
        Me.RibbonButtonUser.Image = My.Resources.Resources.ribbon_setup_administrator
        Me.RibbonButtonUser.SmallImage = CType(resources.GetObject("RibbonButtonUser.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonUser.Text = "Setup User"
        '
        'RibbonButtonTaxIncome
        '
        Me.RibbonButtonTaxIncome.Image = CType(resources.GetObject("RibbonButtonTaxIncome.Image"), System.Drawing.Image)
        Me.RibbonButtonTaxIncome.SmallImage = CType(resources.GetObject("RibbonButtonTaxIncome.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonTaxIncome.Text = "Pajak Masukan"
        '
        'RibbonPanelProduct
        '
        Me.RibbonPanelProduct.ButtonMoreVisible = False
        Me.RibbonPanelProduct.Items.Add(Me.RibbonButtonLicense)
        Me.RibbonPanelProduct.Items.Add(Me.RibbonButtonAbout)
        Me.RibbonPanelProduct.Items.Add(Me.RibbonButtonHelp)
        Me.RibbonPanelProduct.Text = "Produk"
        '
        'RibbonButtonLicense
        '
        Me.RibbonButtonLicense.Image = My.Resources.Resources.ribbon_product_licence
        Me.RibbonButtonLicense.SmallImage = CType(resources.GetObject("RibbonButtonLicense.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonLicense.Text = "Daftar Lisensi"
        '
        'RibbonButtonAbout
        '
        Me.RibbonButtonAbout.Image = My.Resources.Resources.ribbon_product_info
        Me.RibbonButtonAbout.SmallImage = CType(resources.GetObject("RibbonButtonAbout.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonAbout.Text = "Tentang Kami"
        '
        'RibbonButtonHelp
        '
        Me.RibbonButtonHelp.Image = My.Resources.Resources.ribbon_product_help
        Me.RibbonButtonHelp.SmallImage = CType(resources.GetObject("RibbonButtonHelp.SmallImage"), System.Drawing.Image)
        Me.RibbonButtonHelp.Text = "Panduan"
        '
        'WindowManagerPanel1
        '
        Me.WindowManagerPanel1.AllowUserVerticalRepositioning = False
        Me.WindowManagerPanel1.AutoDetectMdiChildWindows = True
        Me.WindowManagerPanel1.AutoHide = False
        Me.WindowManagerPanel1.ButtonRenderMode = MDIWindowManager.ButtonRenderMode.ShowAllButtons
        Me.WindowManagerPanel1.DisableCloseAction = False
        Me.WindowManagerPanel1.DisableHTileAction = False
        Me.WindowManagerPanel1.DisablePopoutAction = False
        Me.WindowManagerPanel1.DisableTileAction = False
        Me.WindowManagerPanel1.EnableTabPaintEvent = False
        Me.WindowManagerPanel1.Location = New System.Drawing.Point(2, 122)
        Me.WindowManagerPanel1.MinMode = False
        Me.WindowManagerPanel1.Name = "WindowManagerPanel1"
        Me.WindowManagerPanel1.Orientation = MDIWindowManager.WindowManagerOrientation.Right
        Me.WindowManagerPanel1.ShowCloseButton = True
        Me.WindowManagerPanel1.ShowIcons = True
        Me.WindowManagerPanel1.ShowLayoutButtons = True
        Me.WindowManagerPanel1.ShowTitle = True
        Me.WindowManagerPanel1.Size = New System.Drawing.Size(1020, 42)
        Me.WindowManagerPanel1.Style = MDIWindowManager.TabStyle.StyleVS2010
        Me.WindowManagerPanel1.TabIndex = 3
        Me.WindowManagerPanel1.TabRenderMode = MDIWindowManager.TabsProvider.DockSkin
        Me.WindowManagerPanel1.Text = "WindowManagerPanel1"
        Me.WindowManagerPanel1.TitleBackColor = System.Drawing.SystemColors.ControlDark
        Me.WindowManagerPanel1.TitleForeColor = System.Drawing.SystemColors.ControlLightLight
        '
        'PictureBoxExit
        '
        Me.PictureBoxExit.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PictureBoxExit.BackgroundImage = My.Resources.Resources.window_close_16
        Me.PictureBoxExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxExit.Location = New System.Drawing.Point(750, 2)
        Me.PictureBoxExit.Name = "PictureBoxExit"
        Me.PictureBoxExit.Size = New System.Drawing.Size(32, 26)
        Me.PictureBoxExit.TabIndex = 11
        Me.PictureBoxExit.TabStop = False
        Me.PictureBoxExit.Visible = False
        '
        'PictureBoxMaximize
        '
        Me.PictureBoxMaximize.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PictureBoxMaximize.BackgroundImage = My.Resources.Resources.window_split_vertical_16
        Me.PictureBoxMaximize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxMaximize.Location = New System.Drawing.Point(719, 2)
        Me.PictureBoxMaximize.Name = "PictureBoxMaximize"
        Me.PictureBoxMaximize.Size = New System.Drawing.Size(32, 26)
        Me.PictureBoxMaximize.TabIndex = 13
        Me.PictureBoxMaximize.TabStop = False
        Me.PictureBoxMaximize.Visible = False
        '
        'PictureBoxMinimize
        '
        Me.PictureBoxMinimize.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PictureBoxMinimize.BackgroundImage = My.Resources.Resources.window_minimize_16
        Me.PictureBoxMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxMinimize.Location = New System.Drawing.Point(688, 2)
        Me.PictureBoxMinimize.Name = "PictureBoxMinimize"
        Me.PictureBoxMinimize.Size = New System.Drawing.Size(32, 26)
        Me.PictureBoxMinimize.TabIndex = 14
        Me.PictureBoxMinimize.TabStop = False
        Me.PictureBoxMinimize.Visible = False
        '
        'MDIParent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 600)
        Me.Controls.Add(Me.PictureBoxMinimize)
        Me.Controls.Add(Me.PictureBoxMaximize)
        Me.Controls.Add(Me.PictureBoxExit)
        Me.Controls.Add(Me.WindowManagerPanel1)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(1024, 600)
        Me.Name = "MDIParent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scanner eFaktur"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PictureBoxExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMaximize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabelUsername As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Ribbon1 As System.Windows.Forms.Ribbon
    Friend WithEvents RibbonTabMenu As System.Windows.Forms.RibbonTab
    Friend WithEvents RibbonPanelData As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonButtonPeriod As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButtonCompany As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButtonUser As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonOrbMenuItemChUsername As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents RibbonOrbMenuItemChPassword As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents RibbonSeparator1 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonOrbMenuItemLogout As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents RibbonOrbMenuItemExit As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents RibbonSeparator2 As System.Windows.Forms.RibbonSeparator
    Friend WithEvents RibbonButtonTaxIncome As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonPanelProduct As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonButtonLicense As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButtonAbout As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButtonHelp As System.Windows.Forms.RibbonButton
    Friend WithEvents WindowManagerPanel1 As MDIWindowManager.WindowManagerPanel
    Friend WithEvents ToolStripStatusLabelSpCompany As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelCompany As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelSpPeriod As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelPeriod As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelSpUsername As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelLicense As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelVersion As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents PictureBoxExit As PictureBox
    Friend WithEvents PictureBoxMaximize As PictureBox
    Friend WithEvents PictureBoxMinimize As PictureBox
End Class
