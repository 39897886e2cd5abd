' Turns one trade-fair record (the TFUARFIS row whose id is passed to the constructor) into a
' potential-customer card, or links it to an existing card. On load it splits the record's company
' name into words, folds Turkish letters, and fills the grid with CARKART rows (DURUM 2) and
' SATKART rows (DURUM 43) whose title contains any of those words. Save creates a new SATKART
' through ManegeSatinalma.InsertPotansiyel, using the code typed in txtPotKod. It then writes that
' code into the fair record and adds two activity rows (TEKAKT), each with a matching TEKAKTILG
' row. Double-clicking a grid row does the linking instead, inside a transaction, and numbers its
' activity rows after the highest existing sequence. All handlers share one SqlConnection field
' and close and reopen it on each call.
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Data.TTech.Models
Imports ObredexCommon.Obredex.Data.TTech.Manage
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Frm
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelCariGrup
Imports ObredexCommon.Obredex.Data.TTech.Models.ModelSatinalmaGrup
Imports ObredexCommon.Obredex.Kisit
Imports ObredexCommon.Obredex.Views
Imports ObredexCommon.Obredex.Controller
Imports ObredexCommon.Obredex.Kayit
Imports ObredexCommon.Obredex.Satinalma

Public Class FrmPotDonusum
    Inherits DevExpress.XtraEditors.XtraForm

    Private Msg As New Editors.Messages(ApplicationName)
    ''' <summary>
    ''' Shared by every handler. Each handler closes it first if it is still open, so a connection
    ''' left open by an earlier failed handler does not make Open throw.
    ''' </summary>
    Private Baglan As New SqlClient.SqlConnection(Command.Connection.ConnectionString)
    ''' <summary>
    ''' Id of the fair record; every TFUARFIS query and update filters on it.
    ''' </summary>
    Private FuarFisId As Integer = 0
    ''' <summary>
    ''' Supplies the restriction fragment that the load query appends to the CARKART half of the
    ''' search.
    ''' </summary>
    Private Kisit As New Controls(KulInfo.KULKISITKOD, Command)
    Public Sub New(ByVal _FuarFisId As Integer)
        InitializeComponent()
        FuarFisId = _FuarFisId
    End Sub
    ''' <summary>
    ''' Suggests a code by taking the latest SIRKETLOG entry, ordered by SIRLOGILKTAR descending,
    ''' whose code starts with POT and whose module, subject and type match this conversion.
    ''' </summary>
    Private Sub txtPotKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPotKod.ButtonClick
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            ' The module value is the same SatinAlma + Cari combination that save writes into the
            ' address and activity rows.
            cmd.CommandText = "SELECT TOP 1 SIRLOGKYTKODU FROM " & SirketName & "..SIRKETLOG WITH(NOLOCK) 
            WHERE SIRLOGKYTKODU LIKE 'POT%' AND  SIRLOGMODUL='" & Moduller.SatinAlma + Moduller.Cari & "' AND 
            SIRLOGKONU='" & KaydiAcanFad.SatisKart_Acma & "' AND 
            SIRLOGKYTTIPI='" & KaydiTutanFad.Fuar_PotDonusum & "' ORDER BY SIRLOGILKTAR DESC"
            txtPotKod.Text = cmd.ExecuteScalar
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new potential card from the fair record. It then records two activity entries
    ''' against the new card: the creation itself and the fair notes.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try
            Dim FirmaAdi As String = ""
            Dim Ulke As String = ""
            Dim AdSoyad As String = ""
            Dim Unvan As String = ""
            Dim Mail As String = ""
            Dim Telefon As String = ""
            Dim PotKod As String = ""
            Dim Notlar As String = ""
            Dim Tarih As String = ""
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            ' If no fair row matches, every field stays empty and Tarih stays empty, and the later
            ' inserts use those values.
            cmd.CommandText = "SELECT * FROM " & SirketName & "..TFUARFIS WITH(NOLOCK) WHERE ID='" & FuarFisId & "'"
            Dim Dr As SqlClient.SqlDataReader
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                FirmaAdi = Dr("FIRMAADI").ToString.Trim
                Ulke = Dr("ULKE").ToString.Trim
                AdSoyad = Dr("ADSOYAD").ToString.Trim
                Unvan = Dr("UNVAN").ToString.Trim
                Mail = Dr("MAIL").ToString.Trim
                Telefon = Dr("TELEFON").ToString.Trim
                Notlar = Dr("NOTLAR").ToString.Trim
                ' Kept as text and later sent as @TARIH for the note row's insertion date. A
                ' DBNull date makes CDate throw, and the outer catch reports it.
                Tarih = CDate(Dr("TARIH")).ToString("yyyy-MM-dd HH:mm:ss")
                PotKod = txtPotKod.Text.Trim
                Dr.Close()
            Else
                Dr.Close()
            End If
            ' Checked only after the reader is closed, so leaving here does not leave an open
            ' reader on the connection.
            If txtPotKod.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Potansiyel Kodu Giriniz ...", True)
                txtPotKod.Focus()
                Exit Sub
            End If
            ' A code that already exists in SATKART stops the save before anything is written.
            cmd.CommandText = "SELECT COUNT(*) FROM " & SirketName & "..SATKART WHERE SATKOD=@SATKOD"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@SATKOD", txtPotKod.Text.Trim)
            Dim Varmi As Integer
            Varmi = cmd.ExecuteScalar
            cmd.Parameters.Clear()
            If Varmi > 0 Then
                Msg.Mesaj("Potansiyel Müşteri Kodu Daha Önce Kullanılmış ...", True)
                Exit Sub
            End If

            Dim SatinAlma As New List(Of SATKART)
            Dim Adresler As New List(Of ADRESLER)

            ' The manager is given the same cmd, so the card insert runs on this form's open
            ' connection.
            Dim reqSatinAlma As New ISatinAlma(KulKod, KulAdi)
            Dim Mng As New ManegeSatinalma(cmd, MasterName, KulKod, reqSatinAlma, SirketName)

            ' A single address with item number 1; the card's three address-number fields below
            ' are set to 1 so they all point at it.
            Adresler.Add(New ADRESLER With {.ADRULKE = Ulke,
                                            .ADREMAIL1 = Mail,
                                            .ADRTEL1 = Telefon,
                                             .ADRITEMNO = 1, .ADRTIP = 1, .ADRMODUL = Moduller.SatinAlma + Moduller.Cari, .ADRYETKILI = AdSoyad})

            ' Contact text is the name, plus "-" and the title when there is one; for example "X
            ' Y" with title "Z" gives "X Y-Z", and with no title just "X Y".
            Dim Yetkili As String = AdSoyad
            If Not String.IsNullOrEmpty(Unvan) Then
                Yetkili &= "-" & Unvan
            End If

            ' SATACIK5 is set to "Fuar" to mark the card's source.
            SatinAlma.Add(New SATKART With {.SATKOD = PotKod, .SATUNVAN = FirmaAdi, .SATYETKILI = Yetkili, .SATYAZADRNO = 1, .SATFATADRNO = 1, .SATIRSADRNO = 1, .LISTADRESLER = Adresler, .SATACIK5 = "Fuar", .SATCALFLAG = 1})

            Mng.InsertPotansiyel(SatinAlma)

            ' One parameter set serves the update and all four inserts that follow. Each statement
            ' reads only the names it needs.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@POTKOD", PotKod)
            cmd.Parameters.AddWithValue("@KULKOD", KulKod)
            cmd.Parameters.AddWithValue("@MESAJ", KulAdi & " Tarafından Potansiyel Müşteri Kartı Oluşturuldu.")
            cmd.Parameters.AddWithValue("@NOTLAR", Notlar)
            cmd.Parameters.AddWithValue("@TARIH", Tarih)

            ' Links the fair record to the new card, so later readers of TFUARFIS can find it by
            ' POTKOD.
            cmd.CommandText = "UPDATE " & SirketName & "..TFUARFIS SET POTKOD=@POTKOD WHERE ID='" & FuarFisId & "'"
            cmd.ExecuteNonQuery()

            ' First activity row, sequence 1: the creation message, dated and stamped with the
            ' current clock and the current user.
            cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTTAR,TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTMODUL,TEKAKTTAMAM,TEKAKTOKMESAJ)
                    VALUES(0,@POTKOD,'" & Now.ToString("yyyyMMdd") & "',1,'Potansiyel Müşteri Oluşturuldu',@MESAJ,0,'','',@KULKOD,@KULKOD,
                    '" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Moduller.SatinAlma + Moduller.Cari & "',1,@MESAJ)"
            cmd.ExecuteNonQuery()
            ' Attaches the current user to activity sequence 1 of the new code.
            cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,TEKAKTILGTAMAM,TEKAKTILGSIRANO,TEKAKTILGFIRMA,TEKAKTILGMODUL) VALUES(@KULKOD,0,@POTKOD,1,1,0,'" & Moduller.SatinAlma + Moduller.Cari & "')"
            cmd.ExecuteNonQuery()

            ' Second activity row, sequence 2: the fair notes. Its insertion date comes from the
            ' fair record's date, and its update date is now. The numbers 1 and 2 are fixed
            ' because the card was just created.
            cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTTAR,TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTMODUL,TEKAKTTAMAM,TEKAKTOKMESAJ)
                    VALUES(0,@POTKOD,'" & Now.ToString("yyyyMMdd") & "',2,'Not',@NOTLAR,0,'','',@KULKOD,@KULKOD,
                    @TARIH,'" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Moduller.SatinAlma + Moduller.Cari & "',1,@NOTLAR)"
            cmd.ExecuteNonQuery()
            ' Attaches the current user to activity sequence 2.
            cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,TEKAKTILGTAMAM,TEKAKTILGSIRANO,TEKAKTILGFIRMA,TEKAKTILGMODUL) VALUES(@KULKOD,0,@POTKOD,1,2,0,'" & Moduller.SatinAlma + Moduller.Cari & "')"
            cmd.ExecuteNonQuery()
            Msg.Mesaj(Msg.Saved, False)
            ' Lets the caller that opened the form see that a card was saved.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving; any exception from Close is ignored.
    ''' </summary>
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the user's saved grid layout, then runs the name search against cards for the fair
    ''' record's company.
    ''' </summary>
    Private Sub FrmPotDonusum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Sv As New Editors.SaveRestore(LayoutPath, KulKod)
            Sv.EventObject(GridViewBenzer, Me.Name)
            Dim ListeAyar As New Grid(GridViewBenzer)
            ListeAyar.ListeAyar(50, True)
            ' This text is inserted right after WHERE 1=1 and right before AND EXISTS, so it must
            ' be empty or a complete condition that starts with AND. It limits only the CARKART
            ' half; the SATKART half is not restricted.
            Dim Satis_CariKisit As String = Kisit.ModulKontrol(Moduller.Satis, 1).ToString()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            ' Example: the company "ÖRNEK ŞİRKET" yields the words ORNEK and SIRKET. A card titled
            ' "Örnek Ltd" folds to "ORNEK LTD" and matches LIKE '%ORNEK%'. Empty tokens from
            ' double spaces are dropped. A missing fair row gives a NULL name, no words, and an
            ' empty grid. STRING_SPLIT needs database compatibility level 130 or higher, and TRIM
            ' needs SQL Server 2017 or later.
            cmd.CommandText = "DECLARE @aranan NVARCHAR(200) = (SELECT FIRMAADI FROM " & SirketName & "..TFUARFIS WHERE ID=" & FuarFisId & ");  -- textbox’tan gelecek metin

-- Arama metnini sadeleştir (örn: ÖRNEKŞİRKET → ORNEKSIRKET)
DECLARE @arananSimple NVARCHAR(200) =
    REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(
    UPPER(@aranan),
    N'Ç', N'C'),
    N'Ğ', N'G'),
    N'İ', N'I'),
    N'I', N'I'),
    N'Ö', N'O'),
    N'Ş', N'S'),
    N'Ü', N'U'),
    N'Â', N'A'),
    N'Î', N'I'),
    N'Û', N'U');

-- Kelimeleri ayır ve sadeleştirilmiş halini tut
DECLARE @kelimeler TABLE (kelime NVARCHAR(200), kelimeSimple NVARCHAR(200));
INSERT INTO @kelimeler (kelime, kelimeSimple)
SELECT 
    TRIM(value),
    REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(
        UPPER(TRIM(value)),
        N'Ç', N'C'),
        N'Ğ', N'G'),
        N'İ', N'I'),
        N'I', N'I'),
        N'Ö', N'O'),
        N'Ş', N'S'),
        N'Ü', N'U'),
        N'Â', N'A'),
        N'Î', N'I'),
        N'Û', N'U')
FROM STRING_SPLIT(@aranan, ' ')
WHERE TRIM(value) <> '';

/*
  NOT: Burada @kelimeler dolduktan sonra doğrudan @kelimeler.kelimeSimple ile karşılaştırma yapacağız.
  Aşağıdaki SELECT'lerde CARUNVAN ve SATUNVAN için aynı normalize REPLACE zincirini uyguluyoruz.
*/

-- CARKART tarafı
SELECT 
    2 AS DURUM,
    CARKOD,
    CARUNVAN,
    ISNULL(T2.ADRULKE, '') AS ADRULKE,
    CARYETKILI AS YETKILI
FROM " & SirketName & "..CARKART 
LEFT JOIN " & SirketName & "..ADRESLER T2 
    ON (CARKOD = T2.ADRKOD1 AND T2.ADRITEMNO = 1)
WHERE 1=1
    -- Örnek sabit kod filtreleri (istediğiniz şekilde parametrik hale getirilebilir)
    " & Satis_CariKisit & "
    -- ve arama kelimelerinden en az birinin normalize edilmiş CARUNVAN içinde geçmesi
    AND EXISTS (
        SELECT 1
        FROM @kelimeler k
        WHERE 
            REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(
                UPPER(ISNULL(CARUNVAN, '')),
                N'Ç', N'C'),
                N'Ğ', N'G'),
                N'İ', N'I'),
                N'I', N'I'),
                N'Ö', N'O'),
                N'Ş', N'S'),
                N'Ü', N'U'),
                N'Â', N'A'),
                N'Î', N'I'),
                N'Û', N'U')
            LIKE N'%' + k.kelimeSimple + N'%'
    )

UNION ALL

-- SATKART tarafı
SELECT 
    43 AS DURUM,
    T1.SATKOD AS CARKOD,
    T1.SATUNVAN AS CARUNVAN,
    ISNULL(T2.ADRULKE, '') AS ADRULKE,
    T1.SATYETKILI AS YETKILI
FROM " & SirketName & "..SATKART T1
LEFT JOIN " & SirketName & "..ADRESLER T2 
    ON (T1.SATKOD = T2.ADRKOD1 AND T2.ADRITEMNO = 1)
WHERE
    -- arama kelimelerinden en az birinin normalize edilmiş SATUNVAN içinde geçmesi
    EXISTS (
        SELECT 1
        FROM @kelimeler k
        WHERE 
            REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(
                UPPER(ISNULL(T1.SATUNVAN, '')),
                N'Ç', N'C'),
                N'Ğ', N'G'),
                N'İ', N'I'),
                N'I', N'I'),
                N'Ö', N'O'),
                N'Ş', N'S'),
                N'Ü', N'U'),
                N'Â', N'A'),
                N'Î', N'I'),
                N'Û', N'U')
            LIKE N'%' + k.kelimeSimple + N'%'
    );
"
            Dim dt As New DataTable
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
            ' The DURUM and CARKOD columns of this table are what the double-click handler reads
            ' back.
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Links the fair record to the card in the focused grid row instead of creating a new card. It
    ''' adds two activity rows to that card's existing history.
    ''' </summary>
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            Dim FirmaAdi As String = ""
            Dim Ulke As String = ""
            Dim AdSoyad As String = ""
            Dim Unvan As String = ""
            Dim Mail As String = ""
            Dim Telefon As String = ""
            Dim PotKod As String = ""
            Dim Notlar As String = ""
            Dim Tarih As String = ""
            Dim GorusulenKod As String = ""
            Dim Modul As Integer = 0
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            ' The subquery maps the GORUSMEYAPAN name to a user code in the master database,
            ' matching case-insensitively under Turkish rules. When no user matches, GorusulenKod
            ' ends up empty.
            cmd.CommandText = "SELECT (SELECT TOP 1 KULKOD FROM " & MasterName & "..TKULDETAY WHERE KULADI COLLATE Turkish_CI_AS=GORUSMEYAPAN) AS GORUSENKOD,* FROM " & SirketName & "..TFUARFIS WITH(NOLOCK) WHERE ID='" & FuarFisId & "'"
            Dim Dr As SqlClient.SqlDataReader
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                FirmaAdi = Dr("FIRMAADI").ToString.Trim
                Ulke = Dr("ULKE").ToString.Trim
                AdSoyad = Dr("ADSOYAD").ToString.Trim
                Unvan = Dr("UNVAN").ToString.Trim
                Mail = Dr("MAIL").ToString.Trim
                Telefon = Dr("TELEFON").ToString.Trim
                Notlar = Dr("NOTLAR").ToString.Trim
                GorusulenKod = Dr("GORUSENKOD").ToString.Trim
                Tarih = CDate(Dr("TARIH")).ToString("yyyy-MM-dd HH:mm:ss")
                Dr.Close()
            Else
                Dr.Close()
            End If
            ' The values come back as Object. With no focused row, PotKod is Nothing, which is why
            ' the parameter below falls back to an empty string, and Modul becomes 0.
            PotKod = GridViewBenzer.GetFocusedRowCellValue("CARKOD")
            Modul = GridViewBenzer.GetFocusedRowCellValue("DURUM")
            ' Nothing is written unless the user confirms with OK. DURUM 2 is shown as Cari and
            ' any other value as Potansiyel.
            If Msg.Sor("Fuar Kaydı İle " & PotKod & " Kodlu " & If(Modul = 2, "Cari", "Potansiyel") & " Kartı Birleştirmek İstediğinize Emin Misiniz ?", False) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            ' Every write below runs in one transaction. A failure rolls all of them back, so the
            ' fair record is never left linked without its activity rows.
            Dim tran = Baglan.BeginTransaction()
            cmd.Transaction = tran
            Try
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@POTKOD", If(PotKod, ""))
                cmd.Parameters.AddWithValue("@KULKOD", KulKod)
                cmd.Parameters.AddWithValue("@GORUSENKOD", GorusulenKod)
                cmd.Parameters.AddWithValue("@NOTLAR", Notlar)
                cmd.Parameters.AddWithValue("@TARIH", Tarih)
                ' Here 43 is the value tested and any other value reads Cari. For the two DURUM
                ' values the grid produces, this agrees with the confirmation text.
                cmd.Parameters.AddWithValue("@NOT", KulAdi & " Tarafından " & If(Modul = 43, "Potansiyel", "Cari") & " Kart Bağlantısı Yapıldı.")
                cmd.Parameters.AddWithValue("@OKMESAJ", KulAdi & " Tarafından " & FuarFisId & " Numaralı Fuar Fişinin " & If(Modul = 43, "Potansiyel", "Cari") & " Kart Bağlantısı Yapıldı.")

                cmd.CommandText = "UPDATE " & SirketName & "..TFUARFIS SET POTKOD=@POTKOD WHERE ID='" & FuarFisId & "'"
                cmd.ExecuteNonQuery()

                ' Next sequence for this card and module: existing 1, 2 and 3 give 4, and no rows
                ' gives 1.
                cmd.CommandText = "SELECT ISNULL(MAX(TEKAKTSIRANO),0)+1 FROM  " & SirketName & "..TEKAKT WHERE TEKAKTKOD=@POTKOD AND TEKAKTMODUL=" & Modul & ""
                Dim Sira As Integer = cmd.ExecuteScalar

                ' Note row recording who made the link, dated now and stamped with the current
                ' user.
                cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTTAR,TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTMODUL,TEKAKTTAMAM,TEKAKTOKMESAJ)
                    VALUES(0,@POTKOD,'" & Now.ToString("yyyyMMdd") & "'," & Sira & ",'Not',@NOT,0,'','',@KULKOD,@KULKOD,
                    '" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Modul & "',1,@OKMESAJ)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,TEKAKTILGTAMAM,TEKAKTILGSIRANO,TEKAKTILGFIRMA,TEKAKTILGMODUL) VALUES(@KULKOD,0,@POTKOD,1," & Sira & ",0,'" & Moduller.SatinAlma + Moduller.Cari & "')"
                cmd.ExecuteNonQuery()

                ' Runs again after the insert. Because it is inside the same transaction it sees
                ' the new row, so the fair row gets the next number, for example 5 after 4.
                cmd.CommandText = "SELECT ISNULL(MAX(TEKAKTSIRANO),0)+1 FROM  " & SirketName & "..TEKAKT WHERE TEKAKTKOD=@POTKOD AND TEKAKTMODUL=" & Modul & ""
                Sira = cmd.ExecuteScalar

                ' Fair row carrying the fair notes. All three dates come from the fair record, and
                ' it is attributed to the person who held the meeting, not to the current user.
                cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTTAR,TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTMODUL,TEKAKTTAMAM,TEKAKTOKMESAJ)
                    VALUES(0,@POTKOD,@TARIH," & Sira & ",'Fuar',@NOTLAR,0,'','',@GORUSENKOD,@GORUSENKOD,
                    @TARIH,@TARIH,'" & Modul & "',1,@NOTLAR)"
                cmd.ExecuteNonQuery()
                ' Attaches the meeting holder's code, not the current user's, to this sequence.
                cmd.CommandText = "INSERT INTO " & SirketName & "..TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,TEKAKTILGTAMAM,TEKAKTILGSIRANO,TEKAKTILGFIRMA,TEKAKTILGMODUL) VALUES(@GORUSENKOD,0,@POTKOD,1," & Sira & ",0,'" & Moduller.SatinAlma + Moduller.Cari & "')"
                cmd.ExecuteNonQuery()
                tran.Commit()

                Msg.Mesaj(Msg.Saved, False)
                ' On a form shown with ShowDialog, setting DialogResult also closes it, which is
                ' why Close is not called here.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Catch ex As Exception
                Try
                    ' A failed rollback is swallowed so that the message below reports the
                    ' original error.
                    tran.Rollback()
                Catch ex1 As Exception

                End Try
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
