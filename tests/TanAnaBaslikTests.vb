''' <summary>
''' Tests the main-heading definition form against TFUARTANANABASLIK. Rows are seeded or checked
''' with direct SQL, and the form is driven by its named buttons and by double-clicks on grid rows.
''' SonrakiSira gives the expected proposal as MAX(SIRANO)+1, or 1 on an empty table, and it must be
''' read before a save raises the maximum. Kutular captures messages and returns its queued dialog
''' results in order, which decide whether New and Close go ahead.
''' </summary>
Public Class TanAnaBaslikTests
    Inherits EkranTesti

    Private Shared Function SonrakiSira() As String
        ' ISNULL turns the MAX of an empty table into 0, so the result is 1. ToString makes it
        ' comparable with the text box.
        Return Deger("SELECT ISNULL(MAX(SIRANO),0)+1 FROM FUARDB..TFUARTANANABASLIK").ToString
    End Function

    ' New proposes the next order number; Save inserts and lists; double-click loads; Save updates; Delete removes.
    <Fact>
    Public Sub YeniKaydetYukleGuncelleSil()
        Dim ad = Yeni("Ana")
        Using frm = Ac(New TorvaRex.FrmTanAnaBaslik), kutu As New Kutular()
            Tikla(frm, "Yeni")
            ' Kept as text for the comparison, and converted with CInt where it is used as a query
            ' parameter.
            Dim sira = frm.txtSiraNo.Text
            Assert.Equal(SonrakiSira(), sira)
            frm.txtBaslikAdi.Text = ad
            Tikla(frm, "Kaydet")
            ' The AKTIF=1 filter shows a new heading is stored active without chkAktif being
            ' touched.
            Dim id = Deger("SELECT ID FROM FUARDB..TFUARTANANABASLIK WHERE BASLIKADI=@p0 AND SIRANO=@p1 AND AKTIF=1", ad, CInt(sira)).ToString
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAnaBaslik, "ID", id))
            Assert.Equal({id, ad, sira}, {frm.txtId.Text, frm.txtBaslikAdi.Text, frm.txtSiraNo.Text})
            frm.txtBaslikAdi.Text = ad & "x"
            frm.chkAktif.Checked = False
            Tikla(frm, "Kaydet")
            ' One row with the same ID, the new name and AKTIF=0 shows an update rather than a
            ' second insert.
            Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTANANABASLIK WHERE ID=@p0 AND BASLIKADI=@p1 AND AKTIF=0", CInt(id), ad & "x")))
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAnaBaslik, "ID", id))
            Tikla(frm, "Sil")
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTANANABASLIK WHERE ID=@p0", CInt(id))))
            Assert.Equal(-1, Satir(frm.GridViewAnaBaslik, "ID", id))
        End Using
    End Sub

    ' A heading stored with no active flag loads, unticked, with no error.
    <Fact>
    Public Sub CiftTikla_AktifiBosKaydiYukler()
        Dim ad = Yeni("Ana")
        ' AKTIF is left out of the insert. SCOPE_IDENTITY returns the new ID in the same batch,
        ' converted to Integer and then to text to match txtId.
        Dim id = CInt(Deger("INSERT INTO FUARDB..TFUARTANANABASLIK (BASLIKADI,SIRANO) VALUES (@p0,1) SELECT SCOPE_IDENTITY()", ad)).ToString
        Using frm = Ac(New TorvaRex.FrmTanAnaBaslik), kutu As New Kutular()
            ' Ticked first, so the load must actively untick it.
            frm.chkAktif.Checked = True
            CiftTikla(frm.GridControl1, Satir(frm.GridViewAnaBaslik, "ID", id))
            Assert.Equal({id, ad, "False"}, {frm.txtId.Text, frm.txtBaslikAdi.Text, frm.chkAktif.Checked.ToString})
            Assert.Empty(kutu.Metinler)
        End Using
    End Sub

    ' Save refuses an empty name (message, focus); an insert with an empty or 0 order number takes the next one.
    <Fact>
    Public Sub Kaydet_BosAdiReddederBosSirayiTamamlar()
        Using frm = Ac(New TorvaRex.FrmTanAnaBaslik), kutu As New Kutular()
            ' An order number without a name is still refused, and the refusal is the only
            ' message.
            frm.txtSiraNo.Text = "3"
            Tikla(frm, "Kaydet")
            Assert.Equal({"Lütfen Başlık Adı Giriniz ..."}, kutu.Metinler)
            Assert.True(frm.txtBaslikAdi.ContainsFocus)
            For Each sira In {"", "0"}
                ' beklenen is read before each save because every save raises the maximum: "" and
                ' "0" each take the next number in turn.
                Dim ad = Yeni("Ana"), beklenen = SonrakiSira()
                frm.txtBaslikAdi.Text = ad
                frm.txtSiraNo.Text = sira
                Tikla(frm, "Kaydet")
                ' The ?. yields Nothing when no row was saved, so the comparison fails instead of
                ' throwing.
                Assert.Equal(beklenen, Deger("SELECT SIRANO FROM FUARDB..TFUARTANANABASLIK WHERE BASLIKADI=@p0", ad)?.ToString)
            Next
        End Using
    End Sub

    ' With unsaved edits New and Close ask first: Cancel keeps the edits and keeps the form open.
    <Fact>
    Public Sub YeniVeKapat_KaydedilmemisDegisiklikteSorar()
        Dim ad = Yeni("Ana")
        ' The three answers are consumed in order by New, the first Close and the second Close.
        Using kutu As New Kutular(DialogResult.Cancel, DialogResult.Cancel, DialogResult.OK)
            ' The form is not in a Using block because a confirmed Close disposes it, which
            ' IsDisposed checks.
            Dim frm = Ac(New TorvaRex.FrmTanAnaBaslik)
            frm.txtBaslikAdi.Text = ad
            Tikla(frm, "Yeni")
            Assert.Equal(ad, frm.txtBaslikAdi.Text)
            Tikla(frm, "Kapat")
            Assert.True(frm.Visible)
            Tikla(frm, "Kapat")
            Assert.True(frm.IsDisposed)
            Assert.Equal({frm.Msg.AskNew, frm.Msg.AskCloseSave, frm.Msg.AskCloseSave}, kutu.Metinler)
        End Using
    End Sub

    ' The list's header button exports it through FrmExport.
    <Fact>
    Public Sub DisaVer_ListeyiYazar()
        Dim ad = Yeni("Ana"), csv As String()
        ' The heading is inactive (AKTIF 0), yet the export must still contain it.
        Calistir("INSERT INTO FUARDB..TFUARTANANABASLIK (BASLIKADI,SIRANO,AKTIF) VALUES (@p0,1,0)", ad)
        Using frm = Ac(New TorvaRex.FrmTanAnaBaslik)
            csv = DisaVer(Sub() Dugme(frm.GroupControl2, "Dışa Ver"))
        End Using
        Assert.Contains("Başlık Adı", csv(0))
        ' The name is the first field of its exported line.
        Assert.Contains(csv, Function(s) s.StartsWith(ad & ","))
    End Sub
End Class
