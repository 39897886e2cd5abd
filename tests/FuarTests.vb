''' <summary>
''' Exercises the fair meeting entry form: starting a new meeting, saving it, and showing one opened
''' from the list. Anket seeds a main heading whose sub headings cover three option types plus an
''' inactive one. Kontroller finds the survey controls built for a sub heading through the text of
''' each control's Tag, searching two levels of layout groups under Root. YeniForm and ListedenAc
''' are the two ways in: a blank form after Yeni, or the FrmFuar that a double click on the list
''' opens. ListedenAc tells that form apart from any already open.
''' </summary>
Public Class FuarTests
    Inherits EkranTesti

    ''' <summary>An active main heading with an active Metin, Secmeli (A, B) and Grup Radio Buton (X, Y) sub heading and an
    ''' inactive Metin one: {main, metin, secmeli, radio, inactive}.</summary>
    Private Function Anket() As Integer()
        ' A uniquely named main heading, active and first in order.
        Dim ana = CInt(Deger("INSERT INTO FUARDB..TFUARTANANABASLIK (BASLIKADI,SIRANO,AKTIF) VALUES (@p0,1,1) SELECT SCOPE_IDENTITY()", Yeni("Ana")))
        ' alt takes the option type and the AKTIF flag. Every sub heading is inserted with ZORUNLU
        ' 0 and SIRANO 1 under the same main heading.
        Dim alt = Function(tip As Integer, aktif As Integer) CInt(Deger("INSERT INTO FUARDB..TFUARTANALTBASLIK (ANABASLIKID,BASLIKADI,SECENEKTIPI,SIRANO,ZORUNLU,AKTIF) " &
            "VALUES (@p0,@p1,@p2,1,0,@p3) SELECT SCOPE_IDENTITY()", ana, Yeni("Alt"), tip, aktif))
        ' Types 2, 1 and 3 plus an inactive 2 give the order the summary lists; tests index this
        ' array b(0) to b(4).
        Dim b = {ana, alt(2, 1), alt(1, 1), alt(3, 1), alt(2, 0)}
        ' Options A and B go to b(2), X and Y to b(3). Their SIRANO fixes the order that the tests
        ' assert.
        Calistir("INSERT INTO FUARDB..TFUARTANICERIK (ALTBASLIKID,ICERIKADI,SIRANO) VALUES (@p0,'A',1),(@p0,'B',2),(@p1,'X',1),(@p1,'Y',2)", b(2), b(3))
        Return b
    End Function

    ''' <summary>The survey controls built for that sub heading (found through their Tag, also in folded groups).</summary>
    Private Function Kontroller(frm As TorvaRex.FrmFuar, altId As Integer) As List(Of Control)
        ' Only controls two group levels below Root are visited. Each root item and each of its
        ' items is cast to LayoutControlGroup, so a plain item at either level would fail the
        ' cast.
        Dim l As New List(Of Control)
        For Each a As DevExpress.XtraLayout.LayoutControlGroup In frm.LayoutControl1.Root.Items
            For Each b As DevExpress.XtraLayout.LayoutControlGroup In a.Items
                For Each i As DevExpress.XtraLayout.LayoutControlItem In b.Items
                    ' The trailing comma in the match text keeps id 1 from matching a Tag for id
                    ' 12. A control with no Tag would throw here.
                    If i.Control.Tag.ToString.Contains("""AltBaslikId"":" & altId & ",") Then l.Add(i.Control)
                Next
            Next
        Next
        Return l
    End Function

    Private Function YeniForm() As TorvaRex.FrmFuar
        Dim frm As New TorvaRex.FrmFuar
        ' Yeni is called before the form is shown through Ac.
        frm.Yeni()
        Return Ac(frm)
    End Function

    Private Function ListedenAc(id As Integer, Optional sil As Boolean = False) As TorvaRex.FrmFuar
        Using list = Ac(New TorvaRex.FrmFuarList)
            ' The FrmFuar forms already open are recorded, so Except leaves only the one the
            ' double click opens.
            Dim once = Application.OpenForms.OfType(Of TorvaRex.FrmFuar).ToList()
            ' Deleting after the list loaded leaves the row on screen while the database no longer
            ' has the meeting.
            If sil Then Calistir("DELETE FROM FUARDB..TFUARFIS WHERE ID=@p0", id)
            CiftTikla(list.GridControl1, Satir(list.AdvBandedGridView1, "ID", id))
            ' The list is disposed at End Using, but the returned form stays open for the caller
            ' to dispose.
            Return Application.OpenForms.OfType(Of TorvaRex.FrmFuar).Except(once).Single()
        End Using
    End Function

    ' New shows the default fair, the user and now, and builds the survey from the active headings.
    <Fact>
    Public Sub Yeni_VarsayilanFuarKullaniciVeAnket()
        Dim fuar = Yeni("Fuar")
        ' Clears every default so the new fair is the only one with VARSAYILAN 1.
        Calistir("UPDATE FUARDB..TFUARTAN SET VARSAYILAN=0")
        Calistir("INSERT INTO FUARDB..TFUARTAN (ADI,ULKE,IL,VARSAYILAN) VALUES (@p0,'Türkiye','İzmir',1)", fuar)
        Dim b = Anket()
        Using frm = YeniForm()
            Assert.Equal(fuar, frm.txtFuarAdi.Text)
            Assert.Equal("Yönetici", frm.txtGorusmeYapan.Text)
            ' The date must fall within the last minute, so it was set when the form was built.
            Assert.InRange(CDate(frm.txtTarih.EditValue), Now.AddMinutes(-1), Now)
            ' A type 2 sub heading gets a single TextEdit.
            Assert.IsType(Of DevExpress.XtraEditors.TextEdit)(Kontroller(frm, b(1)).Single())
            ' The checkbox sub heading gets one CheckEdit per option, captioned in SIRANO order.
            Assert.Equal({"A", "B"}, Kontroller(frm, b(2)).Cast(Of DevExpress.XtraEditors.CheckEdit).Select(Function(c) c.Text))
            Dim radio = Kontroller(frm, b(3)).Cast(Of DevExpress.XtraEditors.RadioGroup).Single()
            Assert.Equal({"X", "Y"}, radio.Properties.Items.Select(Function(i) i.Description))
            ' The inactive sub heading gets no controls at all.
            Assert.Empty(Kontroller(frm, b(4)))
        End Using
    End Sub

    ' Save asks, writes the meeting with its answers, suggestion code and language, and shows the new ID.
    <Fact>
    Public Sub Kaydet_GorusmeVeCevaplariYazar()
        Dim firma = Yeni("Firma"), b = Anket()
        Using frm = YeniForm(), kutu As New Kutular()
            frm.txtFirmaAdi.Text = firma
            frm.txtOneriKod.Text = "ÖK1"
            frm.txtDil.Text = "EN"
            ' The fixed radio groups are set by index and stored as the texts asserted below: 0, 2
            ' and 1 become 'Önemli', 'Potansiyel Bayii' and 'Olağan'.
            frm.radioOncelik.SelectedIndex = 0
            frm.radioZiyaretciTipi.SelectedIndex = 2
            frm.radioAktiviteTipi.SelectedIndex = 1
            ' The TextEdit's text becomes the stored answer for that sub heading.
            Kontroller(frm, b(1))(0).Text = "cevap"
            For Each c As DevExpress.XtraEditors.CheckEdit In Kontroller(frm, b(2))
                c.Checked = True
            Next
            ' Index 1 selects Y, and the option text is what gets stored.
            CType(Kontroller(frm, b(3))(0), DevExpress.XtraEditors.RadioGroup).SelectedIndex = 1
            Tikla(frm, "Kaydet")
            ' The save question is the first message; Kutular's default answer lets the save go
            ' on.
            Assert.Equal(New ObredexCommon.Obredex.Editors.Messages().AskSave, kutu.Metinler.First())
            Dim r = Satirlar("SELECT ID,ONERIKOD,DIL,ONCELIK,ZIYARETCITIPI,AKTIVITETIPI FROM FUARDB..TFUARFIS WHERE FIRMAADI=@p0", firma).Rows.Cast(Of DataRow).Single()
            ' txtId shows the ID that the database assigned.
            Assert.Equal(frm.txtId.Text, r("ID").ToString)
            Assert.Equal({"ÖK1", "EN", "Önemli", "Potansiyel Bayii", "Olağan"}, r.ItemArray.Skip(1).Select(Function(x) x.ToString()))
            ' Each ticked box gives its own TFUARHAR row, so b(2) yields two rows. Both sides are
            ' sorted as strings because row order is not fixed.
            Dim cevaplar = Satirlar("SELECT ALTBASLIKID,DEGER FROM FUARDB..TFUARHAR WHERE FISID=@p0 AND ANABASLIKID=@p1", r("ID"), b(0)).Rows.Cast(Of DataRow).
                Select(Function(h) CStr(h(0)) & ":" & CStr(h(1))).OrderBy(Function(s) s)
            Assert.Equal({b(1) & ":cevap", b(2) & ":A", b(2) & ":B", b(3) & ":Y"}.OrderBy(Function(s) s), cevaplar)
        End Using
    End Sub

    ' Save's refusals: a cancelled question and an unselected fixed radio group write nothing.
    <Fact>
    Public Sub Kaydet_IptalVeSecilmemisRadyoHicbirSeyYazmaz()
        Dim firma = Yeni("Firma")
        Using frm = YeniForm()
            frm.txtFirmaAdi.Text = firma
            ' All fixed groups are filled first, so the cancel is the only reason nothing is
            ' written.
            frm.radioOncelik.SelectedIndex = 1
            frm.radioZiyaretciTipi.SelectedIndex = 0
            frm.radioAktiviteTipi.SelectedIndex = 0
            ' Cancel answers the save question; the single message shows that nothing followed it.
            Using kutu As New Kutular(DialogResult.Cancel)
                Tikla(frm, "Kaydet")
                Assert.Single(kutu.Metinler)
            End Using
            ' -1 clears the priority group, leaving it unselected.
            frm.radioOncelik.SelectedIndex = -1
            Using kutu As New Kutular()
                Tikla(frm, "Kaydet")
                ' Two messages: the save question, answered OK, then a refusal that is not the
                ' Saved message.
                Assert.Equal(2, kutu.Metinler.Count)
                Assert.NotEqual(New ObredexCommon.Obredex.Editors.Messages().Saved, kutu.Son)
            End Using
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARFIS WHERE FIRMAADI=@p0", firma)))
            ' txtId stays '0', so no ID was ever assigned.
            Assert.Equal("0", frm.txtId.Text)
        End Using
    End Sub

    ' A meeting opened from the list shows its fixed fields, radio groups and survey answers.
    <Fact>
    Public Sub Eski_ListedenAcilanGorusmeyiGosterir()
        Dim firma = Yeni("Firma"), b = Anket()
        ' The fixed fields are stored as texts, and the form maps them back to indexes 2, 1 and 0,
        ' as asserted.
        Dim id = CInt(Deger("INSERT INTO FUARDB..TFUARFIS (FUARADI,GORUSMEYAPAN,TARIH,FIRMAADI,ONERIKOD,ONCELIK,ZIYARETCITIPI,AKTIVITETIPI) " &
            "VALUES ('F','Yönetici',@p0,@p1,'K9','Takip Et','Tedarikçi','Acil') SELECT SCOPE_IDENTITY()", Now, firma))
        ' 'B' should tick only the second box, and 'Y' select index 1 of the radio group.
        Calistir("INSERT INTO FUARDB..TFUARHAR (FISID,ANABASLIKID,ALTBASLIKID,DEGER) VALUES (@p0,@p1,@p2,'eski'),(@p0,@p1,@p3,'B'),(@p0,@p1,@p4,'Y')", id, b(0), b(1), b(2), b(3))
        Using frm = ListedenAc(id)
            Assert.Equal({id.ToString, firma, "K9"}, {frm.txtId.Text, frm.txtFirmaAdi.Text, frm.txtOneriKod.Text})
            Assert.Equal({2, 1, 0}, {frm.radioOncelik.SelectedIndex, frm.radioZiyaretciTipi.SelectedIndex, frm.radioAktiviteTipi.SelectedIndex})
            Assert.Equal("eski", Kontroller(frm, b(1))(0).Text)
            Assert.Equal({False, True}, Kontroller(frm, b(2)).Cast(Of DevExpress.XtraEditors.CheckEdit).Select(Function(c) c.Checked))
            Assert.Equal(1, CType(Kontroller(frm, b(3))(0), DevExpress.XtraEditors.RadioGroup).SelectedIndex)
        End Using
    End Sub

    ' An ID no longer in the database gives a message.
    <Fact>
    Public Sub Eski_BilinmeyenKayitMesajVerir()
        ' Only FIRMAADI and TARIH are given.
        Dim id = CInt(Deger("INSERT INTO FUARDB..TFUARFIS (FIRMAADI,TARIH) VALUES (@p0,@p1) SELECT SCOPE_IDENTITY()", Yeni("Firma"), Now))
        Using kutu As New Kutular()
            ' sil deletes the meeting after the list loaded, so the double click asks for an ID
            ' that is no longer in the table.
            Using frm = ListedenAc(id, sil:=True)
                Assert.Equal("Belirtilen ID'ye ait fuar kaydı bulunamadı!", kutu.Son)
                ' The form does not take on the missing ID.
                Assert.NotEqual(id.ToString, frm.txtId.Text)
            End Using
        End Using
    End Sub
End Class
