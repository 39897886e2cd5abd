' Stands in for DevExpress.XtraLayout (LayoutControl, LayoutControlGroup, LayoutControlItem): a scrolling vertical stack
' of captioned, foldable groups and of items that show their Text left of their control.

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        Custom
    End Enum

    Public Class BaseLayoutItem
        Friend ParentGroup As LayoutControlGroup
        Friend Owner As LayoutControl
        Public Property Name As String
        ''' <summary>
        ''' Size is not read by the layout. Each item gets a row of its own, with the width its
        ''' group leaves and its control's own height unless MinSize or MaxSize bounds it, while
        ''' DevExpress arranges items by their size and can set them side by side.
        ''' </summary>
        Public Property Size As Size
        Public Property Text As String = ""
        Public Property TextVisible As Boolean = True
        ''' <summary>Re-lays out the LayoutControl this item is (through its groups) shown in.</summary>
        Friend Sub Changed()
            Dim g = Me
            While g.ParentGroup IsNot Nothing
                g = g.ParentGroup
            End While
            If g.Owner IsNot Nothing Then g.Owner.Rebuild()
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        ''' <summary>
        ''' TextLocation is never read here: PlaceItem always puts the text left of the control,
        ''' while DevExpress also puts it above, right of or below the control.
        ''' </summary>
        Public Property TextLocation As Locations
        ''' <summary>
        ''' SizeConstraintsType is only stored. PlaceItem applies MinSize and MaxSize whatever its
        ''' value, whereas DevExpress honours them only when it is Custom.
        ''' </summary>
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property Control As System.Windows.Forms.Control
    End Class

    ''' <summary>A captioned group of items and groups, in the order added; with ExpandButtonVisible its caption folds it.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Implements ISupportInitialize
        Public Sub New()
            Items.OnAdd = Sub(i As BaseLayoutItem) i.ParentGroup = Me
            Items.OnChange = AddressOf Changed
        End Sub
        Public ReadOnly Property Items As New ChangeCollection(Of BaseLayoutItem)
        Public Property ExpandButtonVisible As Boolean
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property Expanded As Boolean = True
        Public Sub AddItem(item As BaseLayoutItem)
            Items.Add(item)
        End Sub
        Public Sub Add(item As BaseLayoutItem)
            Items.Add(item)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutAppearances
        Public ReadOnly Property Control As New AppearanceObject
    End Class
    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
    End Class

    ''' <summary>Lays Root out top to bottom on an inner canvas; scrolls when that is taller than the control.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly canvas As New CanvasPanel
        Private ReadOnly made As New List(Of Control)
        Private _root As LayoutControlGroup, init As Integer, builtWidth As Integer = -1
        Public Sub New()
            AutoScroll = True
        End Sub
        Public ReadOnly Property Appearance As New LayoutAppearances
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
                value.Owner = Me
                Rebuild()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            init += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            init -= 1
            Rebuild()
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If ClientSize.Width <> builtWidth Then Rebuild()
        End Sub

        Friend Sub Rebuild()
            If init > 0 OrElse _root Is Nothing Then Return
            builtWidth = ClientSize.Width
            SuspendLayout()
            canvas.SuspendLayout()
            If Not Controls.Contains(canvas) Then Controls.Add(canvas)
            canvas.Controls.Clear()
            Util.DisposeAll(made)
            canvas.Frames.Clear()
            Dim w = Math.Max(100, ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 8)
            Dim h = PlaceGroup(_root, 4, 4, w)
            canvas.SetBounds(AutoScrollPosition.X, AutoScrollPosition.Y, w + 8, h + 4)
            canvas.ResumeLayout()
            ResumeLayout()
            canvas.Invalidate()
        End Sub

        Private Function Gen(c As Control) As Control
            made.Add(c)
            canvas.Controls.Add(c)
            Return c
        End Function

        ''' <summary>Places a group at (x, y) in width w; returns the y below it.</summary>
        Private Function PlaceGroup(g As LayoutControlGroup, x As Integer, y As Integer, w As Integer) As Integer
            Dim top = y, framed = g.TextVisible AndAlso g.GroupBordersVisible
            If framed Then
                Dim lbl = Gen(New Label With {.Bounds = New Rectangle(x + 1, y + 1, w - 2, 24), .TextAlign = ContentAlignment.MiddleLeft,
                    .BackColor = Color.FromArgb(228, 233, 240), .Font = Bold(),
                    .Text = If(g.ExpandButtonVisible, If(g.Expanded, "[-] ", "[+] "), "") & g.Text})
                ' In this stub a click anywhere on the caption folds the group, while DevExpress
                ' folds it through a separate expand button in the caption.
                If g.ExpandButtonVisible Then
                    lbl.Cursor = Cursors.Hand
                    AddHandler lbl.Click, Sub() BeginInvoke(New Action(Sub()
                                                                         g.Expanded = Not g.Expanded
                                                                         Rebuild()
                                                                     End Sub))
                End If
                y += 30
            End If
            If g.Expanded OrElse Not framed Then
                Dim pad = If(framed, 8, 0), lw = LabelWidth(g, w)
                For Each it In g.Items
                    If TypeOf it Is LayoutControlGroup Then
                        y = PlaceGroup(DirectCast(it, LayoutControlGroup), x + pad, y, w - 2 * pad)
                    ElseIf TypeOf it Is LayoutControlItem Then
                        y = PlaceItem(DirectCast(it, LayoutControlItem), x + pad, y, w - 2 * pad, lw)
                    End If
                    y += 4
                Next
            End If
            If framed Then
                canvas.Frames.Add(New Rectangle(x, top, w, y - top + 2))
                y += 6
            End If
            Return y
        End Function

        Private _bold As Font
        Private Function Bold() As Font
            If _bold Is Nothing Then _bold = New Font(Font, FontStyle.Bold)
            Return _bold
        End Function

        Private Function LabelWidth(g As LayoutControlGroup, w As Integer) As Integer
            Dim lw = 60
            For Each it In g.Items
                If TypeOf it Is LayoutControlItem AndAlso it.TextVisible Then
                    lw = Math.Max(lw, TextRenderer.MeasureText(it.Text, Font).Width + 8)
                End If
            Next
            Return Math.Min(lw, w \ 2)
        End Function

        Private Function PlaceItem(it As LayoutControlItem, x As Integer, y As Integer, w As Integer, lw As Integer) As Integer
            Dim c = it.Control
            Dim cx = x, cw = w
            Dim withText = it.TextVisible AndAlso Not String.IsNullOrEmpty(it.Text)
            If withText Then
                cx = x + lw + 6
                cw = w - lw - 6
            End If
            If it.MaxSize.Width > 0 Then cw = Math.Min(cw, it.MaxSize.Width)
            If it.MinSize.Width > 0 Then cw = Math.Max(cw, it.MinSize.Width)
            Dim ch = c.Height
            If TypeOf c Is XtraEditors.RadioGroup Then ch = DirectCast(c, XtraEditors.RadioGroup).PreferredHeightFor(cw)
            If it.MaxSize.Height > 0 Then ch = Math.Min(ch, it.MaxSize.Height)
            If it.MinSize.Height > 0 Then ch = Math.Max(ch, it.MinSize.Height)
            If withText Then
                Gen(New Label With {.Bounds = New Rectangle(x, y, lw, ch), .Text = it.Text, .TextAlign = ContentAlignment.MiddleLeft})
            End If
            c.SetBounds(cx, y, cw, ch)
            canvas.Controls.Add(c)
            Return y + ch
        End Function

        Private Class CanvasPanel
            Inherits Panel
            Friend ReadOnly Frames As New List(Of Rectangle)
            Public Sub New()
                DoubleBuffered = True
            End Sub
            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                For Each r In Frames
                    e.Graphics.DrawRectangle(Pens.Silver, r)
                Next
            End Sub
        End Class
    End Class
End Namespace
