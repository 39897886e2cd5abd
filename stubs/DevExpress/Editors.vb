' Stands in for DevExpress.XtraEditors (XtraForm, editors, panels), DevExpress.XtraEditors.Controls and
' DevExpress.XtraEditors.Repository, built on System.Windows.Forms controls.

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph
        Combo
    End Enum
    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum
    Public Enum StyleIndeterminate
        Unchecked
    End Enum
    Public Class EditorButtonImageOptions
        Inherits ImageOptions
    End Class
    Public Class EditorButton
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        ''' <summary>
        ''' Of these arguments only kind and shortcut are kept; caption, width, enabled, visible,
        ''' image and tool tip are dropped, while DevExpress shows the button with them.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As AppearanceObject,
                       appearanceHovered As AppearanceObject, appearancePressed As AppearanceObject,
                       appearanceDisabled As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip,
                       toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Shortcut = shortcut
        End Sub
        Friend ReadOnly Kind As ButtonPredefines, Shortcut As KeyShortcut
    End Class
    Public Class ButtonPressedEventArgs
        Inherits EventArgs
    End Class
    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>An editor's settings; EndInit and the settings that matter push them to the owning editor.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Friend Owner As BaseEdit
        Public Property Name As String
        ''' <summary>
        ''' AutoHeight is stored but never read; editors keep the size they are given (100 × 20 by
        ''' default), while DevExpress fits their height to the font when it is true.
        ''' </summary>
        Public Property AutoHeight As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.OnPropertiesChanged()
        End Sub
        ''' <summary>A list whose changes push the settings to the editor.</summary>
        Protected Function Watched(Of T)() As ChangeCollection(Of T)
            Return New ChangeCollection(Of T) With {.OnChange = AddressOf Changed}
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class
    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property [ReadOnly] As Boolean
        Public Property MaxLength As Integer
        ''' <summary>
        ''' DisplayFormat and EditFormat are stored but never applied here, so TextEdit shows a
        ''' value by ToString; DevExpress formats the text with them.
        ''' </summary>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
    End Class
    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As ChangeCollection(Of EditorButton) = Watched(Of EditorButton)()
    End Class
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
    End Class
    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Public ReadOnly Property Items As ChangeCollection(Of Object) = Watched(Of Object)()
    End Class
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _ds As Object, _vm As String = "", _dm As String = ""
        Public Property NullText As String = ""
        Public Property PopupSizeable As Boolean
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : Changed()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _vm
            End Get
            Set(value As String)
                _vm = value : Changed()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _dm
            End Get
            Set(value As String)
                _dm = value : Changed()
            End Set
        End Property
    End Class
    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property Caption As String
        Public Property NullStyle As StyleIndeterminate
    End Class
    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As ChangeCollection(Of RadioGroupItem) = Watched(Of RadioGroupItem)()
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class FormIconOptions
        Private ReadOnly f As Form
        Private img As Image
        Friend Sub New(form As Form)
            f = form
        End Sub
        Public Property Image As Image
            Get
                Return img
            End Get
            Set(value As Image)
                img = value
                Try
                    If value IsNot Nothing Then f.Icon = Icon.FromHandle(New Bitmap(value, 32, 32).GetHicon())
                Catch
                End Try
            End Set
        End Property
    End Class

    ''' <summary>A Form whose IconOptions.Image is its icon and whose bar managers' shortcuts run from any control.</summary>
    Public Class XtraForm
        Inherits Form
        Friend ReadOnly BarManagers As New List(Of XtraBars.BarManager)
        Public Sub New()
            IconOptions = New FormIconOptions(Me)
        End Sub
        Public ReadOnly Property IconOptions As FormIconOptions
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            For Each m In BarManagers
                If m.RunShortcut(keyData) Then Return True
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    ''' <summary>Base of the editors: an inner WinForms control, EditValue and EditValueChanged (raised only on a real change).</summary>
    Public Class BaseEdit
        Inherits Control
        Protected P As RepositoryItem
        Protected Inner As Control
        Protected Value As Object
        Protected Syncing As Boolean
        Public Event EditValueChanged As EventHandler
        Public Property MenuManager As Object
        ''' <summary>
        ''' EnterMoveNextControl is stored but ignored here, whereas in DevExpress pressing Enter
        ''' then moves focus to the next control.
        ''' </summary>
        Public Property EnterMoveNextControl As Boolean
        Public Sub New()
            P = CreateProperties()
            P.Owner = Me
            TabStop = False
        End Sub
        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem
        End Function
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 20)
            End Get
        End Property
        Protected Sub Host(c As Control)
            Inner = c
            c.Dock = DockStyle.Fill
            Controls.Add(c)
        End Sub
        ''' <summary>The inner control's text.</summary>
        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, MyBase.Text, Inner.Text)
            End Get
            Set(value As String)
                If Inner Is Nothing Then MyBase.Text = value Else Inner.Text = value
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                SetValue(v, True)
            End Set
        End Property
        ''' <summary>Stores the value, shows it when asked, raises EditValueChanged when it differs.</summary>
        Protected Sub SetValue(v As Object, show As Boolean)
            Dim changed = Not Util.Same(Value, v)
            Value = v
            If show Then
                Syncing = True
                Try
                    ShowValue()
                Finally
                    Syncing = False
                End Try
            End If
            If changed Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overridable Sub ShowValue()
        End Sub
        Friend Overridable Sub OnPropertiesChanged()
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Inner IsNot Nothing Then Inner.Focus()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly Box As New TextBox With {.AutoSize = False}
        Public Sub New()
            Host(Box)
            AddHandler Box.TextChanged, Sub() BoxTextChanged()
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(P, RepositoryItemTextEdit)
            End Get
        End Property
        Protected Sub BoxTextChanged()
            OnTextChanged(EventArgs.Empty)
            If Not Syncing Then SetValue(Parse(Box.Text), False)
        End Sub
        Protected Overridable Function Parse(text As String) As Object
            Return text
        End Function
        Protected Overrides Sub ShowValue()
            Box.Text = If(Value Is Nothing, "", Value.ToString())
        End Sub
        Friend Overrides Sub OnPropertiesChanged()
            Dim pr = Properties
            Box.ReadOnly = pr.ReadOnly
            ' In DevExpress a MaxLength of 0 means no limit; here it falls back to 32767, the
            ' TextBox default, so typing stops at that many characters.
            Box.MaxLength = If(pr.MaxLength > 0, pr.MaxLength, 32767)
            ' Of the appearance only BackColor is applied, and only when the settings are pushed;
            ' fonts and fore colours set there are ignored here.
            If pr.Appearance.Options.UseBackColor Then Box.BackColor = pr.Appearance.BackColor
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Box.Multiline = True
            Box.AcceptsReturn = True
            Box.ScrollBars = ScrollBars.Vertical
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(P, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A text box with its Properties.Buttons beside it, shown as ▼ or … (the forms' button images are empty); a button
    ''' (or its shortcut key) raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly shown As New List(Of Button)
        Public Event ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        Public Sub New()
            AddHandler Box.KeyDown, Sub(s As Object, e As KeyEventArgs)
                                        For Each b In Properties.Buttons
                                            If b.Shortcut IsNot Nothing AndAlso b.Shortcut.Key <> Keys.None AndAlso b.Shortcut.Key = e.KeyData Then
                                                e.Handled = True : e.SuppressKeyPress = True
                                                OnButtonPressed(b)
                                                Return
                                            End If
                                        Next
                                    End Sub
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(P, RepositoryItemButtonEdit)
            End Get
        End Property
        Protected Overridable Function ButtonText(b As EditorButton) As String
            Return If(b.Kind = ButtonPredefines.Combo, "▼", "…")
        End Function
        Protected Overridable Sub OnButtonPressed(b As EditorButton)
            ' The args carry no button here, unlike DevExpress's e.Button, so a handler can't tell
            ' which of several buttons was pressed.
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs)
        End Sub
        Friend Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            Util.DisposeAll(shown)
            For Each eb In Properties.Buttons
                Dim b = eb
                Dim btn As New Button With {.Dock = DockStyle.Right, .Width = 24, .TabStop = False, .Text = ButtonText(b)}
                AddHandler btn.Click, Sub() OnButtonPressed(b)
                shown.Add(btn)
                Controls.Add(btn)
            Next
        End Sub
    End Class

    ''' <summary>EditValue is a Date or Nothing (empty or unreadable text); typed, or picked from a calendar under its button.</summary>
    Public Class DateEdit
        Inherits ButtonEdit
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(P, RepositoryItemDateEdit)
            End Get
        End Property
        Protected Overrides Function Parse(text As String) As Object
            Dim d As Date
            Return If(Date.TryParse(text, d), CObj(d), Nothing)
        End Function
        Protected Overrides Sub ShowValue()
            Box.Text = If(TypeOf Value Is Date, CDate(Value).ToString("d"), "")
        End Sub
        Protected Overrides Function ButtonText(b As EditorButton) As String
            Return "▼"
        End Function
        Protected Overrides Sub OnButtonPressed(b As EditorButton)
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf Value Is Date Then cal.SetDate(CDate(Value))
            Dim dd As New ToolStripDropDown With {.Padding = Padding.Empty}
            dd.Items.Add(New ToolStripControlHost(cal) With {.Margin = Padding.Empty, .Padding = Padding.Empty})
            AddHandler cal.DateSelected, Sub(s As Object, e As DateRangeEventArgs)
                                             dd.Close()
                                             EditValue = e.Start
                                         End Sub
            dd.Show(Me, New Point(0, Height))
        End Sub
    End Class

    ''' <summary>A drop-down list of the DataSource rows (DisplayMember shown); EditValue is the chosen row's ValueMember value.</summary>
    Public Class LookUpEdit
        Inherits BaseEdit
        Private ReadOnly Cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
        Private ReadOnly rows As New List(Of DataRow)
        Public Sub New()
            Host(Cb)
            AddHandler Cb.KeyPress, Sub(s As Object, e As KeyPressEventArgs) e.Handled = True
            AddHandler Cb.SelectedIndexChanged, Sub()
                                                    If Not Syncing AndAlso Cb.SelectedIndex >= 0 Then SetValue(Util.Field(rows(Cb.SelectedIndex), Properties.ValueMember), False)
                                                End Sub
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function
        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(P, RepositoryItemLookUpEdit)
            End Get
        End Property
        Friend Overrides Sub OnPropertiesChanged()
            Syncing = True
            Try
                rows.Clear()
                Cb.Items.Clear()
                ' Only a DataTable source is read; any other DataSource leaves the list empty
                ' here, although DevExpress's LookUpEdit also binds lists, views and binding
                ' sources.
                Dim dt = TryCast(Properties.DataSource, DataTable)
                If dt IsNot Nothing Then
                    For Each r As DataRow In dt.Rows
                        rows.Add(r)
                        Cb.Items.Add(If(Util.Field(r, Properties.DisplayMember)?.ToString(), ""))
                    Next
                End If
                ShowValue()
            Finally
                Syncing = False
            End Try
        End Sub
        Protected Overrides Sub ShowValue()
            Dim i = -1
            If Value IsNot Nothing Then
                For k = 0 To rows.Count - 1
                    If Util.Same(Util.Field(rows(k), Properties.ValueMember), Value) Then i = k : Exit For
                Next
            End If
            Cb.SelectedIndex = i
            If i < 0 Then Cb.Text = Properties.NullText
        End Sub
    End Class

    ''' <summary>A combo box of Properties.Items; EditValue is its text.</summary>
    Public Class ComboBoxEdit
        Inherits BaseEdit
        Private ReadOnly Cb As New ComboBox
        Public Sub New()
            Host(Cb)
            AddHandler Cb.TextChanged, Sub() SetValue(Cb.Text, False)
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function
        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(P, RepositoryItemComboBox)
            End Get
        End Property
        Friend Overrides Sub OnPropertiesChanged()
            Cb.Items.Clear()
            For Each i In Properties.Items
                Cb.Items.Add(i)
            Next
        End Sub
        Protected Overrides Sub ShowValue()
            Cb.Text = If(Value Is Nothing, "", Value.ToString())
        End Sub
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly Box As New CheckBox
        Public Event CheckedChanged As EventHandler
        Public Sub New()
            Value = False
            Host(Box)
            AddHandler Box.CheckedChanged, Sub()
                                               RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                                               If Not Syncing Then SetValue(Box.Checked, False)
                                           End Sub
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(P, RepositoryItemCheckEdit)
            End Get
        End Property
        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                EditValue = value
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            Box.Checked = TypeOf Value Is Boolean AndAlso CBool(Value)
        End Sub
        Friend Overrides Sub OnPropertiesChanged()
            If Properties.Caption IsNot Nothing Then Box.Text = Properties.Caption
        End Sub
    End Class

    ''' <summary>Radio buttons for Properties.Items; EditValue is the selected item's Value, Nothing when none is selected.</summary>
    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly buttons As New List(Of RadioButton)
        Public Sub New()
            DoubleBuffered = True
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function
        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(P, RepositoryItemRadioGroup)
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                If Value Is Nothing Then Return -1
                For i = 0 To Properties.Items.Count - 1
                    If Util.Same(Properties.Items(i).Value, Value) Then Return i
                Next
                Return -1
            End Get
            Set(i As Integer)
                EditValue = If(i < 0, Nothing, Properties.Items(i).Value)
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            Dim sel = SelectedIndex
            For i = 0 To buttons.Count - 1
                buttons(i).Checked = (i = sel)
            Next
        End Sub
        Friend Overrides Sub OnPropertiesChanged()
            Util.DisposeAll(buttons)
            For i = 0 To Properties.Items.Count - 1
                Dim k = i
                Dim rb As New RadioButton With {.AutoCheck = False, .Text = Properties.Items(i).Description}
                AddHandler rb.Click, Sub() SelectedIndex = k
                buttons.Add(rb)
                Controls.Add(rb)
            Next
            ShowValue()
            PerformLayout()
        End Sub
        ''' <summary>How many buttons fit side by side in this width.</summary>
        Private Function ColumnsFor(width As Integer) As Integer
            Dim w = 40
            For Each it In Properties.Items
                w = Math.Max(w, TextRenderer.MeasureText(If(it.Description, ""), Font).Width + 28)
            Next
            Return Math.Max(1, Math.Min(Math.Max(1, buttons.Count), width \ w))
        End Function
        ''' <summary>Height needed at this width, a row of 24 px per line of buttons.</summary>
        Friend Function PreferredHeightFor(width As Integer) As Integer
            Return 24 * CInt(Math.Ceiling(Math.Max(1, buttons.Count) / ColumnsFor(width))) + 4
        End Function
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim n = buttons.Count
            If n = 0 Then Return
            Dim cols = ColumnsFor(Width)
            If 24 * CInt(Math.Ceiling(n / cols)) > Height Then cols = n
            Dim rowsN = CInt(Math.Ceiling(n / cols))
            Dim rh = If(rowsN = 1, Height, 24)
            For i = 0 To n - 1
                buttons(i).SetBounds(2 + (i Mod cols) * (Width - 4) \ cols, (i \ cols) * rh, (Width - 4) \ cols, rh)
            Next
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Appearance is copied only when the handle is created, so later changes don't show,
        ''' unlike DevExpress, where appearance changes repaint the label.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            If Appearance.Options.UseForeColor Then ForeColor = Appearance.ForeColor
            If Appearance.Options.UseFont AndAlso Appearance.Font IsNot Nothing Then Font = Appearance.Font
            MyBase.OnHandleCreated(e)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private _border As BorderStyles
        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Appearance.BackColor is copied only in EndInit; later changes to it don't reach the
            ' panel here, while DevExpress applies them at once.
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
        End Sub
    End Class

    ''' <summary>A panel with its Text as a caption bar; CustomHeaderButtons appear in the caption, by their caption only (the
    ''' forms' button images are empty), and raise CustomButtonClick.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Private _showCaption As Boolean = True
        Private ReadOnly headerButtons As New List(Of Button)
        Public Event CustomButtonClick(sender As Object, e As XtraBars.Docking2010.BaseButtonEventArgs)
        Public Sub New()
            MyBase.BorderStyle = BorderStyles.NoBorder
            ResizeRedraw = True
            Padding = New Padding(2, 28, 2, 2)
            CustomHeaderButtons.OnAdd = Sub(b As ButtonPanel.IBaseButton)
                                            Dim btn As New Button With {.Text = DirectCast(b, ButtonsPanelControl.GroupBoxButton).Caption, .AutoSize = True,
                                                .TabStop = False, .FlatStyle = FlatStyle.Flat}
                                            AddHandler btn.Click, Sub() RaiseEvent CustomButtonClick(Me, New XtraBars.Docking2010.BaseButtonEventArgs)
                                            headerButtons.Add(btn)
                                            Controls.Add(btn)
                                            PerformLayout()
                                        End Sub
        End Sub
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property CaptionImageOptions As New ImageOptions
        Public ReadOnly Property CustomHeaderButtons As New ChangeCollection(Of ButtonPanel.IBaseButton)
        ''' <summary>
        ''' CustomHeaderButtonsLocation is never read; header buttons always follow the caption text
        ''' (see OnLayout), whatever location is set, unlike DevExpress.
        ''' </summary>
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                Padding = New Padding(2, If(value, 28, 2), 2, 2)
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            PerformLayout()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x = 6 + If(CaptionImageOptions.Image Is Nothing, 0, 20) + TextRenderer.MeasureText(If(Text, ""), Util.Use(AppearanceCaption, Font)).Width + 10
            For Each b In headerButtons
                b.Location = New Point(x, 2)
                b.Height = 24
                x += b.Width + 4
            Next
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _showCaption Then
                Util.PaintCaption(e.Graphics, New Rectangle(0, 0, Width, 28), Text, Util.Use(AppearanceCaption, Font),
                                  Util.Fore(AppearanceCaption, ForeColor), CaptionImageOptions.Image)
            End If
            e.Graphics.DrawRectangle(Pens.Silver, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class
End Namespace
