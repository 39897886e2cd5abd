' Stands in for DevExpress.XtraBars (BarManager toolbars) and DevExpress.XtraBars.Docking (dock panels), built on ToolStrip and Panel.

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
    End Enum
    Public Enum BarLinkUserDefines
        None
        PaintStyle
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Friend ReadOnly Key As Keys
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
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
            If _enabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
        End Sub
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean,
                       mostRecentlyUsed As Boolean, width As Integer, glyph As Object, paintStyle As BarItemPaintStyle)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Friend ReadOnly Item As BarItem, BeginGroup As Boolean
    End Class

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
        Private _form As Control, built As Boolean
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
                Dim xf = TryCast(value, XtraEditors.XtraForm)
                If xf IsNot Nothing Then
                    xf.BarManagers.Add(Me)
                ElseIf TypeOf value Is Form Then
                    Dim f = DirectCast(value, Form)
                    f.KeyPreview = True
                    AddHandler f.KeyDown, Sub(s As Object, e As KeyEventArgs)
                                              If RunShortcut(e.KeyData) Then e.Handled = True : e.SuppressKeyPress = True
                                          End Sub
                End If
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If built Then Return
            built = True
            Dim target As BarDockControl = Nothing
            For Each d In DockControls
                If d.Dock = DockStyle.Top Then target = d : Exit For
            Next
            If target Is Nothing Then Return
            For Each b In Bars
                Dim ts As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .CanOverflow = True}
                For Each l In b.LinksPersistInfo
                    Dim it = l.Item
                    If it Is Nothing Then Continue For
                    If l.BeginGroup AndAlso ts.Items.Count > 0 Then ts.Items.Add(New ToolStripSeparator)
                    Dim btn As New ToolStripButton(it.Caption, If(it.ImageOptions.Image, it.ImageOptions.LargeImage)) With {
                        .Enabled = it.Enabled, .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText,
                        .TextImageRelation = TextImageRelation.ImageBeforeText}
                    AddHandler btn.Click, Sub() it.PerformClick()
                    it.Buttons.Add(btn)
                    ts.Items.Add(btn)
                Next
                target.Controls.Add(ts)
            Next
            Dim h = 0
            For Each c As Control In target.Controls
                h += c.Height
            Next
            target.Height = h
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
        Float
        Top
        Bottom
        Left
        Right
        Fill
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
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A captioned panel docked to a side of its form; its ControlContainer fills it.</summary>
    Public Class DockPanel
        Inherits Panel
        Private _dock As DockingStyle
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
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                MyBase.Dock = If(value = DockingStyle.Float, DockStyle.None, CType(value, DockStyle))
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then e.Control.Dock = DockStyle.Fill
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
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
