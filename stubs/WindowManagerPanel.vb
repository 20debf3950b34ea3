' WindowManagerPanel.vb: a stand-in for the third-party MDI window manager panel, which can't
' be had here. It shows one tab per open MDI child of its form; clicking a tab activates that
' child. The look-and-action settings MDIParent sets are only kept.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.MDIWindowManager

    Public Enum ButtonRenderMode
        ShowAllButtons
    End Enum

    Public Enum WindowManagerOrientation
        Right
    End Enum

    Public Enum TabStyle
        StyleVS2010
    End Enum

    Public Enum TabsProvider
        DockSkin
    End Enum

    Public Class WindowManagerPanel
        Inherits Control
        Private ReadOnly _strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _tabs As New Dictionary(Of Form, ToolStripButton)
        Private ReadOnly _closed As New List(Of Form)   ' closed but maybe still listed by the parent
        Private _form As Form, _autoHide As Boolean

        Public Property AllowUserVerticalRepositioning As Boolean
        Public Property AutoDetectMdiChildWindows As Boolean = True
        Public Property ButtonRenderMode As ButtonRenderMode
        Public Property DisableCloseAction As Boolean
        Public Property DisableHTileAction As Boolean
        Public Property DisablePopoutAction As Boolean
        Public Property DisableTileAction As Boolean
        Public Property EnableTabPaintEvent As Boolean
        Public Property MinMode As Boolean
        Public Property Orientation As WindowManagerOrientation
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowIcons As Boolean = True
        Public Property ShowLayoutButtons As Boolean = True
        Public Property ShowTitle As Boolean = True
        Public Property Style As TabStyle
        Public Property TabRenderMode As TabsProvider
        Public Property TitleBackColor As Color = SystemColors.ControlDark
        Public Property TitleForeColor As Color = SystemColors.ControlLightLight

        ' When on, the panel is hidden while no child is open.
        Public Property AutoHide As Boolean
            Get
                Return _autoHide
            End Get
            Set(value As Boolean)
                _autoHide = value
                If Not value Then Visible = True
                UpdateTabs()
            End Set
        End Property

        Public Sub New()
            Dock = DockStyle.Top
            Height = 28
            Controls.Add(_strip)
        End Sub

        ' Follows the form the panel is put on.
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Dim f = TryCast(Parent, Form)
            If f Is _form Then Return
            If _form IsNot Nothing Then RemoveHandler _form.MdiChildActivate, AddressOf Form_MdiChildActivate
            _form = f
            If _form IsNot Nothing Then AddHandler _form.MdiChildActivate, AddressOf Form_MdiChildActivate
            UpdateTabs()
        End Sub

        Private Sub Form_MdiChildActivate(sender As Object, e As EventArgs)
            UpdateTabs()
        End Sub

        Private Sub Child_FormClosed(sender As Object, e As FormClosedEventArgs)
            _closed.Add(CType(sender, Form))
            UpdateTabs()
        End Sub

        Private Sub Child_Changed(sender As Object, e As EventArgs)
            UpdateTabs()
        End Sub

        ' Brings the tabs in line with the parent's open children, marking the active one.
        Private Sub UpdateTabs()
            Dim open As New List(Of Form)
            If _form IsNot Nothing AndAlso _form.IsMdiContainer Then
                For Each c In _form.MdiChildren
                    If Not c.IsDisposed AndAlso Not _closed.Contains(c) AndAlso c.Visible Then open.Add(c)
                Next
                _closed.RemoveAll(Function(c) Array.IndexOf(_form.MdiChildren, c) < 0)
            End If
            For Each c In New List(Of Form)(_tabs.Keys)
                If open.Contains(c) Then Continue For
                _strip.Items.Remove(_tabs(c)) : _tabs(c).Dispose() : _tabs.Remove(c)
                If c.IsDisposed OrElse _closed.Contains(c) Then Unhook(c)
            Next
            For Each c In open
                If Not _tabs.ContainsKey(c) Then
                    Dim tab As New ToolStripButton With {.Tag = c}
                    AddHandler tab.Click, AddressOf Tab_Click
                    _tabs(c) = tab : _strip.Items.Add(tab)
                    Unhook(c)
                    AddHandler c.FormClosed, AddressOf Child_FormClosed
                    AddHandler c.TextChanged, AddressOf Child_Changed
                    AddHandler c.VisibleChanged, AddressOf Child_Changed
                End If
                _tabs(c).Text = c.Text
                _tabs(c).Checked = c Is _form.ActiveMdiChild
            Next
            If _autoHide Then Visible = open.Count > 0
        End Sub

        Private Sub Unhook(c As Form)
            RemoveHandler c.FormClosed, AddressOf Child_FormClosed
            RemoveHandler c.TextChanged, AddressOf Child_Changed
            RemoveHandler c.VisibleChanged, AddressOf Child_Changed
        End Sub

        Private Sub Tab_Click(sender As Object, e As EventArgs)
            Dim c = CType(CType(sender, ToolStripItem).Tag, Form)
            If c.WindowState = FormWindowState.Minimized Then c.WindowState = FormWindowState.Normal
            c.Activate()
        End Sub
    End Class

End Namespace
