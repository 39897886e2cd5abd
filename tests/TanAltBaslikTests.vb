''' <summary>
''' Drives the sub-heading definition form against the FUARDB tables. Each test seeds main and sub
''' headings with direct SQL, opens the form, works its lookups, buttons and grid, then checks both
''' the controls and the stored rows. AnaEkle and AltEkle read the new ID back by name, so a name
''' must match only one row for that ID to be the new one. Options are typed through SecenekEkle
''' into the form's list, read back by Listede, and stored in TFUARTANICERIK, which Kayitli reads in
''' SIRANO order. Kutular captures the message boxes, which tests compare through Metinler and Son.
''' </summary>
Public Class TanAltBaslikTests
    Inherits EkranTesti

    ''' <summary>
    ''' Inserts a main heading at SIRANO 1 with the given active flag. The flag is 1 unless 0 is
    ''' passed, which gives an inactive parent that the lookup must leave out.
    ''' </summary>
    Private Shared Function AnaEkle(ad As String, Optional aktif As Integer = 1) As Integer
        Calistir("INSERT INTO FUARDB..TFUARTANANABASLIK (BASLIKADI,SIRANO,AKTIF) VALUES (@p0,1,@p1)", ad, aktif)
        Return CInt(Deger("SELECT ID FROM FUARDB..TFUARTANANABASLIK WHERE BASLIKADI=@p0", ad))
    End Function

    ''' <summary>
    ''' Inserts a sub heading under anaId with option type 1, SIRANO 4, not required and inactive.
    ''' The fixed SIRANO 4 is why choosing that parent in the listing test proposes 5.
    ''' </summary>
    Private Shared Function AltEkle(anaId As Integer, ad As String) As Integer
        Calistir("INSERT INTO FUARDB..TFUARTANALTBASLIK (ANABASLIKID,BASLIKADI,SECENEKTIPI,SIRANO,ZORUNLU,AKTIF) VALUES (@p0,@p1,1,4,0,0)", anaId, ad)
        Return CInt(Deger("SELECT ID FROM FUARDB..TFUARTANALTBASLIK WHERE BASLIKADI=@p0", ad))
    End Function

    ''' <summary>The lookup's drop-down list, as the user sees it.</summary>
    Private Shared Function Liste(lookup As Control) As ComboBox
        ' Takes the first ComboBox among the lookup's controls. First throws
        ' InvalidOperationException if the lookup holds none.
        Return Tum(lookup).OfType(Of ComboBox).First()
    End Function

    Private Shared Sub Sec(lookup As Control, metin As String)
        ' IndexOf gives -1 for text not among the items, which clears the selection instead of
        ' failing. A misspelled name therefore surfaces only when a later assertion finds no
        ' EditValue.
        Liste(lookup).SelectedIndex = Liste(lookup).Items.IndexOf(metin)
    End Sub

    ''' <summary>
    ''' Clicks the first Button inside the option editor, so the form's own add handler runs as it
    ''' would from the UI.
    ''' </summary>
    Private Shared Sub SecenekEkle(frm As TorvaRex.FrmTanAltBaslik, metin As String)
        frm.txtSecenek.Text = metin
        Tum(frm.txtSecenek).OfType(Of Button).First().PerformClick()
    End Sub

    Private Shared Function Listede(frm As TorvaRex.FrmTanAltBaslik) As String
        ' Joins the list's items with commas, so an empty list gives "", which the New check
        ' expects.
        Return String.Join(",", frm.txtListSecenek.Items.Cast(Of String))
    End Function

    Private Shared Function Kayitli(id As Object) As String
        ' Ordering by SIRANO makes the joined text show the stored order. With no rows it gives
        ' "", which the delete check relies on.
        Return String.Join(",", Satirlar("SELECT ICERIKADI FROM FUARDB..TFUARTANICERIK WHERE ALTBASLIKID=@p0 ORDER BY SIRANO", id).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Function

    ' The list shows the parent's name; the parent lookup offers active main headings, the type
    ' lookup the three types; choosing a parent proposes its next order number.
    <Fact>
    Public Sub Liste_AnaBaslikAdiSecimlerVeSiraNo()
        ' One active and one inactive parent let the lookup's filter on AKTIF be seen from both
        ' sides.
        Dim aktif = Yeni("Ana"), pasif = Yeni("Ana"), alt = Yeni("Alt")
        Dim anaId = AnaEkle(aktif)
        AnaEkle(pasif, 0)
        AltEkle(anaId, alt)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik)
            Dim v = frm.GridViewAltBaslik
            ' The grid row is found by the sub heading's name, and its ANABASLIKADI cell must hold
            ' the parent's name rather than its ID.
            Assert.Equal(aktif, v.GetRowCellValue(Satir(v, "BASLIKADI", alt), "ANABASLIKADI"))
            Assert.Contains(aktif, Liste(frm.txtAnaBaslik).Items.Cast(Of String))
            Assert.DoesNotContain(pasif, Liste(frm.txtAnaBaslik).Items.Cast(Of String))
            ' The order of the types is asserted as well. Choosing "Seçmeli" is stored as
            ' SECENEKTIPI 1, as the save test checks.
            Assert.Equal({"Seçmeli", "Metin", "Grup Radio Buton"}, Liste(frm.txtSecenekTur).Items.Cast(Of String).ToArray)
            Sec(frm.txtAnaBaslik, aktif)
            Assert.Equal(anaId, frm.txtAnaBaslik.EditValue)
            ' AltEkle stored SIRANO 4 under this parent, so the proposal is 4 + 1 = 5.
            Assert.Equal("5", frm.txtSiraNo.Text)
        End Using
    End Sub

    ' The option box's button adds the typed option (blank ignored); a double-click on the list removes one.
    <Fact>
    Public Sub Secenekler_ButonEklerCiftTiklamaKaldirir()
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik)
            ' The middle entry is only spaces. The two-item result shows it was dropped, and the
            ' empty box afterwards shows the box is cleared after each click.
            For Each s In {"Kırmızı", "  ", "Mavi"}
                SecenekEkle(frm, s)
            Next
            Assert.Equal("Kırmızı,Mavi", Listede(frm))
            Assert.Equal("", frm.txtSecenek.Text)
            frm.txtListSecenek.SelectedIndex = 0
            ' ListBox has no public way to raise DoubleClick, so the protected
            ' Control.OnDoubleClick is invoked by reflection with index 0 selected, which removes
            ' "Kırmızı".
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtListSecenek, {EventArgs.Empty})
            Assert.Equal("Mavi", Listede(frm))
        End Using
    End Sub

    ' Save inserts the sub heading with its options; double-click loads it with them; New clears
    ' the editors; Delete removes the sub heading and its options.
    <Fact>
    Public Sub KaydetYukleYeniSil()
        Dim ana = Yeni("Ana"), alt = Yeni("Alt")
        Dim anaId = AnaEkle(ana)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik), kutu As New Kutular()
            Sec(frm.txtAnaBaslik, ana)
            Sec(frm.txtSecenekTur, "Seçmeli")
            frm.txtAltBaslikAdi.Text = alt
            ' Unticking makes the saved row need AKTIF=0, which the query below demands.
            frm.chkAktif.Checked = False
            SecenekEkle(frm, "Evet")
            SecenekEkle(frm, "Hayır")
            Tikla(frm, "Kaydet")
            ' SIRANO=1 is expected because the freshly added parent has no sub headings yet.
            Dim id = Deger("SELECT ID FROM FUARDB..TFUARTANALTBASLIK WHERE BASLIKADI=@p0 AND ANABASLIKID=@p1 AND SECENEKTIPI=1 AND SIRANO=1 AND AKTIF=0", alt, anaId)
            Assert.NotNull(id)
            Assert.Equal("Evet,Hayır", Kayitli(id))
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAltBaslik, "ID", id))
            Assert.Equal({id.ToString, alt, "1", ana, "Seçmeli"}, {frm.txtID.Text, frm.txtAltBaslikAdi.Text, frm.txtSiraNo.Text, frm.txtAnaBaslik.Text, frm.txtSecenekTur.Text})
            Assert.Equal("Evet,Hayır", Listede(frm))
            Tikla(frm, "Yeni")
            Assert.Equal({"", "", "", "", ""}, {frm.txtID.Text, frm.txtAltBaslikAdi.Text, frm.txtSiraNo.Text, frm.txtAnaBaslik.Text, Listede(frm)})
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAltBaslik, "ID", id))
            ' The row is loaded again before Delete because New cleared the ID, and Delete is
            ' refused without one.
            Tikla(frm, "Sil")
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTANALTBASLIK WHERE ID=@p0", id)))
            Assert.Equal("", Kayitli(id))
            ' Satir returning -1 shows the grid was refreshed after the delete.
            Assert.Equal(-1, Satir(frm.GridViewAltBaslik, "ID", id))
        End Using
    End Sub

    ' An update replaces the options; when an option fails to save, the whole update is rolled back.
    <Fact>
    Public Sub Guncelle_SecenekleriTekIslemdeDegistirir()
        Dim alt = Yeni("Alt")
        Dim id = AltEkle(AnaEkle(Yeni("Ana")), alt)
        ' Seeds options A and B at SIRANO 1 and 2, so the form loads existing options and the
        ' update must keep them ahead of C.
        Calistir("INSERT INTO FUARDB..TFUARTANICERIK (ALTBASLIKID,ICERIKADI,SIRANO) VALUES (@p0,'A',1),(@p0,'B',2)", id)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik), kutu As New Kutular()
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAltBaslik, "ID", id))
            SecenekEkle(frm, "C")
            Tikla(frm, "Kaydet")
            Assert.Equal("A,B,C", Kayitli(id))
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAltBaslik, "ID", id))
            frm.txtAltBaslikAdi.Text = alt & "x"
            ' The 300-character option is the one meant to fail, sent together with a renamed
            ' heading. Both the unchanged options and the unchanged name below show the rollback.
            SecenekEkle(frm, New String("x"c, 300))
            Tikla(frm, "Kaydet")
            Assert.Equal("A,B,C", Kayitli(id))
            Assert.Equal(alt, Deger("SELECT BASLIKADI FROM FUARDB..TFUARTANALTBASLIK WHERE ID=@p0", id))
            ' The first two captured messages are skipped, so only what the failing save shows is
            ' checked against the Saved text.
            Assert.DoesNotContain(New ObredexCommon.Obredex.Editors.Messages().Saved, kutu.Metinler.Skip(2))
        End Using
    End Sub

    ' Save refuses a missing parent or type (message, focus); Delete is refused with no ID.
    <Fact>
    Public Sub Kaydet_EksikAnaBaslikVeTipiReddeder()
        Dim ana = Yeni("Ana")
        AnaEkle(ana)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik), kutu As New Kutular()
            ' On a blank form the parent is checked before the type.
            Tikla(frm, "Kaydet")
            Assert.Equal("Lütfen Ana Başlık Adı Seçiniz ...", kutu.Son)
            Assert.True(frm.txtAnaBaslik.ContainsFocus)
            Sec(frm.txtAnaBaslik, ana)
            Tikla(frm, "Kaydet")
            Assert.Equal("Lütfen Seçenek Tipi Seçiniz ...", kutu.Son)
            Assert.True(frm.txtSecenekTur.ContainsFocus)
            ' Nothing was saved, so the form still has no ID.
            Tikla(frm, "Sil")
            Assert.Equal("Silinecek Kayıt Bulunamadı ...", kutu.Son)
            ' Exactly three messages means each refusal showed one box and nothing more.
            Assert.Equal(3, kutu.Metinler.Count)
        End Using
    End Sub

    ' After New (which sets the type to 0), Save must still refuse a missing type.
    <Fact>
    Public Sub Kaydet_YenidenSonraTipsizKaydiReddeder()
        Dim ana = Yeni("Ana"), alt = Yeni("Alt")
        AnaEkle(ana)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik), kutu As New Kutular()
            Tikla(frm, "Yeni")
            Sec(frm.txtAnaBaslik, ana)
            frm.txtAltBaslikAdi.Text = alt
            frm.chkAktif.Checked = False
            Tikla(frm, "Kaydet")
            ' A count of 0 shows the refused save wrote nothing. The single message below shows no
            ' other box appeared.
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTANALTBASLIK WHERE BASLIKADI=@p0", alt)))
            Assert.Equal({"Lütfen Seçenek Tipi Seçiniz ..."}, kutu.Metinler)
        End Using
    End Sub

    ' The list's header button exports it through FrmExport.
    <Fact>
    Public Sub DisaVer_ListeyiYazar()
        ' csv is declared outside the Using block, so the assertions run after the form has been
        ' closed.
        Dim ana = Yeni("Ana"), alt = Yeni("Alt"), csv As String()
        AltEkle(AnaEkle(ana), alt)
        Using frm = Ac(New TorvaRex.FrmTanAltBaslik)
            ' DisaVer takes the button click as an action and returns the exported lines, the
            ' first holding the captions.
            csv = DisaVer(Sub() Dugme(frm.GroupControl3, "Dışa Ver"))
        End Using
        Assert.Contains("Ana Başlık Adı", csv(0))
        ' The parent name and the sub-heading name must sit side by side in one row, comma
        ' separated.
        Assert.Contains(csv, Function(s) s.Contains(ana & "," & alt))
    End Sub
End Class
