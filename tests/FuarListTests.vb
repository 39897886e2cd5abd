''' <summary>
''' Drives the fair meeting list form against the database. Each test inserts its own meetings
''' through Fis, plus any headings and answers, using unique names from Yeni. It then opens the list
''' and reads cells by meeting ID through Satir and Hucre, so other rows in the shared tables don't
''' disturb it. Renk reads the painted colour from the DataGridView found under GridControl1, not
''' from the banded view that holds the values. The mail and prospect tests go on to forms opened
''' from the list and check that the list shows their results once those close.
''' </summary>
Public Class FuarListTests
    Inherits EkranTesti

    ''' <summary>
    ''' Inserts a meeting for fair 'F' by 'Yönetici', dated now, and returns its ID from
    ''' SCOPE_IDENTITY. A mail or prospect code left as Nothing is stored as NULL. CObj gives both
    ''' If branches the type Object, since String and DBNull share no other type.
    ''' </summary>
    Private Function Fis(firma As String, Optional mail As String = Nothing, Optional potKod As String = Nothing) As Integer
        Return CInt(Deger("INSERT INTO FUARDB..TFUARFIS (FUARADI,GORUSMEYAPAN,TARIH,FIRMAADI,MAIL,POTKOD) VALUES ('F','Yönetici',@p0,@p1,@p2,@p3) SELECT SCOPE_IDENTITY()",
            Now, firma, If(mail, CObj(DBNull.Value)), If(potKod, CObj(DBNull.Value))))
    End Function

    ''' <summary>
    ''' The row is found by ID rather than by position, because the grid also lists other tests'
    ''' meetings and its order is not fixed.
    ''' </summary>
    Private Function Hucre(list As TorvaRex.FrmFuarList, id As Integer, alan As String) As Object
        Return list.AdvBandedGridView1.GetRowCellValue(Satir(list.AdvBandedGridView1, "ID", id), alan)
    End Function

    ''' <summary>The background painted in the meeting's mail status cell (the grid's first column is the tick box).</summary>
    Private Function Renk(list As TorvaRex.FrmFuarList, id As Integer) As Drawing.Color
        ' The grid control's DataGridView carries the cell styles, so the colour is read there.
        Dim dgv = Tum(list.GridControl1).OfType(Of DataGridView).First()
        ' j counts visible columns of the banded view, and the DataGridView's extra tick box
        ' column comes first, so the cell is at j + 1. For example, a status column at j = 2 is
        ' read from Cells(3). The banded view's row index is used as is, so both must list rows in
        ' the same order.
        Dim j = list.AdvBandedGridView1.VisibleColumns.FindIndex(Function(c) c.FieldName = "KATALOGMAILDURUM")
        Return dgv.Rows(Satir(list.AdvBandedGridView1, "ID", id)).Cells(j + 1).Style.BackColor
    End Function

    ' One row per meeting (two on one date too), a band per active main heading with a column per active sub heading, answers joined.
    <Fact>
    Public Sub Liste_BasliklarVeBirlesikCevaplar()
        ' Unique captions let the band lookup find only this test's heading.
        Dim anaAd = Yeni("Ana"), altAd = Yeni("Alt")
        Dim ana = CInt(Deger("INSERT INTO FUARDB..TFUARTANANABASLIK (BASLIKADI,SIRANO,AKTIF) VALUES (@p0,1,1) SELECT SCOPE_IDENTITY()", anaAd))
        ' Each sub heading goes under ana with option type 1; the aktif argument becomes its AKTIF
        ' flag.
        Dim alt = Function(ad As String, aktif As Integer) CInt(Deger("INSERT INTO FUARDB..TFUARTANALTBASLIK (ANABASLIKID,BASLIKADI,SECENEKTIPI,SIRANO,AKTIF) " &
            "VALUES (@p0,@p1,1,1,@p2) SELECT SCOPE_IDENTITY()", ana, ad, aktif))
        ' pasifAlt has AKTIF 0, so its answer 'gizli' is stored but must get no column.
        Dim aktifAlt = alt(altAd, 1), pasifAlt = alt(Yeni("Pasif"), 0)
        Dim id = Fis(Yeni("Firma")), ayniGun = Fis(Yeni("Firma"))
        ' Both meetings get the same date, today at midnight, to show that meetings sharing a date
        ' stay separate rows.
        Calistir("UPDATE FUARDB..TFUARFIS SET TARIH=@p2 WHERE ID IN (@p0,@p1)", id, ayniGun, Now.Date)
        ' @p4 is ayniGun, and the answers are interleaved as A, C, B, D. The joined results come
        ' out as 'A; B' and 'C; D', so each meeting gets only its own answers, in insertion order.
        Calistir("INSERT INTO FUARDB..TFUARHAR (FISID,ANABASLIKID,ALTBASLIKID,DEGER) VALUES (@p0,@p1,@p2,'A'),(@p4,@p1,@p2,'C'),(@p0,@p1,@p2,'B'),(@p4,@p1,@p2,'D'),(@p0,@p1,@p3,'gizli')", id, ana, aktifAlt, pasifAlt, ayniGun)
        Using list = Ac(New TorvaRex.FrmFuarList)
            Dim v = list.AdvBandedGridView1
            ' IDs are compared as text. Each meeting must appear exactly once even though it has
            ' two answers under the same sub heading.
            Assert.Equal({1, 1}, {id, ayniGun}.Select(Function(f) Enumerable.Range(0, v.RowCount).Count(Function(i) v.GetRowCellValue(i, "ID").ToString = f.ToString)))
            ' Answer fields are named DEGER_<main id>_<sub id>; for example, main 7 and sub 12
            ' give DEGER_7_12.
            Assert.Equal({"A; B", "C; D"}, {id, ayniGun}.Select(Function(f) Hucre(list, f, $"DEGER_{ana}_{aktifAlt}")))
            ' The inactive sub heading's field yields Nothing, so 'gizli' is not shown.
            Assert.Null(Hucre(list, id, $"DEGER_{ana}_{pasifAlt}"))
            ' The main heading's band holds exactly one child band, the active sub heading.
            Assert.Equal({altAd}, v.Bands.Single(Function(b) b.Caption = anaAd).Children.Select(Function(b) b.Caption))
        End Using
    End Sub

    ' The latest catalogue mail status shows as text with its colour; an unknown one as stored, uncoloured.
    <Fact>
    Public Sub Liste_MailDurumuMetinVeRenk()
        ' Four meetings with no status yet, read back in this order.
        Dim ids = Enumerable.Range(0, 4).Select(Function(i) Fis(Yeni("Firma"))).ToArray()
        ' ids(0) gets two records, GONDERILDI first and then ' atlandi ' with spaces and in lower
        ' case. The expected 'Mail Atlandı' shows that the later record wins and that its text is
        ' matched despite the padding and case. 'BEKLIYOR' has no mapping.
        Calistir("INSERT INTO FUARDB..TFUARKATALOGMAIL (FUARFISID,DURUM) VALUES (@p0,'GONDERILDI'),(@p0,' atlandi '),(@p1,'GONDERILDI'),(@p2,'HATA'),(@p3,'BEKLIYOR')", ids(0), ids(1), ids(2), ids(3))
        Using list = Ac(New TorvaRex.FrmFuarList)
            Assert.Equal({"Mail Atlandı", "Mail Gönderildi", "Mail Gönderilemedi", "BEKLIYOR"}, ids.Select(Function(i) CStr(Hucre(list, i, "KATALOGMAILDURUM"))))
            ' Expected colours for ids 0 to 2, in order: skipped, sent, failed. They are compared
            ' as ARGB integers, so equal channels match whatever way the Color was made.
            Assert.Equal({Drawing.Color.FromArgb(255, 244, 204), Drawing.Color.FromArgb(220, 245, 227), Drawing.Color.FromArgb(254, 226, 226)}.Select(Function(c) c.ToArgb),
                         ids.Take(3).Select(Function(i) Renk(list, i).ToArgb))
            ' An empty Color means no back colour was set for the unknown status.
            Assert.True(Renk(list, ids(3)).IsEmpty)
        End Using
    End Sub

    ' Refresh reloads; moving to a row lists the files of that meeting's document folder.
    <Fact>
    Public Sub Yenile_VeBelgeKlasoru()
        ' Only a gets a document folder.
        Dim a = Fis(Yeni("Firma")), b = Fis(Yeni("Firma"))
        ' A meeting's folder is named by its ID under FuarDocumentPath.
        Dim klasor = IO.Path.Combine(ObredexCommon.Islemler.Path.FuarDocumentPath, a.ToString)
        IO.Directory.CreateDirectory(klasor)
        IO.File.WriteAllText(IO.Path.Combine(klasor, "kartvizit.txt"), "x")
        Try
            Using list = Ac(New TorvaRex.FrmFuarList)
                ' c is inserted after the list loaded, so Satir gives -1 for it until Yenile
                ' reloads.
                Dim c = Fis(Yeni("Firma"))
                Assert.Equal(-1, Satir(list.AdvBandedGridView1, "ID", c))
                Tikla(list, "Yenile")
                Assert.NotEqual(-1, Satir(list.AdvBandedGridView1, "ID", c))
                ' Ticking b and then a makes the move to a a real row change, whichever row was
                ' focused at open.
                Isaretle(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", b))
                Isaretle(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", a))
                ' The list box holds the bare file name, without the folder path.
                Assert.Equal({"kartvizit.txt"}, Tum(list.UserDocument1).OfType(Of ListBox).First().Items.Cast(Of String))
            End Using
        Finally
            ' Deleted recursively in Finally, so a failing assertion leaves no folder behind.
            IO.Directory.Delete(klasor, True)
        End Try
    End Sub

    ' Ticked rows go to the mail form, which sends and records a status per meeting; the list reloads when it closes.
    <Fact>
    Public Sub TopluMail_GonderirDurumYazarListeyiYeniler()
        ' The random address and the unique subject let the file search at the end match only this
        ' run's mail.
        Dim adres = Guid.NewGuid().ToString("N") & "@example.com", konu = Yeni("Katalog")
        ' b has no mail address and is expected to end up as ATLANDI.
        Dim a = Fis(Yeni("Firma"), adres), b = Fis(Yeni("Firma"))
        Using list = Ac(New TorvaRex.FrmFuarList)
            Isaretle(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", a))
            Isaretle(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", b))
            Tikla(list, "Toplu Mail Gönder")
            ' Exactly one mail form must be open after the click.
            Dim mail = Application.OpenForms.OfType(Of ObredexForms.FrmMail).Single()
            Try
                mail.txtKonu.Text = konu
                mail.txtMesaj.Text = "Katalog ektedir."
                Using kutu As New Kutular()
                    mail.btnGonder.PerformClick()
                    Bekle()
                End Using
            Finally
                ' Closed here only if sending left it open, so a failure doesn't leave the form
                ' behind for later tests.
                If Not mail.IsDisposed Then mail.Close()
            End Try
            Assert.Equal("GONDERILDI", Deger("SELECT DURUM FROM FUARDB..TFUARKATALOGMAIL WHERE FUARFISID=@p0", a))
            Assert.Equal("ATLANDI", Deger("SELECT DURUM FROM FUARDB..TFUARKATALOGMAIL WHERE FUARFISID=@p0", b))
            ' The cells show the new statuses without a Yenile click, so the list reloaded when
            ' the mail form closed.
            Assert.Equal({"Mail Gönderildi", "Mail Atlandı"}, {Hucre(list, a, "KATALOGMAILDURUM"), Hucre(list, b, "KATALOGMAILDURUM")})
            ' Sent mail lands as files in /tmp/torvarex-mail; one of them must hold both the
            ' address and the subject.
            Assert.Contains(IO.Directory.GetFiles("/tmp/torvarex-mail"), Function(f) IO.File.ReadAllText(f).Contains(adres) AndAlso IO.File.ReadAllText(f).Contains(konu))
        End Using
    End Sub

    ' The header button exports the list.
    <Fact>
    Public Sub DisaVer_ListeyiYazar()
        Dim firma = Yeni("Firma")
        Fis(firma)
        Using list = Ac(New TorvaRex.FrmFuarList)
            ' One item that DisaVer returns for the click must contain the firm name.
            Assert.Contains(DisaVer(Sub() Tikla(list, "Dışa Ver")), Function(s) s.Contains(firma))
        End Using
    End Sub

    ' A converted meeting is refused with a message; otherwise the dialog opens and the list reloads after OK.
    <Fact>
    Public Sub Potansiyel_DonusmusReddedilirDigeriListeyiYeniler()
        ' yeniKod is 'POT' followed by 12 hex characters, unique for each run.
        Dim eskiKod = Yeni("POT"), yeniKod = "POT" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim a = Fis(Yeni("Firma"), potKod:=eskiKod), b = Fis(Yeni("Firma"))
        ' kutu spans both attempts, so the refusal message from the first one is kept.
        Using list = Ac(New TorvaRex.FrmFuarList), kutu As New Kutular()
            ' False means the dialog never opened for a, which already has a prospect code; the
            ' Close action only runs if it does open.
            Assert.False(PotDonusumTests.Donustur(list, a, Sub(d) d.Close()))
            ' The refusal message quotes the existing code.
            Assert.Contains(eskiKod, kutu.Son)
            ' b has no code, so the dialog opens and saving a new code in it returns True.
            Assert.True(PotDonusumTests.Donustur(list, b, Sub(d)
                d.txtPotKod.Text = yeniKod
                Tikla(d, "Kaydet")
            End Sub))
            ' The list shows the new code without Yenile, so it reloaded after OK.
            Assert.Equal(yeniKod, Hucre(list, b, "POTKOD"))
        End Using
    End Sub
End Class
