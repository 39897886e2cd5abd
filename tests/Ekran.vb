''' <summary>
''' Drives the program as a user does: the start's settings, toolbar buttons, grid clicks, header
''' buttons, modal dialogs and message boxes; and reads the database back.
''' </summary>
Public Module Ekran
    Private Const Gizli = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Fills ObredexCommon.Islemler from the program's settings, as Sub Main does.</summary>
    Public Sub Basla()
        If ObredexCommon.Islemler.SirketName = "" Then TorvaRex.Program.AyarlariOku()
    End Sub

    Public Sub Bekle(Optional ms As Integer = 150)
        Dim son = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < son
    End Sub

    Public Function Ac(Of T As Form)(frm As T) As T
        frm.Show()
        Bekle()
        Return frm
    End Function

    Public Function Tum(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Tum(x)))
    End Function

    ''' <summary>Clicks the toolbar button with that caption.</summary>
    Public Sub Tikla(frm As Form, caption As String)
        Tum(frm).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).First(Function(i) i.Text = caption).PerformClick()
        Bekle()
    End Sub

    ''' <summary>Clicks the button with that text inside the control (a group's header button, a dialog's button).</summary>
    Public Sub Dugme(c As Control, text As String)
        Tum(c).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
        Bekle()
    End Sub

    Private Function Tablo(grid As DevExpress.XtraGrid.GridControl) As DataGridView
        Return Tum(grid).OfType(Of DataGridView).First()
    End Function

    ''' <summary>Double-clicks the grid's row.</summary>
    Public Sub CiftTikla(grid As DevExpress.XtraGrid.GridControl, satir As Integer)
        Dim dgv = Tablo(grid)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Gizli).Invoke(dgv, {New DataGridViewCellEventArgs(1, satir)})
        Bekle()
    End Sub

    ''' <summary>Clicks the row's first cell (its tick box where the view has one).</summary>
    Public Sub Isaretle(grid As DevExpress.XtraGrid.GridControl, satir As Integer)
        Dim dgv = Tablo(grid)
        dgv.CurrentCell = dgv.Rows(satir).Cells.Cast(Of DataGridViewCell).First(Function(h) h.Visible)
        GetType(DataGridView).GetMethod("OnCellMouseClick", Gizli).Invoke(dgv, {New DataGridViewCellMouseEventArgs(0, satir, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
        Bekle()
    End Sub

    ''' <summary>The grid row whose cell shows that text, or -1.</summary>
    Public Function Satir(view As DevExpress.XtraGrid.Views.Grid.GridView, alan As String, deger As Object) As Integer
        For i = 0 To view.RowCount - 1
            If Object.Equals(view.GetRowCellValue(i, alan)?.ToString, deger?.ToString) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Runs islem on the first shown T once one opens (a modal dialog).</summary>
    Public Sub Modalda(Of T As Form)(islem As Action(Of T))
        Dim zaman As New Timer With {.Interval = 50}
        AddHandler zaman.Tick, Sub()
                                   Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                   If frm Is Nothing Then Return
                                   zaman.Stop()
                                   Bekle()
                                   islem(frm)
                               End Sub
        zaman.Start()
    End Sub

    ''' <summary>Runs tikla, fills the FrmExport dialog it opens with a temporary file and exports; gives the file's lines.</summary>
    Public Function DisaVer(tikla As Action) As String()
        Dim dosya = IO.Path.GetTempFileName()
        Try
            Modalda(Of ObredexForms.FrmExport)(Sub(f)
                                                   f.txtDosya.Text = dosya
                                                   f.btnKaydet.PerformClick()
                                               End Sub)
            tikla()
            Return IO.File.ReadAllLines(dosya)
        Finally
            IO.File.Delete(dosya)
        End Try
    End Function

    ''' <summary>Answers every message box that opens while it lives, in the given order and then OK, keeping their texts.</summary>
    Public Class Kutular
        Implements IDisposable
        Public ReadOnly Metinler As New List(Of String)
        Private ReadOnly cevaplar As Queue(Of DialogResult)
        Private ReadOnly zaman As New Timer With {.Interval = 50}

        Public Sub New(ParamArray cevap() As DialogResult)
            cevaplar = New Queue(Of DialogResult)(cevap)
            AddHandler zaman.Tick, AddressOf Bak
            zaman.Start()
        End Sub

        Private Sub Bak(sender As Object, e As EventArgs)
            For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" AndAlso f.Visible Then
                    Metinler.Add(CStr(f.GetType().GetField("msgbox_text", Gizli).GetValue(f)))
                    f.DialogResult = If(cevaplar.Count > 0, cevaplar.Dequeue(), DialogResult.OK)
                End If
            Next
        End Sub

        Public ReadOnly Property Son As String
            Get
                Return Metinler.LastOrDefault()
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            zaman.Stop()
        End Sub
    End Class

    Private Function Komut(sql As String, p() As Object) As SqlClient.SqlCommand
        Basla()
        Dim cmd As New SqlClient.SqlCommand(sql, New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString))
        For i = 0 To p.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, p(i))
        Next
        cmd.Connection.Open()
        Return cmd
    End Function

    ''' <summary>The first value of the query's first row; parameters are @p0, @p1, ...</summary>
    Public Function Deger(sql As String, ParamArray p() As Object) As Object
        Dim cmd = Komut(sql, p)
        Try
            Return cmd.ExecuteScalar()
        Finally
            cmd.Connection.Close()
        End Try
    End Function

    Public Function Satirlar(sql As String, ParamArray p() As Object) As DataTable
        Dim cmd = Komut(sql, p)
        Try
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        Finally
            cmd.Connection.Close()
        End Try
    End Function

    Public Sub Calistir(sql As String, ParamArray p() As Object)
        Dim cmd = Komut(sql, p)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>A name no other test uses.</summary>
    Public Function Yeni(onEk As String) As String
        Return onEk & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function
End Module

''' <summary>Every test class starts from the program's settings.</summary>
Public MustInherit Class EkranTesti
    Public Sub New()
        Basla()
    End Sub
End Class
