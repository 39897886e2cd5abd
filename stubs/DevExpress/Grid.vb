' Stands in for DevExpress.XtraGrid (GridControl, GridColumn, GridView, AdvBandedGridView, GridBand),
' shown through a DataGridView with a painted header (bands, column captions) and an optional row of filter boxes.

Namespace DevExpress.XtraGrid
    ''' <summary>Hosts its MainView: the header, the filter row and a DataGridView of the shown rows.</summary>
    Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize
        Friend ReadOnly Dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .ColumnHeadersVisible = False, .MultiSelect = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BorderStyle = System.Windows.Forms.BorderStyle.None,
            .BackgroundColor = Color.White, .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing}
        Friend ReadOnly Header As New HeaderBox With {.Dock = DockStyle.Top}
        Friend ReadOnly FilterBar As New Panel With {.Dock = DockStyle.Top, .Height = 24, .Visible = False}
        Private _view As Views.Base.BaseView, _ds As Object

        Public Sub New()
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Controls.Add(Dgv)
            Controls.Add(FilterBar)
            Controls.Add(Header)
            AddHandler Dgv.CurrentCellChanged, Sub() V()?.GridFocusChanged()
            AddHandler Dgv.CellMouseClick, Sub(s As Object, e As DataGridViewCellMouseEventArgs) V()?.GridCellClick(e.RowIndex, e.ColumnIndex)
            AddHandler Dgv.CellDoubleClick, Sub(s As Object, e As DataGridViewCellEventArgs)
                                                If e.RowIndex < 0 OrElse V() Is Nothing Then Return
                                                V.FocusedRowHandle = e.RowIndex
                                                OnDoubleClick(EventArgs.Empty)
                                            End Sub
            AddHandler Dgv.Scroll, Sub() V()?.Place()
            AddHandler Header.Paint, Sub(s As Object, e As PaintEventArgs) V()?.PaintHeader(e.Graphics)
            AddHandler Header.MouseDown, Sub(s As Object, e As MouseEventArgs) V()?.HeaderMouse(e, 0)
            AddHandler Header.MouseMove, Sub(s As Object, e As MouseEventArgs) V()?.HeaderMouse(e, 1)
            AddHandler Header.MouseUp, Sub(s As Object, e As MouseEventArgs) V()?.HeaderMouse(e, 2)
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public Property MenuManager As Object
        Public Property MainView As Views.Base.BaseView
            Get
                Return _view
            End Get
            Set(value As Views.Base.BaseView)
                _view = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me Else V()?.Rebuild()
            End Set
        End Property
        ''' <summary>A DataTable; setting it re-shows the rows.</summary>
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                V()?.Rebuild()
            End Set
        End Property
        Private Function V() As Views.Grid.GridView
            Return TryCast(_view, Views.Grid.GridView)
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            V()?.Rebuild()
        End Sub
    End Class

    Friend Class HeaderBox
        Inherits Panel
        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>A column bound by FieldName (ignoring case); a change of Visible or VisibleIndex re-shows its view.</summary>
    Public Class GridColumn
        Friend View As Views.Grid.GridView
        Friend Vi As Integer = -1, Vis As Boolean
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property ColumnEdit As RepositoryItem
        Public Property Width As Integer = 75
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public Property Visible As Boolean
            Get
                Return Vis
            End Get
            Set(value As Boolean)
                Vis = value
                If Not value Then
                    Vi = -1
                ElseIf Vi < 0 AndAlso View IsNot Nothing Then
                    Vi = View.NextVisibleIndex(Me)
                End If
                Changed()
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return Vi
            End Get
            Set(value As Integer)
                Vi = value
                Vis = value >= 0
                Changed()
            End Set
        End Property
        Private Sub Changed()
            If View IsNot Nothing Then View.Rebuild()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        Never
    End Enum
    ''' <summary>
    ''' This stub's event args carry nothing. DevExpress's FocusedRowObjectChangedEventArgs carries
    ''' the row handle and the row object.
    ''' </summary>
    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
    End Class
    Public Class BaseView
        Implements ISupportInitialize
        Private _gc As XtraGrid.GridControl
        Protected InitLevel As Integer
        Public Property Name As String = ""
        Public Property GridControl As XtraGrid.GridControl
            Get
                Return _gc
            End Get
            Set(value As XtraGrid.GridControl)
                _gc = value
                Rebuild()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitLevel += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            InitLevel -= 1
            Rebuild()
        End Sub
        Friend Overridable Sub Rebuild()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Class IndicatorObjectInfoArgs
        Public Property IsRowIndicator As Boolean = True
        Public Property DisplayText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GridMultiSelectMode
        CheckBoxRowSelect
    End Enum
    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, cellValue As Object, appearance As AppearanceObject)
            Me.Column = column
            Me.CellValue = cellValue
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New ViewInfo.IndicatorObjectInfoArgs
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property BandPanel As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class
    ''' <summary>View options, read each time the view is re-shown.</summary>
    Public Class GridOptionsView
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property RowAutoHeight As Boolean
        ''' <summary>
        ''' ShowColumnHeaders, ShowFooter, ShowGroupPanel and ColumnAutoWidth are stored but never
        ''' read in this stub. The column header always shows, no footer or group panel ever
        ''' appears, and widths are never fitted. In DevExpress, column headers, the group panel and
        ''' auto width are on by default.
        ''' </summary>
        Public Property ShowColumnHeaders As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean
        Public Property ColumnAutoWidth As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
    End Class
    Public Class GridOptionsBehavior
        ''' <summary>
        ''' Editable is stored but never read in this stub: the grid is always read-only. In
        ''' DevExpress, Editable defaults to true and allows in-place cell editing.
        ''' </summary>
        Public Property Editable As Boolean
        Public Property AutoExpandAllGroups As Boolean
    End Class
    Public Class GridOptionsCustomization
        ''' <summary>
        ''' None of these options is read in this stub. A header click always sorts, an edge drag
        ''' always resizes, and columns never move, group or show a filter menu. In DevExpress, each
        ''' of these actions is governed by its option.
        ''' </summary>
        Public Property AllowColumnMoving As Boolean
        Public Property AllowColumnResizing As Boolean
        Public Property AllowFilter As Boolean
        Public Property AllowGroup As Boolean
        Public Property AllowSort As Boolean
    End Class
    Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean
    End Class
    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
    End Class

    ''' <summary>
    ''' Shows the DataSource rows (filtered by the filter row, sorted by a header click) under the visible columns.
    ''' Row handles are indexes in that shown order.
    ''' </summary>
    Public Class GridView
        Inherits Base.BaseView
        Private _indW As Integer = -1
        Private ReadOnly rowsList As New List(Of DataRow)
        Private shownCols As New List(Of GridColumn)
        Private ReadOnly filters As New Dictionary(Of GridColumn, String)
        Private ReadOnly ticked As New HashSet(Of DataRow)
        Private lastTable As DataTable, sortCol As GridColumn, sortDesc As Boolean
        Private focused As Integer = -1, busy As Boolean, resizeIdx As Integer = -1, resized As Boolean

        Public Sub New()
            Columns.OnAdd = Sub(c As GridColumn)
                                c.View = Me
                                If c.Vis AndAlso c.Vi < 0 Then c.Vi = NextVisibleIndex(c)
                            End Sub
            Columns.OnChange = AddressOf Rebuild
        End Sub

        Public ReadOnly Property Columns As New ChangeCollection(Of GridColumn)
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property RowHeight As Integer = -1
        ''' <summary>Width of the row headers (the indicator); -1 keeps the default.</summary>
        Public Property IndicatorWidth As Integer
            Get
                Return _indW
            End Get
            Set(value As Integer)
                _indW = value
                Rebuild()
            End Set
        End Property
        Public Event RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event FocusedRowObjectChanged(sender As Object, e As Base.FocusedRowObjectChangedEventArgs)
        ''' <summary>Raised for each row header; the DisplayText a handler sets is shown in it.</summary>
        Public Event CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs)

        ' ---- data access ----
        Private ReadOnly Property Table As DataTable
            Get
                ' This stub shows rows only for a DataTable; any other data source shows no rows.
                ' DevExpress also binds lists, data views and binding sources.
                Return TryCast(GridControl?.DataSource, DataTable)
            End Get
        End Property
        ''' <summary>The shown text of a value: a date as a short date, no value as "".</summary>
        Private Shared Function Format(v As Object) As String
            ' Columns' DisplayFormat is never used in this stub: dates get the short date pattern
            ' and everything else gets ToString. DevExpress formats each cell by its column's
            ' DisplayFormat.
            Return If(TypeOf v Is Date, CDate(v).ToString("d"), If(v?.ToString(), ""))
        End Function
        Private Shared Function IsCheck(c As GridColumn) As Boolean
            Return TypeOf c.ColumnEdit Is RepositoryItemCheckEdit
        End Function
        ''' <summary>1 with a first column of tick boxes (MultiSelect, in the only mode CheckBoxRowSelect), else 0.</summary>
        Private Function BoxColumns() As Integer
            ' MultiSelectMode is ignored in this stub, so turning on MultiSelect always adds a
            ' tick-box column. DevExpress shows that column only in CheckBoxRowSelect mode and
            ' otherwise selects rows by highlight.
            Return If(OptionsSelection.MultiSelect, 1, 0)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return If(rowHandle >= 0 AndAlso rowHandle < rowsList.Count, rowsList(rowHandle), Nothing)
        End Function
        ''' <summary>The bound value (DBNull as stored) of that row's field, found ignoring case; Nothing for no row or field.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return Util.Field(GetDataRow(rowHandle), fieldName)
        End Function
        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(focused, fieldName)
        End Function
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return Format(GetRowCellValue(rowHandle, column.FieldName))
        End Function
        Public ReadOnly Property RowCount As Integer
            Get
                Return rowsList.Count
            End Get
        End Property
        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return New List(Of GridColumn)(shownCols)
            End Get
        End Property
        ''' <summary>The ticked rows.</summary>
        Public Function GetSelectedRows() As Integer()
            Dim res As New List(Of Integer)
            For i = 0 To rowsList.Count - 1
                If ticked.Contains(rowsList(i)) Then res.Add(i)
            Next
            Return res.ToArray()
        End Function
        Public Function Focus() As Boolean
            Return GridControl.Dgv.Focus()
        End Function
        Public Sub ClearColumnsFilter()
            filters.Clear()
            busy = True
            For Each tb As Control In GridControl.FilterBar.Controls
                tb.Text = ""
            Next
            busy = False
            Refill()
        End Sub
        ''' <summary>Index of the focused row in the shown order; -1 when there is none.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                ' "No row" is -1 in this stub. DevExpress uses GridControl.InvalidRowHandle, which
                ' is Int32.MinValue, and gives other negative handles to group and special rows.
                Return focused
            End Get
            Set(value As Integer)
                SetFocus(value, GetDataRow(focused))
            End Set
        End Property
        Private Sub SetFocus(i As Integer, prev As DataRow)
            focused = If(i >= 0 AndAlso i < rowsList.Count, i, -1)
            Dim g = GridControl.Dgv
            busy = True
            Try
                If focused >= 0 AndAlso focused < g.Rows.Count AndAlso g.Columns.Count > 0 Then
                    g.CurrentCell = g.Rows(focused).Cells(0)
                Else
                    g.ClearSelection()
                End If
            Catch
            Finally
                busy = False
            End Try
            If GetDataRow(focused) IsNot prev Then RaiseEvent FocusedRowObjectChanged(Me, New Base.FocusedRowObjectChangedEventArgs)
        End Sub
        Friend Function NextVisibleIndex(except As GridColumn) As Integer
            Dim m = -1
            For Each c In Columns
                If c IsNot except AndAlso c.Vis Then m = Math.Max(m, c.Vi)
            Next
            Return m + 1
        End Function

        ' ---- layout file ----
        ''' <summary>Writes each column's Name, FieldName, Visible, VisibleIndex and Width.</summary>
        Public Sub SaveLayoutToXml(path As String)
            ' This stub writes its own small XML of column attributes. DevExpress writes its own
            ' serializer format, so layout files from one cannot be restored by the other.
            Dim doc As New System.Xml.XmlDocument
            Dim root = doc.AppendChild(doc.CreateElement("GridLayout"))
            For Each c In Columns
                Dim el = doc.CreateElement("Column")
                el.SetAttribute("Name", c.Name)
                el.SetAttribute("FieldName", c.FieldName)
                el.SetAttribute("Visible", c.Visible.ToString())
                el.SetAttribute("VisibleIndex", c.VisibleIndex.ToString())
                el.SetAttribute("Width", c.Width.ToString())
                root.AppendChild(el)
            Next
            doc.Save(path)
        End Sub
        ''' <summary>Gives the saved Visible, VisibleIndex and Width back to the columns matched by Name, else FieldName.</summary>
        Public Sub RestoreLayoutFromXml(path As String)
            Dim doc As New System.Xml.XmlDocument
            doc.Load(path)
            InitLevel += 1
            Try
                For Each el As System.Xml.XmlElement In doc.DocumentElement.GetElementsByTagName("Column")
                    Dim name = el.GetAttribute("Name"), field = el.GetAttribute("FieldName")
                    Dim col As GridColumn = Nothing
                    For Each c In Columns
                        If If(name <> "", c.Name = name, String.Equals(c.FieldName, field, StringComparison.OrdinalIgnoreCase)) Then col = c : Exit For
                    Next
                    If col Is Nothing Then Continue For
                    col.Width = CInt(el.GetAttribute("Width"))
                    col.VisibleIndex = CInt(el.GetAttribute("VisibleIndex"))
                    col.Visible = CBool(el.GetAttribute("Visible"))
                Next
            Finally
                InitLevel -= 1
            End Try
            Rebuild()
        End Sub

        ' ---- showing ----
        Friend Shared Function Ordered(cols As IEnumerable(Of GridColumn)) As List(Of GridColumn)
            Dim res As New List(Of GridColumn)
            For Each c In cols
                If Not c.Visible Then Continue For
                Dim k = res.Count
                While k > 0 AndAlso res(k - 1).VisibleIndex > c.VisibleIndex
                    k -= 1
                End While
                res.Insert(k, c)
            Next
            Return res
        End Function
        Friend Overridable Function ComputeColumns() As List(Of GridColumn)
            Return Ordered(Columns)
        End Function
        Friend Overridable Function BandDepth() As Integer
            Return 0
        End Function
        Friend Overridable Function BandRowHeight() As Integer
            Return 0
        End Function
        Friend Overridable Sub PaintBands(gr As Graphics, xs As List(Of Rectangle), off As Integer)
        End Sub

        ''' <summary>Rebuilds the grid's columns, header and filter row from the view, then the rows. Without rows, columns
        ''' added one by one are shown together once the current work is done.</summary>
        Friend Overrides Sub Rebuild()
            If InitLevel > 0 OrElse GridControl Is Nothing Then Return
            If Table IsNot Nothing OrElse Not GridControl.IsHandleCreated Then
                Build()
            ElseIf Not pending Then
                pending = True
                GridControl.BeginInvoke(New MethodInvoker(AddressOf Build))
            End If
        End Sub

        Private pending As Boolean
        Private Sub Build()
            pending = False
            If InitLevel > 0 OrElse GridControl Is Nothing Then Return
            Dim gc = GridControl, g = gc.Dgv, t = Table, ov = OptionsView
            If t IsNot lastTable Then ticked.Clear() : lastTable = t
            busy = True
            Try
                shownCols = ComputeColumns()
                g.Columns.Clear()
                g.RowHeadersVisible = ov.ShowIndicator
                If _indW > 3 Then g.RowHeadersWidth = _indW
                g.DefaultCellStyle.WrapMode = If(ov.RowAutoHeight, DataGridViewTriState.True, DataGridViewTriState.False)
                If RowHeight > 0 Then g.RowTemplate.Height = RowHeight
                Dim ap = Appearance
                If ap.Row.Options.UseFont Then g.DefaultCellStyle.Font = ap.Row.Font
                If ap.Row.Options.UseForeColor Then g.DefaultCellStyle.ForeColor = ap.Row.ForeColor
                If ap.FocusedRow.Options.UseBackColor Then g.DefaultCellStyle.SelectionBackColor = ap.FocusedRow.BackColor
                If ap.FocusedRow.Options.UseForeColor Then g.DefaultCellStyle.SelectionForeColor = ap.FocusedRow.ForeColor
                If ov.EnableAppearanceOddRow AndAlso ap.OddRow.Options.UseBackColor Then g.AlternatingRowsDefaultCellStyle.BackColor = ap.OddRow.BackColor
                If BoxColumns() = 1 Then g.Columns.Add(New DataGridViewCheckBoxColumn With {.Width = 30, .SortMode = DataGridViewColumnSortMode.NotSortable})
                For Each c In shownCols
                    Dim dc As DataGridViewColumn = If(IsCheck(c), New DataGridViewCheckBoxColumn, CType(New DataGridViewTextBoxColumn, DataGridViewColumn))
                    dc.Width = Math.Max(c.Width, 20)
                    dc.SortMode = DataGridViewColumnSortMode.NotSortable
                    If TypeOf c.ColumnEdit Is RepositoryItemMemoEdit Then dc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    g.Columns.Add(dc)
                Next
                gc.Header.Height = BandDepth() * BandRowHeight() + If(ColumnPanelRowHeight > 0, ColumnPanelRowHeight, 26)
                Dim fb = gc.FilterBar
                While fb.Controls.Count > 0
                    fb.Controls(0).Dispose()
                End While
                fb.Visible = ov.ShowAutoFilterRow
                If ov.ShowAutoFilterRow Then
                    For Each c In shownCols
                        Dim col = c
                        Dim tb As New TextBox With {.Text = If(filters.ContainsKey(col), filters(col), "")}
                        AddHandler tb.TextChanged, Sub()
                                                       If busy Then Return
                                                       filters(col) = tb.Text
                                                       Refill()
                                                   End Sub
                        fb.Controls.Add(tb)
                    Next
                End If
            Finally
                busy = False
            End Try
            Refill()
            Place()
        End Sub

        Private Function Passes(r As DataRow) As Boolean
            For Each kv In filters
                If kv.Value <> "" AndAlso shownCols.Contains(kv.Key) AndAlso
                   Format(Util.Field(r, kv.Key.FieldName)).IndexOf(kv.Value, StringComparison.CurrentCultureIgnoreCase) < 0 Then Return False
            Next
            Return True
        End Function
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse a Is DBNull.Value, nb = b Is Nothing OrElse b Is DBNull.Value
            If na OrElse nb Then Return If(na, If(nb, 0, -1), 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>Recomputes the shown rows (filter, sort), fills the grid, raises RowCellStyle and the indicator event.</summary>
        Private Sub Refill()
            If GridControl Is Nothing OrElse InitLevel > 0 Then Return
            Dim g = GridControl.Dgv, t = Table, prev = GetDataRow(focused)
            rowsList.Clear()
            If t IsNot Nothing Then
                For Each r As DataRow In t.Rows
                    If r.RowState <> DataRowState.Deleted AndAlso Passes(r) Then rowsList.Add(r)
                Next
                If sortCol IsNot Nothing AndAlso shownCols.Contains(sortCol) Then
                    Dim f = sortCol.FieldName, sgn = If(sortDesc, -1, 1)
                    rowsList.Sort(Function(a, b) sgn * CompareValues(Util.Field(a, f), Util.Field(b, f)))
                End If
            End If
            Dim chk = shownCols.ConvertAll(Function(c) IsCheck(c))
            Dim off = BoxColumns()
            busy = True
            Try
                g.Rows.Clear()
                For i = 0 To rowsList.Count - 1
                    Dim r = rowsList(i)
                    Dim vals(shownCols.Count + off - 1) As Object
                    If off = 1 Then vals(0) = ticked.Contains(r)
                    For j = 0 To shownCols.Count - 1
                        Dim v = Util.Field(r, shownCols(j).FieldName)
                        vals(j + off) = If(chk(j), CObj(TypeOf v Is Boolean AndAlso CBool(v)), Format(v))
                    Next
                    g.Rows.Add(vals)
                    If RowCellStyleEvent Is Nothing Then Continue For
                    For j = 0 To shownCols.Count - 1
                        Dim a As New AppearanceObject
                        ' In this stub, RowCellStyle is raised once per cell each time the rows
                        ' are refilled, not on each paint. Its args carry no row handle, unlike
                        ' DevExpress's.
                        RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(shownCols(j), Util.Field(r, shownCols(j).FieldName), a))
                        Dim st = g.Rows(i).Cells(j + off).Style
                        ' Only the back and fore colours a RowCellStyle handler sets are applied
                        ' in this stub; a font or other appearance settings are dropped.
                        ' DevExpress applies the whole appearance.
                        st.BackColor = Util.Back(a, st.BackColor)
                        st.ForeColor = Util.Fore(a, st.ForeColor)
                    Next
                Next
                If OptionsView.RowAutoHeight Then AutoHeights(g)
            Finally
                busy = False
            End Try
            Indicators()
            Dim ni = rowsList.IndexOf(prev)
            SetFocus(If(ni >= 0, ni, If(rowsList.Count > 0, 0, -1)), prev)
        End Sub
        ''' <summary>Row heights for wrapped text (measured: Mono's grid does not size rows itself).</summary>
        Private Sub AutoHeights(g As DataGridView)
            Dim f = If(g.DefaultCellStyle.Font, g.Font)
            For Each row As DataGridViewRow In g.Rows
                Dim h = g.RowTemplate.Height
                For Each cell As DataGridViewCell In row.Cells
                    Dim s = TryCast(cell.Value, String)
                    If Not String.IsNullOrEmpty(s) Then h = Math.Max(h, TextRenderer.MeasureText(s, f, New Size(Math.Max(10, cell.OwningColumn.Width - 6), 0), TextFormatFlags.WordBreak).Height + 6)
                Next
                row.Height = h
            Next
        End Sub
        Private Sub Indicators()
            If CustomDrawRowIndicatorEvent Is Nothing Then Return
            Dim g = GridControl.Dgv
            For i = 0 To Math.Min(rowsList.Count, g.Rows.Count) - 1
                Dim e As New RowIndicatorCustomDrawEventArgs(i)
                RaiseEvent CustomDrawRowIndicator(Me, e)
                g.Rows(i).HeaderCell.Value = e.Info.DisplayText
            Next
        End Sub

        ' ---- header ----
        ''' <summary>Left and width of each grid column, in header coordinates, anchored on the first displayed column
        ''' (Mono scrolls by whole columns, so HorizontalScrollingOffset alone does not match what it draws).</summary>
        Private Function ColumnXs() As List(Of Rectangle)
            Dim g = GridControl.Dgv
            Dim x = Corner() - g.HorizontalScrollingOffset, before = 0
            For i = 0 To g.Columns.Count - 1
                Dim r = g.GetColumnDisplayRectangle(i, False)
                If r.Width > 0 Then x = r.X - before : Exit For
                before += g.Columns(i).Width
            Next
            Dim res As New List(Of Rectangle)
            For Each dc As DataGridViewColumn In g.Columns
                res.Add(New Rectangle(x, 0, dc.Width, 0))
                x += dc.Width
            Next
            Return res
        End Function
        Friend Sub Place()
            Dim xs = ColumnXs(), off = BoxColumns(), k = off
            For Each tb As Control In GridControl.FilterBar.Controls
                If k < xs.Count Then tb.SetBounds(xs(k).X, 1, xs(k).Width, 22) : tb.Visible = xs(k).X >= Corner()
                k += 1
            Next
            GridControl.Header.Invalidate()
        End Sub
        ''' <summary>Paints a header cell in that appearance; back is the colour when the appearance sets none.</summary>
        Friend Sub Cell(gr As Graphics, r As Rectangle, text As String, a As AppearanceObject, back As Color)
            Using b As New SolidBrush(Util.Back(a, back))
                gr.FillRectangle(b, r)
            End Using
            gr.DrawRectangle(Pens.Silver, r.X, r.Y, r.Width - 1, r.Height - 1)
            TextRenderer.DrawText(gr, text, Util.Use(a, GridControl.Font), Rectangle.Inflate(r, -2, -1), Util.Fore(a, SystemColors.ControlText),
                                  TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
        Friend Sub PaintHeader(gr As Graphics)
            Dim xs = ColumnXs(), off = BoxColumns()
            If xs.Count <> shownCols.Count + off Then Return
            Dim hp = Appearance.HeaderPanel, h = GridControl.Header.Height, top = BandDepth() * BandRowHeight()
            Dim back = Util.Back(hp, Color.FromArgb(240, 242, 245))
            gr.Clear(back)
            If off = 1 Then Cell(gr, New Rectangle(xs(0).X, 0, xs(0).Width, h), "✓", hp, back)
            PaintBands(gr, xs, off)
            For j = 0 To shownCols.Count - 1
                Dim c = shownCols(j)
                Dim txt = If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption)
                If c Is sortCol Then txt &= If(sortDesc, " ▼", " ▲")
                Cell(gr, New Rectangle(xs(j + off).X, top, xs(j + off).Width, h - top), txt, hp, back)
            Next
            Using b As New SolidBrush(back)
                gr.FillRectangle(b, 0, 0, Corner(), h)
            End Using
        End Sub
        Private Function Corner() As Integer
            Dim g = GridControl.Dgv
            Return If(g.RowHeadersVisible, g.RowHeadersWidth, 0)
        End Function
        ''' <summary>Header mouse: 0 down, 1 move, 2 up. Drag a column edge to resize; click a caption to sort.</summary>
        Friend Sub HeaderMouse(e As MouseEventArgs, kind As Integer)
            Dim xs = ColumnXs(), off = BoxColumns(), top = BandDepth() * BandRowHeight(), edge = -1
            If e.Y >= top Then
                For k = off To xs.Count - 1
                    If Math.Abs(e.X - xs(k).Right) <= 3 Then edge = k
                Next
            End If
            Select Case kind
                Case 0
                    resized = False
                    resizeIdx = edge
                Case 1
                    If resizeIdx >= 0 AndAlso e.Button = MouseButtons.Left AndAlso resizeIdx - off < shownCols.Count Then
                        Dim w = Math.Max(20, e.X - xs(resizeIdx).X)
                        GridControl.Dgv.Columns(resizeIdx).Width = w
                        shownCols(resizeIdx - off).Width = w
                        resized = True
                        Place()
                    Else
                        GridControl.Header.Cursor = If(edge >= 0, Cursors.VSplit, Cursors.Default)
                    End If
                Case 2
                    Dim wasResize = resized
                    resizeIdx = -1
                    resized = False
                    If wasResize OrElse e.Y < top Then Return
                    For k = 0 To xs.Count - 1
                        If e.X >= xs(k).X AndAlso e.X < xs(k).Right Then HeaderClick(k - off) : Exit For
                    Next
            End Select
        End Sub
        Private Sub HeaderClick(j As Integer)
            If j < 0 Then
                Dim all = rowsList.Count > 0 AndAlso rowsList.TrueForAll(Function(r) ticked.Contains(r))
                For Each r In rowsList
                    If all Then ticked.Remove(r) Else ticked.Add(r)
                Next
            ElseIf sortCol Is shownCols(j) Then
                sortDesc = Not sortDesc
            Else
                sortCol = shownCols(j) : sortDesc = False
            End If
            Refill()
            GridControl.Header.Invalidate()
        End Sub

        ' ---- grid events ----
        Friend Sub GridFocusChanged()
            If busy Then Return
            Dim c = GridControl.Dgv.CurrentCell
            If c Is Nothing OrElse c.RowIndex = focused Then Return
            Dim prev = GetDataRow(focused)
            focused = c.RowIndex
            If GetDataRow(focused) IsNot prev Then RaiseEvent FocusedRowObjectChanged(Me, New Base.FocusedRowObjectChangedEventArgs)
        End Sub
        Friend Sub GridCellClick(row As Integer, col As Integer)
            If row < 0 OrElse row >= rowsList.Count OrElse col <> 0 OrElse BoxColumns() = 0 Then Return
            Dim r = rowsList(row)
            If Not ticked.Remove(r) Then ticked.Add(r)
            GridControl.Dgv.Rows(row).Cells(0).Value = ticked.Contains(r)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid
    Public Class BandedGridColumn
        Inherits GridColumn
    End Class
    ''' <summary>A header band over its columns, or over its child bands.</summary>
    Public Class GridBand
        Public Property Caption As String = ""
        Public Property Name As String
        Public Property VisibleIndex As Integer
        Public Property Width As Integer
        Public ReadOnly Property Columns As New List(Of BandedGridColumn)
        Public ReadOnly Property Children As New List(Of GridBand)
    End Class
    ''' <summary>Shows the visible columns of its bands, in band order, with the band captions above them.</summary>
    Public Class AdvBandedGridView
        Inherits Grid.GridView
        Public Sub New()
            Bands.OnChange = AddressOf Rebuild
        End Sub
        Public ReadOnly Property Bands As New ChangeCollection(Of GridBand)
        Public Property BandPanelRowHeight As Integer = -1
        Friend Overrides Function ComputeColumns() As List(Of GridColumn)
            If Bands.Count = 0 Then Return MyBase.ComputeColumns()
            Dim res As New List(Of GridColumn)
            For Each b In Bands
                Collect(b, res)
            Next
            Return res
        End Function
        Private Sub Collect(b As GridBand, res As List(Of GridColumn))
            If b.Children.Count = 0 Then res.AddRange(Ordered(b.Columns)) : Return
            For Each ch In b.Children
                Collect(ch, res)
            Next
        End Sub
        ''' <summary>How many rows of bands these bands take.</summary>
        Private Shared Function Depth(bands As IEnumerable(Of GridBand)) As Integer
            Dim d = 0
            For Each b In bands
                d = Math.Max(d, Depth(b.Children) + 1)
            Next
            Return d
        End Function
        Friend Overrides Function BandDepth() As Integer
            Return Depth(Bands)
        End Function
        Friend Overrides Function BandRowHeight() As Integer
            Return If(BandPanelRowHeight > 0, BandPanelRowHeight, 24)
        End Function
        Friend Overrides Sub PaintBands(gr As Graphics, xs As List(Of Rectangle), off As Integer)
            Dim idx = off
            For Each b In Bands
                PaintBand(gr, b, 0, idx, xs, BandDepth())
            Next
        End Sub
        Private Sub PaintBand(gr As Graphics, b As GridBand, level As Integer, ByRef idx As Integer, xs As List(Of Rectangle), depth As Integer)
            Dim start = idx, bh = BandRowHeight()
            If b.Children.Count = 0 Then
                idx += Ordered(b.Columns).Count
            Else
                For Each ch In b.Children
                    PaintBand(gr, ch, level + 1, idx, xs, depth)
                Next
            End If
            If idx <= start OrElse idx > xs.Count Then Return
            Cell(gr, New Rectangle(xs(start).X, level * bh, xs(idx - 1).Right - xs(start).X, If(b.Children.Count > 0, bh, (depth - level) * bh)),
                 b.Caption, Appearance.BandPanel, Color.FromArgb(232, 236, 242))
        End Sub
    End Class
End Namespace
