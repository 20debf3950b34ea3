' Ribbon.vb: a stand-in for the third-party ribbon control, which can't be had here.
' It offers only what MDIParent uses, built from plain WinForms controls: a header row
' (orb button and tab captions) above one group per panel of the shown tab.
Imports System.Drawing

Namespace Global.System.Windows.Forms

    Public Enum RibbonOrbStyle : Office_2007 : Office_2010 : End Enum
    Public Enum RibbonTheme : Blue : Black : End Enum
    Public Enum RibbonArrowDirection : Up : Down : Right : Left : End Enum

    ' A list that tells its owner when items come (True) or go (False).
    Public Class RibbonList(Of T)
        Inherits Global.System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly _attach As Action(Of T, Boolean)

        Friend Sub New(attach As Action(Of T, Boolean))
            _attach = attach
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : _attach(item, True)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim old = Me(index) : MyBase.RemoveItem(index) : _attach(old, False)
        End Sub
    End Class

    ' Text, Enabled and Visible of tabs, panels and items; a change shows on the ribbon at once.
    Public MustInherit Class RibbonElement
        Private _text As String = "", _enabled As Boolean = True, _visible As Boolean = True

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Friend MustOverride Function Owner() As Ribbon

        Protected Sub Changed()
            Owner()?.SyncState()
        End Sub
    End Class

    ' Base of everything placed in a panel or in the orb menu.
    Public Class RibbonItem
        Inherits RibbonElement
        Private _image, _small As Image
        Friend Panel As RibbonPanel     ' set when in a panel
        Friend Menu As Ribbon           ' set when in the orb menu

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Changed()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return _small
            End Get
            Set(value As Image)
                _small = value : Changed()
            End Set
        End Property

        Friend Overrides Function Owner() As Ribbon
            Return If(Panel Is Nothing, Menu, Panel.Owner())
        End Function
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem
    End Class

    Public Class RibbonButton
        Inherits RibbonItem
        Public Event Click As EventHandler
        Public Property DropDownArrowDirection As RibbonArrowDirection = RibbonArrowDirection.Down

        ' Clicks the item as a user would: nothing happens while it, its panel or the ribbon is off.
        Public Sub PerformClick()
            If Not (Enabled AndAlso Visible) Then Return
            If Panel IsNot Nothing AndAlso Not (Panel.Enabled AndAlso Panel.Visible) Then Return
            If Owner() IsNot Nothing AndAlso Not Owner().Enabled Then Return
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class RibbonOrbMenuItem
        Inherits RibbonButton
    End Class

    ' A group of items on a tab; turning it off turns off all its buttons.
    Public Class RibbonPanel
        Inherits RibbonElement
        Friend Tab As RibbonTab
        Public Property ButtonMoreVisible As Boolean = True
        Public ReadOnly Property Items As New RibbonList(Of RibbonItem)(
            Sub(it, added)
                it.Panel = If(added, Me, Nothing) : Owner()?.StructureChanged()
            End Sub)

        Friend Overrides Function Owner() As Ribbon
            Return Tab?.Ribbon
        End Function
    End Class

    Public Class RibbonTab
        Inherits RibbonElement
        Friend Ribbon As Ribbon
        Public ReadOnly Property Panels As New RibbonList(Of RibbonPanel)(
            Sub(p, added)
                p.Tab = If(added, Me, Nothing) : Ribbon?.StructureChanged()
            End Sub)

        Friend Overrides Function Owner() As Ribbon
            Return Ribbon
        End Function
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property Text As String = ""
    End Class

    ' The menu the orb opens. Location, Size and the like are only kept.
    Public Class RibbonOrbDropDown
        Private _menu As ContextMenuStrip
        Public Property BorderRoundness As Integer
        Public Property Location As Point
        Public Property Name As String = ""
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public ReadOnly Property MenuItems As RibbonList(Of RibbonItem)

        Friend Sub New(owner As Ribbon)
            MenuItems = New RibbonList(Of RibbonItem)(Sub(it, added) it.Menu = If(added, owner, Nothing))
        End Sub

        ' Fills the menu afresh from the items, so their current state shows.
        Friend Sub Show(at As Control, pt As Point)
            If _menu Is Nothing Then _menu = New ContextMenuStrip With {.ImageScalingSize = New Size(32, 32)}   ' images fit 32x32
            _menu.Items.Clear()
            For Each it In MenuItems
                Dim mi As ToolStripItem = New ToolStripSeparator
                Dim b = TryCast(it, RibbonButton)
                If b IsNot Nothing Then mi = New ToolStripMenuItem(it.Text, If(it.Image, it.SmallImage), Sub() b.PerformClick())
                mi.Enabled = it.Enabled : mi.Visible = it.Visible
                _menu.Items.Add(mi)
            Next
            _menu.Show(at, pt)
        End Sub
    End Class

    Public Class Ribbon
        Inherits Control
        Private ReadOnly _header As New Panel With {.Dock = DockStyle.Top, .Height = 26}
        Private ReadOnly _body As New Panel With {.Dock = DockStyle.Fill}
        Private ReadOnly _orb As New Button With {.FlatStyle = FlatStyle.Flat, .BackgroundImageLayout = ImageLayout.Zoom}
        Private ReadOnly _tabLabels As New List(Of Label)
        Private ReadOnly _groups As New Dictionary(Of RibbonPanel, Panel)
        Private ReadOnly _buttons As New Dictionary(Of RibbonItem, ToolStripItem)
        Private _active As RibbonTab, _pending As Boolean, _fullHeight As Integer = 120
        Private _orbImage As Image, _orbText As String = "", _tabFont As Font, _theme As RibbonTheme

        Public ReadOnly Property Tabs As New RibbonList(Of RibbonTab)(
            Sub(t, added)
                t.Ribbon = If(added, Me, Nothing) : StructureChanged()
            End Sub)
        Public ReadOnly Property OrbDropDown As RibbonOrbDropDown
        Public ReadOnly Property QuickAcessToolbar As New RibbonQuickAccessToolbar
        Public Property CaptionBarVisible As Boolean = True
        Public Property OrbStyle As RibbonOrbStyle
        Public Property TabsMargin As New Padding(12, 2, 20, 0)

        Public Property OrbImage As Image
            Get
                Return _orbImage
            End Get
            Set(value As Image)
                _orbImage = value : SyncState()
            End Set
        End Property

        Public Property OrbText As String
            Get
                Return _orbText
            End Get
            Set(value As String)
                _orbText = value : SyncState()
            End Set
        End Property

        Public Property RibbonTabFont As Font
            Get
                Return If(_tabFont, Font)
            End Get
            Set(value As Font)
                _tabFont = value : SyncState()
            End Set
        End Property

        Public Property ThemeColor As RibbonTheme
            Get
                Return _theme
            End Get
            Set(value As RibbonTheme)
                _theme = value : SyncState()
            End Set
        End Property

        ' Minimized leaves only the header row.
        Public Property Minimized As Boolean
            Get
                Return Height <= _header.Height
            End Get
            Set(value As Boolean)
                If value = Minimized Then Return
                If value Then _fullHeight = Height
                Height = If(value, _header.Height, _fullHeight)
            End Set
        End Property

        Public Sub New()
            OrbDropDown = New RibbonOrbDropDown(Me)
            Dock = DockStyle.Top
            Height = 120
            _orb.FlatAppearance.BorderSize = 0
            AddHandler _orb.Click, Sub() OrbDropDown.Show(_orb, New Point(0, _orb.Height))
            AddHandler _header.Layout, AddressOf LayoutAll
            AddHandler _body.Layout, AddressOf LayoutAll
            _header.Controls.Add(_orb)
            Controls.Add(_body)
            Controls.Add(_header)
            SyncState()
        End Sub

        ' Tabs, panels or items came or went: build the controls again (after the event, once shown).
        Friend Sub StructureChanged()
            If Not IsHandleCreated Then Rebuild() : Return
            If _pending Then Return
            _pending = True
            BeginInvoke(New MethodInvoker(AddressOf Rebuild))
        End Sub

        Private Sub Rebuild()
            _pending = False
            Dim old As New List(Of Control)(_tabLabels)
            For Each c As Control In _body.Controls : old.Add(c) : Next
            _tabLabels.Clear() : _groups.Clear() : _buttons.Clear()
            For Each c In old : c.Dispose() : Next
            If Not Tabs.Contains(_active) Then _active = If(Tabs.Count > 0, Tabs(0), Nothing)
            For Each t In Tabs
                Dim lbl As New Label With {.AutoSize = True, .Tag = t, .Padding = New Padding(8, 3, 8, 3)}
                AddHandler lbl.Click, Sub()
                                          _active = t : StructureChanged()
                                      End Sub
                _tabLabels.Add(lbl) : _header.Controls.Add(lbl)
            Next
            If _active IsNot Nothing Then
                For Each p In _active.Panels : _body.Controls.Add(MakeGroup(p)) : Next
            End If
            SyncState()
        End Sub

        ' A group: the panel's buttons on a tool strip, its caption below.
        Private Function MakeGroup(p As RibbonPanel) As Panel
            Dim g As New Panel With {.Padding = New Padding(0, 0, 2, 0)}   ' room for the dividing line
            Dim ts As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .CanOverflow = False,
                .ImageScalingSize = New Size(32, 32), .RenderMode = ToolStripRenderMode.System}
            For Each it In p.Items
                Dim tsi As ToolStripItem = New ToolStripSeparator
                Dim b = TryCast(it, RibbonButton)
                If b IsNot Nothing Then
                    tsi = New ToolStripButton With {.TextImageRelation = TextImageRelation.ImageAboveText}
                    AddHandler tsi.Click, Sub() b.PerformClick()
                End If
                ts.Items.Add(tsi) : _buttons(it) = tsi
            Next
            g.Controls.Add(ts)
            g.Controls.Add(New Label With {.Dock = DockStyle.Bottom, .Height = 18, .TextAlign = ContentAlignment.MiddleCenter})
            AddHandler g.Paint, Sub(s, e) e.Graphics.DrawLine(SystemPens.ControlDark, g.Width - 1, 2, g.Width - 1, g.Height - 3)
            _groups(p) = g
            Return g
        End Function

        ' Puts the current state of tabs, panels and items on the controls.
        Friend Sub SyncState()
            Dim dark = _theme = RibbonTheme.Black
            _header.BackColor = If(dark, Color.FromArgb(64, 64, 64), Color.FromArgb(186, 210, 240))
            _orb.BackColor = If(dark, Color.FromArgb(30, 30, 30), Color.FromArgb(40, 90, 170))
            _orb.ForeColor = Color.White
            _orb.BackgroundImage = _orbImage
            _orb.Text = If(_orbImage Is Nothing AndAlso _orbText = "", ChrW(&H2261), _orbText)   ' a plain menu glyph
            For Each l In _tabLabels
                Dim t = CType(l.Tag, RibbonTab)
                l.Text = t.Text : l.Font = RibbonTabFont : l.Visible = t.Visible
                l.BackColor = If(t Is _active, _body.BackColor, _header.BackColor)
                l.ForeColor = If(dark AndAlso t IsNot _active, Color.White, Color.Black)
            Next
            For Each kv In _groups
                Dim p = kv.Key
                kv.Value.Visible = p.Visible
                kv.Value.Controls(0).Font = Font
                kv.Value.Controls(1).Text = p.Text
                kv.Value.Controls(1).ForeColor = If(p.Enabled, SystemColors.ControlText, SystemColors.GrayText)
                For Each it In p.Items
                    Dim tsi As ToolStripItem = Nothing
                    If Not _buttons.TryGetValue(it, tsi) Then Continue For
                    tsi.Visible = it.Visible
                    tsi.Enabled = it.Enabled AndAlso p.Enabled
                    If TypeOf it Is RibbonSeparator Then Continue For
                    tsi.Text = it.Text
                    tsi.Image = If(it.Image, it.SmallImage)
                Next
            Next
            LayoutAll()
        End Sub

        ' Places orb and tab captions in the header, and the visible groups side by side, each as
        ' wide as its buttons or caption. Runs again whenever the header or body is laid out.
        Private Sub LayoutAll()
            _orb.SetBounds(2, 1, _header.Height * 2, _header.Height - 2)
            Dim x = _orb.Right + TabsMargin.Left
            For Each l In _tabLabels
                l.Location = New Point(x, _header.Height - l.Height)
                If CType(l.Tag, RibbonTab).Visible Then x = l.Right + 2
            Next
            If _active Is Nothing Then Return
            x = 4
            For Each p In _active.Panels
                Dim g As Panel = Nothing
                If Not p.Visible OrElse Not _groups.TryGetValue(p, g) Then Continue For
                Dim w = 12
                For Each it In p.Items
                    Dim tsi As ToolStripItem = Nothing
                    If it.Visible AndAlso _buttons.TryGetValue(it, tsi) Then w += tsi.GetPreferredSize(Size.Empty).Width + tsi.Margin.Horizontal
                Next
                w = Math.Max(w, TextRenderer.MeasureText(p.Text, _body.Font).Width + 16)
                g.SetBounds(x, 3, w, Math.Max(20, _body.Height - 6))
                x += w + 4
            Next
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            SyncState()
        End Sub
    End Class

End Namespace
