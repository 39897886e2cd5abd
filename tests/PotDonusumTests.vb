''' <summary>
''' Tests the dialog that turns a fair meeting into a prospect card or links it to a similar
''' existing card. The list's button click does not return while the dialog is open, so Donustur
''' starts a 50 ms timer before clicking. The timer hands the visible dialog to the given action
''' once, closes it, and carries any exception out to rethrow after the click. Benzerler reads the
''' dialog's similar-card grid, and Bagla double-clicks a card in it. Fis seeds a meeting whose
''' contact fields the save and link tests expect to be copied.
''' </summary>
Public Class PotDonusumTests
    Inherits EkranTesti

    ''' <summary>Clicks "Potansiyel..." on the meeting's row; islem acts in the dialog if it opens (returned), then it is closed.</summary>
    Friend Shared Function Donustur(list As TorvaRex.FrmFuarList, id As Integer, islem As Action(Of TorvaRex.FrmPotDonusum)) As Boolean
        ' The tick lambda captures acildi and hata. acildi keeps the action to a single run, and
        ' hata carries an exception out of the tick.
        Dim acildi = False, hata As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                ' Only a visible dialog counts, so a form not yet shown or already hidden is
                ' ignored.
                Dim d = Application.OpenForms.OfType(Of TorvaRex.FrmPotDonusum).FirstOrDefault(Function(f) f.Visible)
                ' acildi is set before the action runs, so a tick that fires while the action
                ' pumps messages returns at once.
                If d Is Nothing OrElse acildi Then Return
                acildi = True
                Bekle()
                Try
                    islem(d)
                Catch ex As Exception
                    ' Kept rather than thrown, so the click can still finish; it is rethrown after
                    ' the click returns.
                    hata = ex
                End Try
                ' Closed only if the action left it open; closing lets the blocked click return.
                If Not d.IsDisposed AndAlso d.Visible Then d.Close()
            End Sub
            t.Start()
            ' The row is ticked first, so the button acts on this meeting.
            Isaretle(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", id))
            Tikla(list, "Potansiyel Müşteriye Dönüştür")
        End Using
        If hata IsNot Nothing Then Throw hata
        ' False when no visible dialog appeared during the click, as for a meeting that already
        ' has a code.
        Return acildi
    End Function

    Private Function Donustur(id As Integer, islem As Action(Of TorvaRex.FrmPotDonusum)) As Boolean
        Using list = Ac(New TorvaRex.FrmFuarList)
            ' The meeting must already exist, since the list loads when it opens here.
            Return Donustur(list, id, islem)
        End Using
    End Function

    Private Function Fis(firma As String, Optional gorusen As String = "Yönetici") As Integer
        ' The country, contact name, title and mail here are the values that the save test expects
        ' in the new card and its address.
        Return CInt(Deger("INSERT INTO FUARDB..TFUARFIS (FUARADI,GORUSMEYAPAN,TARIH,FIRMAADI,ULKE,ADSOYAD,UNVAN,MAIL,TELEFON,NOTLAR) " &
            "VALUES ('F',@p0,@p1,@p2,'Almanya','Ali Veli','Müdür','ali@example.com','555','görüşme notu') SELECT SCOPE_IDENTITY()", gorusen, Now, firma))
    End Function

    Private Function YeniKod() As String
        ' 12 upper-case hex characters from a GUID, giving codes unique to each run.
        Return Guid.NewGuid().ToString("N").Substring(0, 12).ToUpperInvariant()
    End Function

    ''' <summary>The similar cards the dialog lists for the meeting, as "code:DURUM".</summary>
    Private Function Benzerler(id As Integer) As List(Of String)
        Dim l As New List(Of String)
        Donustur(id, Sub(d)
            ' The grid is read inside the action, because Donustur closes the dialog right after
            ' it.
            For i = 0 To d.GridViewBenzer.RowCount - 1
                l.Add(d.GridViewBenzer.GetRowCellValue(i, "CARKOD") & ":" & d.GridViewBenzer.GetRowCellValue(i, "DURUM"))
            Next
        End Sub)
        Return l
    End Function

    Private Function Bagla(id As Integer, kart As String) As DialogResult
        Dim sonuc As DialogResult
        Donustur(id, Sub(d)
            CiftTikla(d.GridControl1, Satir(d.GridViewBenzer, "CARKOD", kart))
            ' DialogResult is read right after the double click, before Donustur closes the
            ' dialog.
            sonuc = d.DialogResult
        End Sub)
        ' If the dialog never opened, sonuc keeps its default, DialogResult.None.
        Return sonuc
    End Function

    ' Cards whose normalized title holds a word of the firm name are listed (Turkish letters folded on both sides).
    <Fact>
    Public Sub Benzerler_TurkceHarfleriNormallestirir()
        ' iz puts a random word into each matching title, and baska's 'Deniz Ltd' shares no word
        ' with the firm.
        Dim iz = YeniKod(), car = "C" & YeniKod(), sat = "S" & YeniKod(), baska = "B" & YeniKod()
        Calistir("INSERT INTO FUARDB..CARKART (CARKOD,CARUNVAN) VALUES (@p0,@p1),(@p2,'Deniz Ltd')", car, "ORNEK SIRKET " & iz, baska)
        Calistir("INSERT INTO FUARDB..SATKART (SATKOD,SATUNVAN) VALUES (@p0,@p1)", sat, "örnek yapı " & iz)
        ' 'Örnek Şirket' matches 'ORNEK SIRKET' once Ö and Ş are folded. The SATKART title 'örnek
        ' yapı' matches through the word 'örnek' alone.
        Dim l = Benzerler(Fis("Örnek Şirket"))
        ' The two card tables show different DURUM values: 2 for CARKART, 43 for SATKART.
        Assert.Contains(car & ":2", l)
        Assert.Contains(sat & ":43", l)
        Assert.DoesNotContain(l, Function(s) s.StartsWith(baska))
    End Sub

    ' The user's restriction (ANADB..TKISIT for the user's code) narrows the CARKART cards.
    <Fact>
    Public Sub Benzerler_KullaniciKisitiUygulanir()
        Dim iz = YeniKod(), acik = "C" & YeniKod(), kapali = "C" & YeniKod(), kisit = Yeni("KISIT")
        ' Both cards have the title 'Firma <iz>', so only the restriction can separate them.
        Calistir("INSERT INTO FUARDB..CARKART (CARKOD,CARUNVAN) VALUES (@p0,@p2),(@p1,@p2)", acik, kapali, "Firma " & iz)
        ' KOSUL holds an SQL condition that leaves out kapali by its code.
        Calistir("INSERT INTO ANADB..TKISIT (KISITKOD,MODUL,TIP,KOSUL) VALUES (@p0,1,1,@p1)", kisit, "CARKOD <> '" & kapali & "'")
        ' The firm name is iz itself, a word found in both titles. The current restriction code is
        ' kept so it can be restored.
        Dim id = Fis(iz), eski = ObredexCommon.Islemler.KulInfo.KULKISITKOD
        Try
            ' KULKISITKOD is set only around this test and put back in Finally, so later tests
            ' don't inherit the restriction.
            ObredexCommon.Islemler.KulInfo.KULKISITKOD = kisit
            Dim l = Benzerler(id)
            Assert.Contains(acik & ":2", l)
            Assert.DoesNotContain(kapali & ":2", l)
        Finally
            ObredexCommon.Islemler.KulInfo.KULKISITKOD = eski
        End Try
    End Sub

    ' The code box's button fetches the last prospect code logged in SIRKETLOG.
    <Fact>
    Public Sub KodDugmesi_SonPotansiyelKodunuGetirir()
        Dim k = YeniKod()
        ' A (now + 50 years) must beat B (now + 49 years) as the latest. C is later still but has
        ' SIRLOGMODUL 2. The 'X' code is the latest in 43 but does not begin with POT, and it is
        ' not chosen either.
        Calistir("INSERT INTO FUARDB..SIRKETLOG (SIRLOGKYTKODU,SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGILKTAR) VALUES " &
                 "(@p0,43,1,1,@p3),(@p1,43,1,1,@p4),(@p2,2,1,1,@p5),('X' + @p0,43,1,1,@p5)",
                 "POT" & k & "A", "POT" & k & "B", "POT" & k & "C", Now.AddYears(50), Now.AddYears(49), Now.AddYears(51))
        Dim kod As String = Nothing
        Donustur(Fis(Yeni("Firma")), Sub(d)
            ' The first Button found under txtPotKod is clicked.
            Tum(d.txtPotKod).OfType(Of Button).First().PerformClick()
            kod = d.txtPotKod.Text
        End Sub)
        Assert.Equal("POT" & k & "A", kod)
    End Sub

    ' Save creates the prospect card with its address and log, sets the meeting's code, writes the notes, returns OK.
    <Fact>
    Public Sub Kaydet_PotansiyelKartOlusturur()
        Dim firma = Yeni("Firma"), kod = "POT" & YeniKod()
        Dim id = Fis(firma), sonuc As DialogResult
        Using kutu As New Kutular()
            Donustur(id, Sub(d)
                d.txtPotKod.Text = kod
                Tikla(d, "Kaydet")
                sonuc = d.DialogResult
            End Sub)
        End Using
        Assert.Equal(DialogResult.OK, sonuc)
        ' SATYETKILI joins the contact's name and title with a hyphen.
        Assert.Equal({firma, "Ali Veli-Müdür", "Fuar"}, Satirlar("SELECT SATUNVAN,SATYETKILI,SATACIK5 FROM FUARDB..SATKART WHERE SATKOD=@p0", kod).Rows.Cast(Of DataRow).Single().ItemArray)
        ' The country and mail are copied into the ADRESLER row keyed by the new code.
        Assert.Equal({"Almanya", "ali@example.com"}, Satirlar("SELECT ADRULKE,ADREMAIL1 FROM FUARDB..ADRESLER WHERE ADRKOD1=@p0", kod).Rows.Cast(Of DataRow).Single().ItemArray)
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM FUARDB..SIRKETLOG WHERE SIRLOGKYTKODU=@p0", kod)))
        Assert.Equal(kod, Deger("SELECT POTKOD FROM FUARDB..TFUARFIS WHERE ID=@p0", id))
        ' A new card gets two notes numbered 1 and 2, with TEKAKTILG rows numbered the same.
        Assert.Equal({1, 2}, Satirlar("SELECT TEKAKTSIRANO FROM FUARDB..TEKAKT WHERE TEKAKTKOD=@p0 ORDER BY 1", kod).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Assert.Equal({1, 2}, Satirlar("SELECT TEKAKTILGSIRANO FROM FUARDB..TEKAKTILG WHERE TEKAKTILGKOD=@p0 ORDER BY 1", kod).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
    End Sub

    ' Save's refusals: an empty code and a code already in SATKART write nothing.
    <Fact>
    Public Sub Kaydet_BosVeKullanilmisKodReddedilir()
        Dim kod = "POT" & YeniKod(), id = Fis(Yeni("Firma"))
        ' The code is placed in SATKART beforehand, so the second save finds it already used.
        Calistir("INSERT INTO FUARDB..SATKART (SATKOD,SATUNVAN) VALUES (@p0,'Var')", kod)
        Dim mesajlar As New List(Of String)
        Using kutu As New Kutular()
            Donustur(id, Sub(d)
                ' First save, with the code box still empty.
                Tikla(d, "Kaydet")
                d.txtPotKod.Text = kod
                Tikla(d, "Kaydet")
                ' Messages are gathered inside the action, before the dialog closes. The last
                ' entry records that the dialog was still visible after both refusals.
                mesajlar.AddRange(kutu.Metinler)
                mesajlar.Add(d.Visible.ToString)
            End Sub)
        End Using
        Assert.Equal({"Lütfen Potansiyel Kodu Giriniz ...", "Potansiyel Müşteri Kodu Daha Önce Kullanılmış ...", "True"}, mesajlar)
        ' POTKOD stays NULL and SATKART still holds only the one row inserted above.
        Assert.Equal(DBNull.Value, Deger("SELECT POTKOD FROM FUARDB..TFUARFIS WHERE ID=@p0", id))
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM FUARDB..SATKART WHERE SATKOD=@p0", kod)))
    End Sub

    ' Linking a listed card gives the meeting its code and the card two notes with the next sequence numbers.
    <Fact>
    Public Sub Bagla_SonrakiSiraNumaralariylaNotYazar()
        Dim iz = YeniKod(), kart = "C" & YeniKod()
        Calistir("INSERT INTO FUARDB..CARKART (CARKOD,CARUNVAN) VALUES (@p0,@p1)", kart, "Firma " & iz)
        ' Notes 1 to 3 have TEKAKTMODUL 2, and a note 9 has TEKAKTMODUL 43. The next numbers, 4
        ' and 5, show that only TEKAKTMODUL 2 rows are counted.
        Calistir("INSERT INTO FUARDB..TEKAKT (TEKAKTKOD,TEKAKTSIRANO,TEKAKTMODUL) VALUES (@p0,1,2),(@p0,2,2),(@p0,3,2),(@p0,9,43)", kart)
        ' The interviewer is given as 'yönetici', while the notes record ADMIN as TEKAKTEKLEYEN.
        Dim id = Fis(iz, "yönetici")
        Using kutu As New Kutular()
            Assert.Equal(DialogResult.OK, Bagla(id, kart))
        End Using
        Assert.Equal(kart, Deger("SELECT POTKOD FROM FUARDB..TFUARFIS WHERE ID=@p0", id))
        Dim notlar = Satirlar("SELECT TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTEKLEYEN FROM FUARDB..TEKAKT WHERE TEKAKTKOD=@p0 AND TEKAKTMODUL=2 AND TEKAKTSIRANO>3 ORDER BY TEKAKTSIRANO", kart)
        ' Note 4 has status 'Not' and note 5 has status 'Fuar'.
        Assert.Equal({"4 Not ADMIN", "5 Fuar ADMIN"}, notlar.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        ' TEKAKTILG rows carry the same numbers, 4 and 5.
        Assert.Equal({4, 5}, Satirlar("SELECT TEKAKTILGSIRANO FROM FUARDB..TEKAKTILG WHERE TEKAKTILGKOD=@p0 ORDER BY 1", kart).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
    End Sub

    ' A failing statement in the linking transaction rolls it all back: the meeting keeps no code and no note stays.
    <Fact>
    Public Sub Bagla_HataOlursaGeriAlir()
        Dim iz = YeniKod(), kart = "C" & YeniKod()
        Calistir("INSERT INTO FUARDB..CARKART (CARKOD,CARUNVAN) VALUES (@p0,@p1)", kart, "Firma " & iz)
        Dim id = Fis(iz)
        ' Renaming TEKAKTILG makes the note-detail insert inside the linking transaction fail.
        Calistir("ALTER TABLE FUARDB..TEKAKTILG RENAME TO TEKAKTILG_YEDEK")
        Try
            Using kutu As New Kutular()
                Assert.NotEqual(DialogResult.OK, Bagla(id, kart))
                Assert.NotEqual(New ObredexCommon.Obredex.Editors.Messages().Saved, kutu.Son)
            End Using
        Finally
            ' Renamed back in Finally, so later tests find the table.
            Calistir("ALTER TABLE FUARDB..TEKAKTILG_YEDEK RENAME TO TEKAKTILG")
        End Try
        Assert.Equal(DBNull.Value, Deger("SELECT POTKOD FROM FUARDB..TFUARFIS WHERE ID=@p0", id))
        ' No code and no TEKAKT note remain, so the statements before the failure were rolled back
        ' too.
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TEKAKT WHERE TEKAKTKOD=@p0", kart)))
    End Sub
End Class
