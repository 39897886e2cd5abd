''' <summary>
''' Checks behaviour that the definition screens share. Each saves its grid layout for the user on
''' close and restores it on open. A cancelled question or a bad value ends in a message without
''' changing the data. The layout test loops over three forms and undoes its own changes in each
''' pass, so later runs find the layout as it was.
''' </summary>
Public Class OrtakTests
    Inherits EkranTesti

    ' Each definition screen's grid layout (column width, visibility) is saved for the user when
    ' the form closes and restored when it opens again.
    <Fact>
    Public Sub Yerlesim_KapanistaSaklanirAcilistaGeriGelir()
        ' Factories rather than instances, because each form is opened twice.
        For Each olustur In New Func(Of Form)() {Function() New TorvaRex.FrmTanAnaBaslik, Function() New TorvaRex.FrmTanFuar, Function() New TorvaRex.FrmTanAltBaslik}
            Dim frm = Ac(olustur())
            Dim v = DirectCast(Tum(frm).OfType(Of DevExpress.XtraGrid.GridControl).First().MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' The first visible column is widened and the last one hidden.
            Dim genis = v.VisibleColumns(0), gizli = v.VisibleColumns.Last()
            Dim genislik = genis.Width, sira = gizli.VisibleIndex
            genis.Width = genislik + 37
            gizli.Visible = False
            frm.Close()
            frm = Ac(olustur())
            ' kolon reads v when it is called, and v is reassigned on the next line, so its
            ' lookups hit the reopened form's grid.
            Dim kolon = Function(ad As String) v.Columns.First(Function(c) c.Name = ad)
            v = DirectCast(Tum(frm).OfType(Of DevExpress.XtraGrid.GridControl).First().MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(genislik + 37, kolon(genis.Name).Width)
            Assert.False(kolon(gizli.Name).Visible, frm.Name)
            ' The old width and position are restored, and the following Close saves them back.
            kolon(genis.Name).Width = genislik
            kolon(gizli.Name).VisibleIndex = sira
            frm.Close()
        Next
    End Sub

    ' Errors reach the user as a message; a question answered Cancel stops the action.
    <Fact>
    Public Sub Mesajlar_HataBildirilirIptalIslemiDurdurur()
        Dim ad = Yeni("Fuar"), ana = Yeni("Ana"), msg As New ObredexCommon.Obredex.Editors.Messages()
        Calistir("INSERT INTO FUARDB..TFUARTAN (BASTAR,BITTAR,ADI,ORGANIZATOR,KONU,ULKE,IL,STAND,YER,ADRES,WEBSITE,VARSAYILAN) " &
                 "VALUES ('20261201','20261203',@p0,'','','Türkiye','İzmir','','','','',0)", ad)
        ' The two Cancels answer the save and delete questions, in that order.
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular(DialogResult.Cancel, DialogResult.Cancel)
            CiftTikla(frm.GridControl1, Satir(frm.GridViewFuar, "ADI", ad))
            frm.txtIl.Text = "Ankara"
            Tikla(frm, "Kaydet")
            Tikla(frm, "Sil")
            Assert.Equal({msg.AskSave, msg.AskDelete}, kutu.Metinler)
            ' IL is still İzmir: the edit to Ankara was never saved and the row was not deleted.
            Assert.Equal("İzmir", Deger("SELECT IL FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad))
        End Using
        Using frm = Ac(New TorvaRex.FrmTanAnaBaslik), kutu As New Kutular()
            frm.txtBaslikAdi.Text = ana
            ' A non-numeric order number: after the save question, the second message quotes 'abc'
            ' and no heading is written.
            frm.txtSiraNo.Text = "abc"
            Tikla(frm, "Kaydet")
            Assert.Equal(2, kutu.Metinler.Count)
            Assert.Contains("abc", kutu.Son)
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM FUARDB..TFUARTANANABASLIK WHERE BASLIKADI=@p0", ana)))
            frm.Close()
        End Using
    End Sub
End Class
