' Stands in for DevExpress.XtraBars (BarManager toolbars) and DevExpress.XtraBars.Docking (dock panels), built on ToolStrip and Panel.

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        Top
    End Enum
    Public Enum BarLinkUserDefines
        PaintStyle
    End Enum
    Public Enum BarItemPaintStyle
        CaptionGlyph
    End Enum

    Public Class BarShortcut
        Inherits KeyShortcut
        Public Sub New(key As Keys)
            MyBase.New(key)
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
    End Class

    Public Class BarItem
        Friend ReadOnly Buttons As New List(Of ToolStripItem)
        Private _enabled As Boolean = True
        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String
        Public Property ItemShortcut As BarShortcut
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Event ItemClick(sender As Object, e As ItemClickEventArgs)
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each b In Buttons
                    b.Enabled = value
                Next
            End Set
        End Property
        Friend Sub PerformClick()
            ' Here the args have no members, so a handler gets the item only from sender, not from
            ' e.Item as in DevExpress.
            If _enabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
        End Sub
        ''' <summary>
        ''' Only the item and the group flag are kept; key tip, visibility, width, glyph and paint
        ''' style are dropped, whereas DevExpress applies them to the link.
        ''' </summary>
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean,
                       mostRecentlyUsed As Boolean, width As Integer, glyph As Object, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Friend ReadOnly Item As BarItem, BeginGroup As Boolean
    End Class

    ''' <summary>
    ''' No code here reads these options, whereas in DevExpress they change how the bar is drawn.
    ''' </summary>
    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawBorder As Boolean
        Public Property DrawDragBorder As Boolean
        Public Property MultiLine As Boolean
        Public Property RotateWhenVertical As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Public Property BarName As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Text As String
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly Property OptionsBar As New BarOptions
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    ''' <summary>Shows each bar as a ToolStrip in the top dock control once initialisation ends; runs item shortcuts.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property DockManager As Object
        Public Property MainMenu As Bar
        Public Property MaxItemId As Integer
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                ' Setting Form to anything but an XtraForm fails here; DevExpress's BarManager
                ' accepts any form.
                DirectCast(value, XtraEditors.XtraForm).BarManagers.Add(Me)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Every bar is stacked into the top dock control, whatever its DockStyle, DockRow or
            ' DockCol, while DevExpress places each bar by these settings.
            Dim target = DockControls.Find(Function(d) d.Dock = DockStyle.Top)
            target.Height = 0
            For Each b In Bars
                Dim ts As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .CanOverflow = True}
                For Each l In b.LinksPersistInfo
                    Dim it = l.Item
                    If l.BeginGroup AndAlso ts.Items.Count > 0 Then ts.Items.Add(New ToolStripSeparator)
                    Dim btn As New ToolStripButton(it.Caption, If(it.ImageOptions.Image, it.ImageOptions.LargeImage)) With {
                        .Enabled = it.Enabled, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText,
                        .TextImageRelation = TextImageRelation.ImageBeforeText}
                    AddHandler btn.Click, Sub() it.PerformClick()
                    it.Buttons.Add(btn)
                    ts.Items.Add(btn)
                Next
                target.Controls.Add(ts)
                target.Height += ts.Height
            Next
        End Sub
        ''' <summary>Runs the enabled item whose shortcut is these keys.</summary>
        Friend Function RunShortcut(keys As Keys) As Boolean
            For Each it In Items
                If it.ItemShortcut IsNot Nothing AndAlso it.ItemShortcut.Key = keys AndAlso it.Enabled Then
                    it.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle
        Bottom = DockStyle.Bottom
    End Enum

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As Control
        Public Property MenuManager As Object
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        ''' <summary>
        ''' The body is empty here, unlike DevExpress, whose DockManager lays out its panels;
        ''' docking comes only from each panel's WinForms Dock.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A captioned panel docked to a side of its form; its ControlContainer fills it.</summary>
    Public Class DockPanel
        Inherits Panel
        Public Sub New()
            Padding = New Padding(2, 26, 2, 2)
            ResizeRedraw = True
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Shadows Property Dock As DockingStyle
            Get
                Return CType(MyBase.Dock, DockingStyle)
            End Get
            Set(value As DockingStyle)
                MyBase.Dock = CType(value, DockStyle)
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then e.Control.Dock = DockStyle.Fill
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Util.PaintCaption(e.Graphics, New Rectangle(0, 0, Width, 24), Text, Util.Use(Appearance, Font), ForeColor, ImageOptions.Image)
            e.Graphics.DrawRectangle(Pens.Silver, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class
End Namespace
