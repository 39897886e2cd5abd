' Stands in for the maker's shared library "Obredex" (ObredexForms, ObredexComponents): the export and bulk mail dialogs and the document list.
Namespace ObredexForms
    ''' <summary>Writes a view's visible columns (captions, then each row's shown values) to a UTF-8 CSV file.</summary>
    Public Class FrmExport
        Inherits Form

        Public txtDosya As New TextBox
        Public btnKaydet As New Button
        Private btnSec As New Button
        Private ReadOnly View As DevExpress.XtraGrid.Views.Grid.GridView

        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView, title As String)
            Me.View = view
            Text = "Dışa Ver"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MaximizeBox = False : MinimizeBox = False
            ClientSize = New Size(470, 75)
            Dim ad As String = If(title, "").Trim
            For Each c In System.IO.Path.GetInvalidFileNameChars()
                ad = ad.Replace(c, "_"c)
            Next
            If ad = "" Then ad = "Liste"
            txtDosya.Name = "txtDosya"
            txtDosya.SetBounds(10, 12, 410, 22)
            txtDosya.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), ad & ".csv")
            btnSec.Text = "..."
            btnSec.SetBounds(425, 11, 35, 24)
            btnKaydet.Name = "btnKaydet"
            btnKaydet.Text = "Dışa Ver"
            btnKaydet.SetBounds(360, 42, 100, 26)
            Controls.AddRange(New Control() {txtDosya, btnSec, btnKaydet})
            AcceptButton = btnKaydet
            AddHandler btnSec.Click, AddressOf Sec
            AddHandler btnKaydet.Click, AddressOf Kaydet
        End Sub

        Private Sub Sec(sender As Object, e As EventArgs)
            Using d As New SaveFileDialog
                d.Filter = "CSV (*.csv)|*.csv|Tüm dosyalar (*.*)|*.*"
                d.FileName = System.IO.Path.GetFileName(txtDosya.Text)
                Dim klasor = System.IO.Path.GetDirectoryName(txtDosya.Text)
                If System.IO.Directory.Exists(klasor) Then d.InitialDirectory = klasor
                If d.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = d.FileName
            End Using
        End Sub

        Private Sub Kaydet(sender As Object, e As EventArgs)
            Try
                Dim cols As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
                For Each c As DevExpress.XtraGrid.Columns.GridColumn In View.VisibleColumns
                    cols.Add(c)
                Next
                Dim sb As New System.Text.StringBuilder
                Dim alanlar As New List(Of String)
                For Each c In cols
                    alanlar.Add(Alan(If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption)))
                Next
                sb.AppendLine(String.Join(",", alanlar))
                For i As Integer = 0 To View.RowCount - 1
                    alanlar.Clear()
                    For Each c In cols
                        alanlar.Add(Alan(View.GetRowCellDisplayText(i, c)))
                    Next
                    sb.AppendLine(String.Join(",", alanlar))
                Next
                System.IO.File.WriteAllText(txtDosya.Text.Trim, sb.ToString, New System.Text.UTF8Encoding(True))
                DialogResult = DialogResult.OK
                Close()
            Catch ex As Exception
                Call New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName).Hata(ex)
            End Try
        End Sub

        Private Shared Function Alan(s As String) As String
            s = If(s, "")
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function
    End Class

    ''' <summary>Sends a mail to each listed row and records a TFUARKATALOGMAIL status per meeting.</summary>
    Public Class FrmMail
        Inherits Form

        Public GridControl1 As New DevExpress.XtraGrid.GridControl
        Public GridView1 As New DevExpress.XtraGrid.Views.Grid.GridView
        Public txtKonu As New TextBox
        Public txtMesaj As New TextBox
        Public btnGonder As New Button

        Public Sub New()
            Text = "Toplu Mail"
            ClientSize = New Size(700, 500)
            StartPosition = FormStartPosition.CenterScreen
            GridControl1.Name = "GridControl1"
            GridControl1.Dock = DockStyle.Fill
            GridView1.Name = "GridView1"
            GridView1.GridControl = GridControl1
            GridControl1.MainView = GridView1
            Dim alanlar As String() = {"CARUNVAN", "CAREPOSTA", "CARREFNO", "MESAJ"}
            Dim basliklar As String() = {"Unvan", "E-Posta", "Ref No", "Mesaj"}
            For i As Integer = 0 To alanlar.Length - 1
                GridView1.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {
                    .Name = "col" & alanlar(i), .FieldName = alanlar(i), .Caption = basliklar(i), .Visible = True, .VisibleIndex = i, .Width = 150})
            Next
            txtKonu.Name = "txtKonu"
            txtKonu.Dock = DockStyle.Top
            txtMesaj.Name = "txtMesaj"
            txtMesaj.Multiline = True
            txtMesaj.ScrollBars = ScrollBars.Vertical
            txtMesaj.Height = 120
            txtMesaj.Dock = DockStyle.Top
            btnGonder.Name = "btnGonder"
            btnGonder.Text = "Gönder"
            btnGonder.Height = 30
            btnGonder.Dock = DockStyle.Bottom
            Dim lblKonu As New Label With {.Text = "Konu", .Dock = DockStyle.Top, .Height = 18}
            Dim lblMesaj As New Label With {.Text = "Mesaj", .Dock = DockStyle.Top, .Height = 18}
            ' Docked in reverse order of adding: the last added sits at the top.
            Controls.AddRange(New Control() {GridControl1, btnGonder, txtMesaj, lblMesaj, txtKonu, lblKonu})
            AddHandler btnGonder.Click, AddressOf Gonder
        End Sub

        Private Sub Gonder(sender As Object, e As EventArgs)
            Dim msg As New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName)
            Dim gonderilen, atlanan, hatali As Integer
            Try
                Dim dt As DataTable = TryCast(GridControl1.DataSource, DataTable)
                If dt Is Nothing Then dt = New DataTable
                Using smtp As New System.Net.Mail.SmtpClient(), con As New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
                    ' Mono's SmtpClient reads the host and sender from the config but not the delivery method.
                    Dim cfg = TryCast(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), System.Net.Configuration.SmtpSection)
                    If cfg IsNot Nothing AndAlso cfg.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory Then
                        smtp.DeliveryMethod = cfg.DeliveryMethod
                        smtp.PickupDirectoryLocation = cfg.SpecifiedPickupDirectory.PickupDirectoryLocation
                        System.IO.Directory.CreateDirectory(smtp.PickupDirectoryLocation)
                    End If
                    con.Open()
                    For Each r As DataRow In dt.Rows
                        Dim adres As String = Deger(r, "CAREPOSTA")
                        Dim durum As String
                        If adres = "" Then
                            durum = "ATLANDI" : atlanan += 1
                        Else
                            Try
                                Using m As New System.Net.Mail.MailMessage()
                                    m.To.Add(adres.Replace(";", ","))
                                    m.Subject = txtKonu.Text
                                    Dim ek As String = Deger(r, "MESAJ")
                                    m.Body = txtMesaj.Text & If(ek = "", "", vbCrLf & ek)
                                    smtp.Send(m)
                                End Using
                                durum = "GONDERILDI" : gonderilen += 1
                            Catch ex As Exception
                                durum = "HATA" : hatali += 1
                            End Try
                        End If
                        Using c As New SqlClient.SqlCommand("INSERT INTO " & ObredexCommon.Islemler.SirketName & "..TFUARKATALOGMAIL (FUARFISID,DURUM) VALUES (@FUARFISID,@DURUM)", con)
                            c.Parameters.AddWithValue("@FUARFISID", If(dt.Columns.Contains("CARREFNO"), r("CARREFNO"), DBNull.Value))
                            c.Parameters.AddWithValue("@DURUM", durum)
                            c.ExecuteNonQuery()
                        End Using
                    Next
                End Using
            Catch ex As Exception
                msg.Hata(ex)
                Exit Sub
            End Try
            msg.Mesaj("Gönderilen: " & gonderilen & ", Atlanan (adres yok): " & atlanan & ", Gönderilemeyen: " & hatali, hatali > 0)
            Close()
        End Sub

        Private Shared Function Deger(r As DataRow, alan As String) As String
            If Not r.Table.Columns.Contains(alan) OrElse r(alan) Is DBNull.Value Then Return ""
            Return r(alan).ToString.Trim
        End Function
    End Class
End Namespace

Namespace ObredexComponents
    ''' <summary>Lists the file names of the folder given to Getir.</summary>
    Public Class userDocument
        Inherits UserControl

        Private ReadOnly Liste As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}

        Public Sub New()
            Controls.Add(Liste)
        End Sub

        Public Sub Getir(path As String)
            Liste.Items.Clear()
            If String.IsNullOrEmpty(path) Then Return
            Dim klasor As String = path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            If Not System.IO.Directory.Exists(klasor) Then Return
            Dim dosyalar = System.IO.Directory.GetFiles(klasor)
            Array.Sort(dosyalar, StringComparer.OrdinalIgnoreCase)
            For Each f In dosyalar
                Liste.Items.Add(System.IO.Path.GetFileName(f))
            Next
        End Sub
    End Class
End Namespace
