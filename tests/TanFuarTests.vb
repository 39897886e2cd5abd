''' <summary>
''' Tests the fair definition form over TFUARTAN. FuarEkle seeds a complete fair with fixed dates
''' and places and an optional default flag. Tests then drive the form's buttons, grid and editors
''' and check rows by fair name with direct SQL. Kutular captures messages and answers confirmation
''' questions with its queued results, in order. The listing test deletes the fairs it seeded once
''' its checks pass.
''' </summary>
Public Class TanFuarTests
    Inherits EkranTesti

    ''' <summary>
    ''' The dates are yyyymmdd literals, so BITTAR 20261203 loads back as #12/3/2026#. İzmir and Hol
    ''' 2 are the values the load test expects.
    ''' </summary>
    Private Shared Sub FuarEkle(ad As String, Optional varsayilan As Integer = 0)
        Calistir("INSERT INTO FUARDB..TFUARTAN (BASTAR,BITTAR,ADI,ORGANIZATOR,KONU,ULKE,IL,STAND,YER,ADRES,WEBSITE,VARSAYILAN) " &
                 "VALUES ('20261201','20261203',@p0,'Org','Konu','Türkiye','İzmir','A1','Hol 2','Adres','web',@p1)", ad, varsayilan)
    End Sub

    ' Every fair is listed, the default one with its tick set.
    <Fact>
    Public Sub Liste_FuarlariVarsayilanIsaretiyleGosterir()
        Dim a = Yeni("Fuar"), b = Yeni("Fuar")
        FuarEkle(a, 1)
        FuarEkle(b)
        Using frm = Ac(New TorvaRex.FrmTanFuar)
            Dim v = frm.GridViewFuar
            ' VARSAYILAN2 is the grid's Boolean tick, True only for the fair seeded with
            ' VARSAYILAN 1.
            Assert.Equal(True, v.GetRowCellValue(Satir(v, "ADI", a), "VARSAYILAN2"))
            Assert.Equal(False, v.GetRowCellValue(Satir(v, "ADI", b), "VARSAYILAN2"))
        End Using
        ' Removes both fairs so the default flag set here does not linger. This runs only if the
        ' assertions above pass.
        Calistir("DELETE FROM FUARDB..TFUARTAN WHERE ADI IN (@p0,@p1)", a, b)
    End Sub

    ' A new fair is inserted, its ID shown, and it lands in the list.
    <Fact>
    Public Sub Kaydet_YeniFuariEklerVeListeler()
        Dim ad = Yeni("Fuar")
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular()
            ' Only the fields Save requires are filled; the rest stay empty.
            frm.txtBasTar.EditValue = #12/1/2026#
            frm.txtBitTar.EditValue = #12/3/2026#
            frm.txtFuarAdi.Text = ad
            frm.txtUlke.Text = "Türkiye"
            frm.txtIl.Text = "İzmir"
            Tikla(frm, "Kaydet")
            Dim id = CInt(Deger("SELECT ID FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad))
            ' After an insert the form shows the new ID in txtID.
            Assert.Equal(id.ToString, frm.txtID.Text)
            Assert.True(Satir(frm.GridViewFuar, "ADI", ad) >= 0)
        End Using
    End Sub

    ' Save refuses, in order, a missing start or end date, a start after the end, an empty name,
    ' country or city: one message each, its editor focused, nothing written.
    <Fact>
    Public Sub Kaydet_EksikAlanlariReddeder()
        Dim ad = Yeni("Fuar")
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular()
            ' Each call clicks Save and expects that message last, with its editor focused.
            ' odak.Name labels a focus failure.
            Dim reddet = Sub(mesaj As String, odak As Control)
                             Tikla(frm, "Kaydet")
                             Assert.Equal(mesaj, kutu.Son)
                             Assert.True(odak.ContainsFocus, odak.Name)
                         End Sub
            reddet("Lütfen Fuar Başlangıç Tarihi Giriniz ...", frm.txtBasTar)
            frm.txtBasTar.EditValue = #12/5/2026#
            reddet("Lütfen Fuar Bitiş Tarihi Giriniz ...", frm.txtBitTar)
            ' Start 12/5 with end 12/4 puts the start after the end, which triggers the date-order
            ' refusal.
            frm.txtBitTar.EditValue = #12/4/2026#
            reddet("Başlangıç Tarihi Bitiş Tarihinden Büyük Olamaz ...", frm.txtBasTar)
            ' Setting the end equal to the start clears the date checks, so equal dates are
            ' accepted.
            frm.txtBitTar.EditValue = #12/5/2026#
            reddet("Lütfen Fuar Adı Giriniz ...", frm.txtFuarAdi)
            frm.txtFuarAdi.Text = ad
            reddet("Lütfen Ülke Giriniz ...", frm.txtUlke)
            frm.txtUlke.Text = "Türkiye"
            reddet("Lütfen İl Giriniz ...", frm.txtIl)
            ' Six messages, one per refusal, and the count below shows nothing was inserted.
            Assert.Equal(6, kutu.Metinler.Count)
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad)))
        End Using
    End Sub

    ' Saving a loaded fair updates it; its ticked default clears every other fair's default.
    <Fact>
    Public Sub Kaydet_GuncellerVarsayilanDigerleriniTemizler()
        Dim eski = Yeni("Fuar"), ad = Yeni("Fuar")
        FuarEkle(eski, 1)
        FuarEkle(ad)
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular()
            CiftTikla(frm.GridControl1, Satir(frm.GridViewFuar, "ADI", ad))
            ' The ID comes from the form after loading and must equal the stored row's ID.
            Dim id = frm.txtID.Text
            frm.txtIl.Text = "Ankara"
            ' The other fair was seeded as default 1, so ticking this one must clear it.
            frm.chkVarsayilan.Checked = True
            Tikla(frm, "Kaydet")
            Dim r = Satirlar("SELECT ID,IL,VARSAYILAN FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad)
            Assert.Equal(1, r.Rows.Count)
            ' Each stored value is compared as text: the same ID, the new city and VARSAYILAN "1".
            Assert.Equal({id, "Ankara", "1"}, r.Rows(0).ItemArray.Select(Function(x) x.ToString).ToArray)
            Assert.Equal(0, CInt(Deger("SELECT VARSAYILAN FROM FUARDB..TFUARTAN WHERE ADI=@p0", eski)))
        End Using
    End Sub

    ' Double-click loads a fair, New clears the editors, Delete removes it and is refused with no ID.
    <Fact>
    Public Sub CiftTiklaYukler_YeniTemizler_SilKaldirir()
        Dim ad = Yeni("Fuar")
        FuarEkle(ad)
        Dim id = Deger("SELECT ID FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad).ToString
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular()
            CiftTikla(frm.GridControl1, Satir(frm.GridViewFuar, "ID", id))
            Assert.Equal({id, ad, "İzmir", "Hol 2"}, {frm.txtID.Text, frm.txtFuarAdi.Text, frm.txtIl.Text, frm.txtYer.Text})
            ' BITTAR loads as the date seeded by FuarEkle.
            Assert.Equal(#12/3/2026#, frm.txtBitTar.EditValue)
            Tikla(frm, "Yeni")
            Assert.Equal({"", "", ""}, {frm.txtID.Text, frm.txtFuarAdi.Text, frm.txtIl.Text})
            ' New leaves the date editor's EditValue as Nothing, not a default date.
            Assert.Null(frm.txtBasTar.EditValue)
            CiftTikla(frm.GridControl1, Satir(frm.GridViewFuar, "ID", id))
            Tikla(frm, "Sil")
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad)))
            Assert.Equal(-1, Satir(frm.GridViewFuar, "ID", id))
            ' The delete cleared the ID, so a second Delete is refused.
            Tikla(frm, "Sil")
            Assert.Equal("Silinecek Kayıt Bulunamadı ...", kutu.Son)
        End Using
    End Sub

    ' With unsaved edits New, a double-click and Close ask first: Cancel keeps the edits and the form; a blank form asks nothing.
    <Fact>
    Public Sub Degisiklikte_YeniCiftTiklaVeKapatSorar()
        Dim ad = Yeni("Fuar"), m As New ObredexCommon.Obredex.Editors.Messages()
        FuarEkle(ad)
        ' Four answers for four questions, because New on the blank form asks nothing and consumes
        ' none.
        Using kutu As New Kutular(DialogResult.Cancel, DialogResult.Cancel, DialogResult.Cancel, DialogResult.OK)
            Dim frm = Ac(New TorvaRex.FrmTanFuar)
            Tikla(frm, "Yeni")
            frm.txtIl.Text = "Ankara"
            Tikla(frm, "Yeni")
            CiftTikla(frm.GridControl1, Satir(frm.GridViewFuar, "ADI", ad))
            ' The cancelled double-click left the unsaved city and the empty ID in place.
            Assert.Equal({"", "Ankara"}, {frm.txtID.Text, frm.txtIl.Text})
            Tikla(frm, "Kapat")
            Assert.True(frm.Visible)
            Tikla(frm, "Kapat")
            Assert.True(frm.IsDisposed)
            ' The double-click asks the AskNew text too, so AskNew appears twice before the two
            ' AskClose questions.
            Assert.Equal({m.AskNew, m.AskNew, m.AskClose, m.AskClose}, kutu.Metinler)
        End Using
    End Sub

    ' The list's header button exports it through FrmExport (captions, then the rows).
    <Fact>
    Public Sub DisaVer_ListeyiYazar()
        Dim ad = Yeni("Fuar"), csv As String()
        FuarEkle(ad)
        Using frm = Ac(New TorvaRex.FrmTanFuar)
            csv = DisaVer(Sub() Dugme(frm.GroupControl3, "Dışa Ver"))
        End Using
        ' Wrapping the header in commas makes "Adı" match only as a whole caption, not as part of
        ' a longer one.
        Assert.Contains(",Adı,", "," & csv(0) & ",")
        ' The name between commas shows it is an inner field of its row, not the first.
        Assert.Contains(csv, Function(s) s.Contains("," & ad & ","))
    End Sub
End Class
