' Stands in for DevExpress.Utils (appearances, formats, tooltips, image options, shared enums), DevExpress.Utils.Behaviors,
' DevExpress.XtraEditors.ButtonPanel / ButtonsPanelControl and DevExpress.XtraBars.Docking2010: small holder types.

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        Near
        Center
    End Enum
    Public Enum VertAlignment
        Top
        Center
    End Enum
    Public Enum Locations
        Left
    End Enum
    Public Enum DefaultBoolean
        [True]
    End Enum
    Public Enum FormatType
        Numeric
        DateTime
    End Enum
    Public Enum ToolTipAnchor
        [Default]
    End Enum
    Public Enum GroupElementLocation
        AfterText
    End Enum

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class
    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
    End Class
    Public Class AppearanceObject
        ''' <summary>
        ''' Setting BackColor, ForeColor or Font leaves the matching Options flag as it was in this
        ''' stub, while DevExpress turns it on by itself; so Util.Back, Fore and Use only pick up a
        ''' value whose flag was also set.
        ''' </summary>
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String
    End Class
    Public Class ImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
    End Class
    Public Class ToolTipItem
        Public Property Text As String
    End Class
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
    End Class
    Public Class KeyShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Friend ReadOnly Key As Keys
    End Class

    ''' <summary>A list that tells its owner when items are added or cleared.</summary>
    Public Class ChangeCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend OnChange As Action
        Friend OnAdd As Action(Of T)
        Public Sub AddRange(values As IEnumerable(Of T))
            For Each v In values
                Items.Add(v)
                OnAdd?.Invoke(v)
            Next
            OnChange?.Invoke()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnAdd?.Invoke(item)
            OnChange?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChange?.Invoke()
        End Sub
    End Class

    Friend Module Util
        ''' <summary>Equal values, also across boxed number types (0 and CShort(0)).</summary>
        Function Same(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a.Equals(b) OrElse a.ToString() = b.ToString()
        End Function
        ''' <summary>The row's value of that field; Nothing for no row or field.</summary>
        Function Field(r As DataRow, name As String) As Object
            If r Is Nothing OrElse String.IsNullOrEmpty(name) OrElse Not r.Table.Columns.Contains(name) Then Return Nothing
            Return r(name)
        End Function
        ''' <summary>Disposes the controls (which takes them off their parent) and empties the list.</summary>
        Sub DisposeAll(Of T As Control)(list As List(Of T))
            For Each c In list
                c.Dispose()
            Next
            list.Clear()
        End Sub
        Function Use(a As AppearanceObject, fallback As Font) As Font
            Return If(a.Options.UseFont AndAlso a.Font IsNot Nothing, a.Font, fallback)
        End Function
        Function Fore(a As AppearanceObject, fallback As Color) As Color
            Return If(a.Options.UseForeColor, a.ForeColor, fallback)
        End Function
        Function Back(a As AppearanceObject, fallback As Color) As Color
            Return If(a.Options.UseBackColor, a.BackColor, fallback)
        End Function
        ''' <summary>Paints a caption bar (group, dock panel).</summary>
        Sub PaintCaption(g As Graphics, r As Rectangle, text As String, font As Font, fore As Color, img As Image)
            Using b As New SolidBrush(Color.FromArgb(228, 233, 240))
                g.FillRectangle(b, r)
            End Using
            Dim x = r.X + 6
            If img IsNot Nothing Then
                g.DrawImage(img, x, r.Y + (r.Height - 16) \ 2, 16, 16)
                x += 20
            End If
            TextRenderer.DrawText(g, text, font, New Rectangle(x, r.Y, Math.Max(0, r.Right - x), r.Height), fore,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Module
End Namespace

Namespace DevExpress.Utils.Behaviors
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Interface IBaseButton
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl
    Public Class ButtonImageOptions
        Inherits ImageOptions
    End Class
    Public Class GroupBoxButton
        Implements ButtonPanel.IBaseButton
        Public Sub New(caption As String, visible As Boolean, imageOptions As ButtonImageOptions, style As XtraBars.Docking2010.ButtonStyle,
                       toolTip As String, width As Integer, enabled As Boolean, superTip As Object, useCaption As Boolean,
                       isChecked As Boolean, useImage As Boolean, tag As Object, groupIndex As Integer)
            ' Only the caption is kept in this stub, while DevExpress uses the other arguments for
            ' the button's look, state and grouping.
            Me.Caption = caption
        End Sub
        Friend ReadOnly Caption As String
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle
        PushButton
    End Enum
    Public Class BaseButtonEventArgs
        Inherits EventArgs
    End Class
End Namespace
