' Builds a trade-fair visit form whose lower part is generated from three definition tables, then
' loads and saves the visit record together with the answers given in that generated part.
' FormVerileriniGetir reads main headings, their sub-headings and each sub-heading's contents into
' a nested list. FormOlustur turns that list into a tree of layout groups holding text edits,
' check boxes and radio groups. Each generated control keeps a JSON key dictionary in its Tag,
' which btnKaydet_ItemClick and Eski read back to write or restore TFUARHAR rows. Every method
' shares the single Baglan connection, so Eski has to rebuild the form before it fills in saved
' answers.
Imports DevExpress.XtraEditors
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.PrileZo.Models
Imports System.Web.Script.Serialization
Imports System.Linq
Imports ObredexCommon.Obredex.Data.PrileZo.Models.ModelFuar
Imports ObredexCommon.Obredex.Data.PrileZo.Manage

Public Class FrmFuar

    ''' <summary>
    ''' Shared by every method here. Each one closes it if it is still open and then opens it again,
    ''' because opening an already open SqlConnection throws. Readers are closed before the next
    ''' command runs on it.
    ''' </summary>
    Private Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)
    ''' <summary>
    ''' Shows the confirmation, information and error messages used below under the application
    ''' name.
    ''' </summary>
    Private Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)
    Private con As New ObredexCommon.Obredex.Convert
    ''' <summary>
    ''' Turns each generated control's key dictionary into the JSON text kept in its Tag, and back
    ''' into a dictionary when saving or loading answers.
    ''' </summary>
    Private jss As New System.Web.Script.Serialization.JavaScriptSerializer()


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reads the active main headings ordered by SIRANO, then each one's active sub-headings, then
    ''' each sub-heading's contents, and returns them as a three-level tree. All queries run one
    ''' after another on Baglan, which is why each reader is closed before the next command
    ''' executes. Errors are rethrown to the caller; FormOlustur shows them.
    ''' </summary>
    Public Function FormVerileriniGetir() As List(Of ModelFuar.TFUARTANANABASLIK)
        Dim data As New List(Of ModelFuar.TFUARTANANABASLIK)
        Dim comComboKaty As SqlClient.SqlCommand
        Dim dr, drComboAlt As SqlClient.SqlDataReader
        Dim drComboIcerik As SqlClient.SqlDataReader
        Dim tempAna As ModelFuar.TFUARTANANABASLIK
        Dim tempAlt As ModelFuar.TFUARTANALTBASLIK
        Dim TfuarAna As ModelFuar.TFUARTANANABASLIK
        Dim comComboAlt As SqlClient.SqlCommand


        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            comComboKaty = New SqlClient.SqlCommand
            comComboKaty.Connection = Baglan
            comComboKaty.CommandText = "SELECT * FROM TFUARTANANABASLIK WHERE AKTIF = 1 ORDER BY SIRANO"
            dr = comComboKaty.ExecuteReader()
            ' A null column gives an empty string from ToString, so a missing ID becomes 0 and a
            ' missing title becomes an empty string. Each heading starts with an empty sub-heading
            ' list that the next loop fills.
            Do While dr.Read
                tempAna = New ModelFuar.TFUARTANANABASLIK
                tempAna.ID = If(dr("ID").ToString = "", 0, dr("ID"))
                tempAna.BASLIKADI = If(dr("BASLIKADI").ToString = "", "", dr("BASLIKADI"))
                tempAna.TFUARTANALTBASLIK = New List(Of ModelFuar.TFUARTANALTBASLIK)
                data.Add(tempAna)
            Loop
            If dr IsNot Nothing Then dr.Close()
            ' The main-heading reader is already closed, so the sub-heading query can run on the
            ' same connection for each heading in turn.
            For Each TfuarAna In data
                comComboAlt = New SqlClient.SqlCommand
                comComboAlt.Connection = Baglan
                comComboAlt.CommandText = "SELECT * FROM TFUARTANALTBASLIK WHERE ANABASLIKID = @anaBaslikId AND AKTIF = 1 ORDER BY SIRANO"
                comComboAlt.Parameters.AddWithValue("@anaBaslikId", TfuarAna.ID)
                drComboAlt = comComboAlt.ExecuteReader()
                Do While drComboAlt.Read
                    tempAlt = New ModelFuar.TFUARTANALTBASLIK
                    tempAlt.ID = If(drComboAlt("ID").ToString = "", 0, drComboAlt("ID"))
                    tempAlt.ANABASLIKID = If(drComboAlt("ANABASLIKID").ToString = "", 0, drComboAlt("ANABASLIKID"))
                    tempAlt.BASLIKADI = If(drComboAlt("BASLIKADI").ToString = "", "", drComboAlt("BASLIKADI"))
                    ' A null option type falls back to 1.
                    tempAlt.SECENEKTIPI = If(drComboAlt("SECENEKTIPI").ToString = "", 1, drComboAlt("SECENEKTIPI"))
                    tempAlt.TFUARTANICERIK = New List(Of ModelFuar.TFUARTANICERIK)
                    TfuarAna.TFUARTANALTBASLIK.Add(tempAlt)
                Loop
                If drComboAlt IsNot Nothing Then drComboAlt.Close()
                For Each TfuarAlt In TfuarAna.TFUARTANALTBASLIK
                    ' For option type 2 no content rows are read. Instead, one entry with ID 0 and
                    ' the sub-heading's own title is added, so the sub-heading still yields
                    ' exactly one content for FormOlustur.
                    If TfuarAlt.SECENEKTIPI = 2 Then
                        Dim TfuarTanIcerik As New ModelFuar.TFUARTANICERIK
                        TfuarTanIcerik.ID = 0
                        TfuarTanIcerik.ALTBASLIKID = TfuarAlt.ID
                        TfuarTanIcerik.ICERIKADI = TfuarAlt.BASLIKADI
                        TfuarAlt.TFUARTANICERIK.Add(TfuarTanIcerik)
                    Else
                        Dim comComboIcerik As New SqlClient.SqlCommand
                        comComboIcerik.Connection = Baglan
                        ' Unlike both heading queries, contents are not filtered on AKTIF. Each
                        ' content list keeps SIRANO order.
                        comComboIcerik.CommandText = "SELECT * FROM TFUARTANICERIK WHERE ALTBASLIKID = @altBaslikId ORDER BY SIRANO"
                        comComboIcerik.Parameters.AddWithValue("@altBaslikId", TfuarAlt.ID)

                        drComboIcerik = comComboIcerik.ExecuteReader()
                        Do While drComboIcerik.Read
                            Dim TfuarTanIcerik As New ModelFuar.TFUARTANICERIK
                            TfuarTanIcerik.ID = If(drComboIcerik("ID").ToString = "", 0, drComboIcerik("ID"))
                            TfuarTanIcerik.ALTBASLIKID = If(drComboIcerik("ALTBASLIKID").ToString = "", 0, drComboIcerik("ALTBASLIKID"))
                            TfuarTanIcerik.ICERIKADI = If(drComboIcerik("ICERIKADI").ToString = "", "", drComboIcerik("ICERIKADI"))
                            TfuarAlt.TFUARTANICERIK.Add(TfuarTanIcerik)
                        Loop
                        If drComboIcerik IsNot Nothing Then drComboIcerik.Close()
                    End If
                Next
            Next

            dr.Close()
            If drComboAlt IsNot Nothing Then drComboAlt.Close()
            If drComboIcerik IsNot Nothing Then drComboIcerik.Close()
            ' The connection is closed before returning, so callers that need it afterwards must
            ' open it themselves, as Eski does after FormOlustur.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Return data
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Clears the layout and rebuilds it: one expandable group per main heading, one group per
    ''' sub-heading inside it, and one layout item per content inside that. Only the first main
    ''' heading starts expanded, tracked by bIlk. An error while reading or building is shown, and
    ''' whatever was added up to that point stays in the layout.
    ''' </summary>
    Public Sub FormOlustur()
        Try
            Dim list = FormVerileriniGetir()
            Dim bIlk As Boolean = True

            LayoutControl1.Controls.Clear()
            LayoutControl1.Root.Items.Clear()

            For Each TanAna As ModelFuar.TFUARTANANABASLIK In list

                Dim LayoutAnaBaslik As New DevExpress.XtraLayout.LayoutControlGroup
                LayoutAnaBaslik.Text = TanAna.BASLIKADI
                LayoutAnaBaslik.ExpandButtonVisible = True
                LayoutAnaBaslik.Expanded = bIlk

                For Each TanAlt As ModelFuar.TFUARTANALTBASLIK In TanAna.TFUARTANALTBASLIK

                    Dim LayoutAltBaslik As New DevExpress.XtraLayout.LayoutControlGroup

                    ' A sub-heading without a title shows its main heading's title instead; this
                    ' includes one whose BASLIKADI was null and was loaded as an empty string.
                    If String.IsNullOrEmpty(TanAlt.BASLIKADI.Trim) Then
                        LayoutAltBaslik.Text = TanAna.BASLIKADI
                    Else
                        LayoutAltBaslik.Text = TanAlt.BASLIKADI
                    End If
                    LayoutAltBaslik.ExpandButtonVisible = True
                    LayoutAltBaslik.Expanded = True

                    For Each TanIcerik As ModelFuar.TFUARTANICERIK In TanAlt.TFUARTANICERIK

                        ' These keys go into the control's Tag as JSON. Saving reads AnaBaslikId,
                        ' AltBaslikId and SecenekTipi from it, and loading uses the same three to
                        ' match stored answers.
                        Dim anahtarlar As New Dictionary(Of String, Object)
                        anahtarlar.Add("AnaBaslikId", TanAna.ID)
                        anahtarlar.Add("AltBaslikId", TanAlt.ID)
                        anahtarlar.Add("IcerikId", TanIcerik.ID)
                        anahtarlar.Add("SecenekTipi", TanAlt.SECENEKTIPI)
                        anahtarlar.Add("Baslik", TanIcerik.ICERIKADI)

                        Dim control As Object = Nothing

                        ' Secenek tipine göre uygun kontrolü seçin ve control değişkenine atayın
                        Dim layoutItem As New DevExpress.XtraLayout.LayoutControlItem

                        Select Case TanAlt.SECENEKTIPI

                            Case FrmTanAltBaslik.KaliteKontrolTipi.Metin
                                Dim txt As New DevExpress.XtraEditors.TextEdit()
                                txt.Properties.AutoHeight = False
                                txt.Height = 20
                                txt.Width = 400
                                ' The name is the content title with spaces removed, e.g. "Product
                                ' Group" gives "txtProductGroup". Two contents with the same title
                                ' get the same name.
                                txt.Name = "txt" & TanIcerik.ICERIKADI.Replace(" ", "")

                                txt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

                                ' Diğer özellik ayarları ve işlemler
                                txt.Tag = jss.Serialize(anahtarlar)
                                control = txt
                                layoutItem.Text = TanIcerik.ICERIKADI
                                layoutItem.TextVisible = True
                                layoutItem.TextLocation = DevExpress.Utils.Locations.Left

                                layoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
                                ' Width may range from 400 to 600 pixels while height stays fixed
                                ' at 24, which leaves room around the 20-pixel editor.
                                layoutItem.MaxSize = New System.Drawing.Size(600, 24) ' İstediğiniz boyutu burada belirleyebilirsiniz
                                layoutItem.MinSize = New System.Drawing.Size(400, 24)

                            Case FrmTanAltBaslik.KaliteKontrolTipi.Secmeli
                                Dim chk As New DevExpress.XtraEditors.CheckEdit
                                chk.Name = "chk" & TanIcerik.ICERIKADI.Replace(" ", "")
                                chk.Text = TanIcerik.ICERIKADI

                                ' Diğer özellik ayarları ve işlemler
                                chk.Tag = jss.Serialize(anahtarlar)
                                control = chk
                                ' The check box shows its own caption, so the layout label is
                                ' hidden.
                                layoutItem.TextVisible = False

                            Case FrmTanAltBaslik.KaliteKontrolTipi.Radio
                                ' One radio group stands for the whole sub-heading. It is built on
                                ' the first content, with one item per content that uses the
                                ' content ID as value and its title as description. Every later
                                ' content is skipped with Continue For, so the group's Tag holds
                                ' the first content's IcerikId.
                                If TanIcerik Is TanAlt.TFUARTANICERIK.Item(0) Then
                                    Dim radio As New DevExpress.XtraEditors.RadioGroup
                                    radio.Name = "radio" & TanAlt.BASLIKADI.Replace(" ", "")
                                    radio.Tag = jss.Serialize(anahtarlar)
                                    For Each TanIcerikItem As ModelFuar.TFUARTANICERIK In TanAlt.TFUARTANICERIK
                                        radio.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(TanIcerikItem.ID, TanIcerikItem.ICERIKADI))
                                    Next
                                    control = radio
                                    layoutItem.Text = TanAlt.BASLIKADI
                                    layoutItem.TextVisible = True
                                    layoutItem.TextLocation = DevExpress.Utils.Locations.Left
                                Else
                                    Continue For
                                End If
                        End Select

                        ' An option type that matches none of the three cases leaves control as
                        ' Nothing, and the item is not added to the group.
                        If control IsNot Nothing Then
                            layoutItem.Control = control
                            LayoutAltBaslik.AddItem(layoutItem)
                        End If

                    Next
                    LayoutAnaBaslik.AddItem(LayoutAltBaslik)
                Next
                LayoutControl1.Root.Add(LayoutAnaBaslik)

                ' After the first main heading, every later group starts collapsed.
                bIlk = False
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then builds one TFUARFIS record from the fixed fields plus one
    ''' TFUARHAR row for each generated control that holds a value, and hands it to ManageFuar. Any
    ''' answer other than OK cancels before the connection is touched.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try
            If Not Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then Exit Sub

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim com As New SqlClient.SqlCommand
            com.Connection = Baglan

            Dim manager As New ManageFuar(com, Islemler.SirketName)
            Dim guncelle As New List(Of ModelFuar.TFUARFIS)

            ' ID comes from txtId, which Yeni sets to "0" and Eski sets to the loaded record's ID.
            ' The three fixed radio groups store the description of the selected item, the same
            ' text Eski searches for when loading. ONERIKOD and DIL are not set here;
            ' EkAlanlariKaydet writes them after the save.
            guncelle.Add(New ModelFuar.TFUARFIS With {
                     .ID = txtId.Text.Trim,
                     .FUARADI = txtFuarAdi.Text,
                     .GORUSMEYAPAN = txtGorusmeYapan.Text,
                     .TARIH = txtTarih.EditValue,
                     .FIRMAADI = txtFirmaAdi.Text,
                     .ULKE = txtUlke.Text,
                     .ADSOYAD = txtAdSoyad.Text,
                     .UNVAN = txtUnvan.Text,
                     .MAIL = txtMail.Text,
                     .TELEFON = txtTelefon.Text,
                     .ONCELIK = radioOncelik.Properties.Items(radioOncelik.SelectedIndex).Description,
                     .ZIYARETCITIPI = radioZiyaretciTipi.Properties.Items(radioZiyaretciTipi.SelectedIndex).Description,
                     .AKTIVITETIPI = radioAktiviteTipi.Properties.Items(radioAktiviteTipi.SelectedIndex).Description,
                     .TFUARHAREKET = New List(Of ModelFuar.TFUARHAR),
                     .KARTVIZITARKA = "",
                     .KARTVIZITON = "",
                     .KARTVIZITPATH = Islemler.Path.FuarDocumentPath,
                     .NOTLAR = txtNot.Text.Trim,
                     .WEB = txtWeb.Text.Trim
                     })

            ' The loops walk the three-level tree built by FormOlustur, casting each level to
            ' LayoutControlGroup and then to LayoutControlItem. The layout must keep exactly that
            ' shape.
            For Each anaBaslik As DevExpress.XtraLayout.LayoutControlGroup In LayoutControl1.Root.Items
                For Each altBaslik As DevExpress.XtraLayout.LayoutControlGroup In anaBaslik.Items
                    For Each LayoutItem As DevExpress.XtraLayout.LayoutControlItem In altBaslik.Items

                        Dim control As Control = LayoutItem.Control
                        Dim deger As String = Nothing

                        If control IsNot Nothing Then
                            ' Every control created by FormOlustur has this JSON Tag. The
                            ' deserialized values come back as plain objects, hence the
                            ' Convert.ToInt32 calls.
                            Dim anahtarlar As Dictionary(Of String, Object) = jss.Deserialize(Of Dictionary(Of String, Object))(control.Tag.ToString())
                            Dim secenekTipi As FrmTanAltBaslik.KaliteKontrolTipi = anahtarlar("SecenekTipi")
                            Dim anaBaslikId As Integer = Convert.ToInt32(anahtarlar("AnaBaslikId"))
                            Dim altBaslikId As Integer = Convert.ToInt32(anahtarlar("AltBaslikId"))

                            Select Case secenekTipi
                                Case FrmTanAltBaslik.KaliteKontrolTipi.Secmeli
                                    Dim chk As CheckEdit = control
                                    If chk.Checked = True Then
                                        ' A check box stores its caption, which is the content
                                        ' title. Eski compares this caption with the stored value
                                        ' when restoring.
                                        deger = chk.Text
                                    End If

                                Case FrmTanAltBaslik.KaliteKontrolTipi.Metin
                                    Dim txt As TextEdit = control
                                    If Not String.IsNullOrEmpty(txt.Text) Then
                                        deger = txt.Text
                                    End If

                                Case FrmTanAltBaslik.KaliteKontrolTipi.Radio
                                    Dim radio As RadioGroup = control
                                    If radio.EditValue IsNot Nothing Then
                                        ' The radio group stores the chosen item's description,
                                        ' not its ID value.
                                        deger = radio.Properties.Items(radio.SelectedIndex).Description
                                    End If

                            End Select

                            ' Unchecked boxes, empty text edits and radio groups with no choice
                            ' add no row. Each row carries only the two heading IDs and the value;
                            ' the content ID is not stored.
                            If Not String.IsNullOrEmpty(deger) Then
                                guncelle(0).TFUARHAREKET.Add(New ModelFuar.TFUARHAR With {
                                    .ANABASLIKID = anaBaslikId,
                                    .ALTBASLIKID = altBaslikId,
                                    .DEGER = deger
                                    })
                            End If
                        End If
                    Next
                Next
            Next

            ' Only the first result is used. Its RefNo becomes the form's ID, so a later save of
            ' the same form sends that ID, and it is also the key for the extra-field update.
            Dim result As List(Of ManageFuar.ResultFuar) = manager.FuarKayitOlustur(guncelle)

            If result.Count > 0 Then
                txtId.Text = result(0).RefNo
                EkAlanlariKaydet(result(0).RefNo)
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)
        Catch ex As Exception
            ' The connection is closed on failure as well. This covers failures from
            ' EkAlanlariKaydet, which has no handler of its own.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form for a new record. It sets ID "0", the fair name marked VARSAYILAN=1 in the
    ''' company database's TFUARTAN, the current user and time, empty fields and no radio choices,
    ''' then builds a fresh question layout.
    ''' </summary>
    Sub Yeni()
        Try
            txtId.Text = "0"

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim com As New SqlClient.SqlCommand
            com.Connection = Baglan
            Dim varsayilanAdi As String
            ' The database name comes from Islemler.SirketName and is joined into the query text.
            ' ISNULL turns a null ADI into an empty string.
            com.CommandText = "SELECT ISNULL(ADI,'') FROM " & Islemler.SirketName & "..TFUARTAN WHERE VARSAYILAN=1"
            varsayilanAdi = com.ExecuteScalar

            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

            txtFuarAdi.Text = varsayilanAdi
            txtGorusmeYapan.Text = Islemler.KulAdi
            txtTarih.EditValue = Now
            txtFirmaAdi.Text = ""
            txtOneriKod.Text = ""
            txtDil.Text = ""
            txtUlke.Text = ""
            txtAdSoyad.Text = ""
            txtUnvan.Text = ""
            txtMail.Text = ""
            txtTelefon.Text = ""
            txtWeb.Text = ""
            txtNot.Text = ""
            radioOncelik.EditValue = Nothing
            radioAktiviteTipi.EditValue = Nothing
            radioZiyaretciTipi.EditValue = Nothing

            FormOlustur()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any error while closing is swallowed.
    ''' </summary>
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnYeni_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            ' Yeni catches and shows its own errors, so this handler's empty catch normally
            ' receives nothing.
            Yeni()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loads an existing record in three steps. It first reads the TFUARFIS header into the fixed
    ''' fields, then rebuilds the generated layout with FormOlustur, then reads the record's
    ''' TFUARHAR rows and writes each value into the controls whose heading IDs match. The order
    ''' matters, because the controls that receive answers exist only after FormOlustur has run.
    ''' </summary>
    Public Sub Eski(fisId As Integer)
        Try
            Dim com As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader

            ' Bağlantıyı yeniden aç
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            ' Fuar fişi verilerini oku
            com.Connection = Baglan
            com.CommandText = "SELECT * FROM TFUARFIS WHERE ID = @fisId"
            com.Parameters.AddWithValue("@fisId", fisId)
            dr = com.ExecuteReader()

            ' Nullable columns fall back to an empty string, and a null TARIH falls back to the
            ' current time.
            If dr.Read Then
                ' Form kontrollerini doldur
                txtId.Text = fisId.ToString
                txtFuarAdi.Text = If(dr("FUARADI") IsNot DBNull.Value, dr("FUARADI").ToString(), "")
                txtGorusmeYapan.Text = If(dr("GORUSMEYAPAN") IsNot DBNull.Value, dr("GORUSMEYAPAN").ToString(), "")
                txtTarih.EditValue = If(dr("TARIH") IsNot DBNull.Value, dr("TARIH"), Now)
                txtFirmaAdi.Text = If(dr("FIRMAADI") IsNot DBNull.Value, dr("FIRMAADI").ToString(), "")
                txtOneriKod.Text = If(dr("ONERIKOD") IsNot DBNull.Value, dr("ONERIKOD").ToString(), "")
                txtDil.Text = If(dr("DIL") IsNot DBNull.Value, dr("DIL").ToString(), "")
                txtUlke.Text = If(dr("ULKE") IsNot DBNull.Value, dr("ULKE").ToString(), "")
                txtAdSoyad.Text = If(dr("ADSOYAD") IsNot DBNull.Value, dr("ADSOYAD").ToString(), "")
                txtUnvan.Text = If(dr("UNVAN") IsNot DBNull.Value, dr("UNVAN").ToString(), "")
                txtMail.Text = If(dr("MAIL") IsNot DBNull.Value, dr("MAIL").ToString(), "")
                txtTelefon.Text = If(dr("TELEFON") IsNot DBNull.Value, dr("TELEFON").ToString(), "")
                txtNot.Text = If(dr("NOTLAR") IsNot DBNull.Value, dr("NOTLAR").ToString(), "")
                txtWeb.Text = If(dr("WEB") IsNot DBNull.Value, dr("WEB").ToString(), "")


                'ONCELIK
                If Not dr("ONCELIK") Is DBNull.Value Then
                    ' Fixed radio groups are restored by matching the stored text against item
                    ' descriptions. The first equal description is selected, and no match leaves
                    ' the selection as it was.
                    For m As Integer = 0 To radioOncelik.Properties.Items.Count - 1
                        If radioOncelik.Properties.Items(m).Description = dr("ONCELIK").ToString Then
                            radioOncelik.SelectedIndex = m
                            Exit For
                        End If
                    Next
                End If

                'ZIYARETCI TIPI
                If Not dr("ZIYARETCITIPI") Is DBNull.Value Then
                    For m As Integer = 0 To radioZiyaretciTipi.Properties.Items.Count - 1
                        If radioZiyaretciTipi.Properties.Items(m).Description = dr("ZIYARETCITIPI").ToString Then
                            radioZiyaretciTipi.SelectedIndex = m
                            Exit For
                        End If
                    Next
                End If

                'AKTIVITE TIPI
                If Not dr("AKTIVITETIPI") Is DBNull.Value Then
                    For m As Integer = 0 To radioAktiviteTipi.Properties.Items.Count - 1
                        If radioAktiviteTipi.Properties.Items(m).Description = dr("AKTIVITETIPI").ToString Then
                            radioAktiviteTipi.SelectedIndex = m
                            Exit For
                        End If
                    Next
                End If

                dr.Close()
            Else
                ' When no header matches, the reader and connection are closed and the form is not
                ' rebuilt.
                Msg.Hata("Belirtilen ID'ye ait fuar kaydı bulunamadı!")
                dr.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            ' Önce formu oluştur (kontroller oluşturulacak)
            FormOlustur()

            ' Şimdi hareket verilerini yükle
            com = New SqlClient.SqlCommand
            ' FormOlustur's data read closes the shared connection, so it is opened again here.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            com.Connection = Baglan
            com.CommandText = "SELECT * FROM TFUARHAR WHERE FISID = @fisId"
            com.Parameters.AddWithValue("@fisId", fisId)
            dr = com.ExecuteReader()

            ' Hareket verilerini bir liste halinde sakla
            Dim hareketler As New List(Of Tuple(Of Integer, Integer, String))
            ' Rows are buffered so the reader can be closed before the controls are walked. Null
            ' heading IDs become 0 and a null value becomes an empty string.
            While dr.Read
                Dim anaBaslikId As Integer = If(dr("ANABASLIKID") IsNot DBNull.Value, Convert.ToInt32(dr("ANABASLIKID")), 0)
                Dim altBaslikId As Integer = If(dr("ALTBASLIKID") IsNot DBNull.Value, Convert.ToInt32(dr("ALTBASLIKID")), 0)
                Dim deger As String = If(dr("DEGER") IsNot DBNull.Value, dr("DEGER").ToString(), "")
                hareketler.Add(New Tuple(Of Integer, Integer, String)(anaBaslikId, altBaslikId, deger))
            End While
            dr.Close()

            ' Şimdi kontrollere verileri yerleştir
            For Each anaBaslik As DevExpress.XtraLayout.LayoutControlGroup In LayoutControl1.Root.Items
                For Each altBaslik As DevExpress.XtraLayout.LayoutControlGroup In anaBaslik.Items
                    For Each LayoutItem As DevExpress.XtraLayout.LayoutControlItem In altBaslik.Items
                        Dim control As Control = LayoutItem.Control

                        If control IsNot Nothing AndAlso control.Tag IsNot Nothing Then
                            Dim anahtarlar As Dictionary(Of String, Object) = jss.Deserialize(Of Dictionary(Of String, Object))(control.Tag.ToString())
                            Dim kontrolAnaBaslikId As Integer = Convert.ToInt32(anahtarlar("AnaBaslikId"))
                            Dim kontrolAltBaslikId As Integer = Convert.ToInt32(anahtarlar("AltBaslikId"))
                            Dim secenekTipi As FrmTanAltBaslik.KaliteKontrolTipi = CType(anahtarlar("SecenekTipi"), Integer)

                            ' Eşleşen hareket verilerini bul
                            For Each hareket As Tuple(Of Integer, Integer, String) In hareketler
                                ' Matching uses only the main and sub-heading IDs, so every row of
                                ' a sub-heading is offered to every control under it. A check box
                                ' is ticked only when its trimmed caption equals the trimmed
                                ' value; e.g. rows "A" and "C" tick the boxes captioned A and C. A
                                ' text edit takes each matching value in turn, so the last one
                                ' read stays. A radio group selects the item whose description
                                ' equals the value.
                                If hareket.Item1 = kontrolAnaBaslikId AndAlso hareket.Item2 = kontrolAltBaslikId Then
                                    Dim deger As String = hareket.Item3

                                    ' Kontrole değeri yerleştir
                                    Select Case secenekTipi
                                        Case FrmTanAltBaslik.KaliteKontrolTipi.Secmeli
                                            Dim chk As DevExpress.XtraEditors.CheckEdit = DirectCast(control, DevExpress.XtraEditors.CheckEdit)
                                            If chk.Text.Trim = deger.Trim Then
                                                chk.Checked = True
                                            End If

                                        Case FrmTanAltBaslik.KaliteKontrolTipi.Metin
                                            Dim txt As DevExpress.XtraEditors.TextEdit = DirectCast(control, DevExpress.XtraEditors.TextEdit)
                                            txt.Text = deger

                                        Case FrmTanAltBaslik.KaliteKontrolTipi.Radio
                                            Dim radio As DevExpress.XtraEditors.RadioGroup = DirectCast(control, DevExpress.XtraEditors.RadioGroup)
                                            For x As Integer = 0 To radio.Properties.Items.Count - 1
                                                If radio.Properties.Items(x).Description = deger Then
                                                    radio.SelectedIndex = x
                                                    Exit For
                                                End If
                                            Next
                                    End Select
                                End If
                            Next
                        End If
                    Next
                Next
            Next

            ' Bağlantıyı kapat
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ' Ek alanları kaydetmek için private metod
    Private Sub EkAlanlariKaydet(fisId As Integer)
        ' Writes ONERIKOD and DIL for the given record after ManageFuar has saved it, using typed
        ' parameters. It opens and closes Baglan itself and has no error handler, so failures
        ' reach btnKaydet_ItemClick's catch.
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Baglan.Open()

        ' ONERIKOD ve DIL alanlarını güncelle
        Using cmd As New SqlClient.SqlCommand("UPDATE TFUARFIS SET ONERIKOD = @ONERIKOD, DIL = @DIL WHERE ID = @ID", Baglan)
            cmd.Parameters.Add("@ONERIKOD", SqlDbType.NVarChar).Value = txtOneriKod.Text.Trim
            cmd.Parameters.Add("@DIL", SqlDbType.NVarChar).Value = txtDil.Text.Trim
            cmd.Parameters.Add("@ID", SqlDbType.Int).Value = fisId
            cmd.ExecuteNonQuery()
        End Using

        Baglan.Close()
    End Sub
End Class
