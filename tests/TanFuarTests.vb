Public Class TanFuarTests
    Inherits EkranTesti

    ' Job 2: a new fair is inserted, its ID shown, and it lands in the list.
    <Fact>
    Public Sub Kaydet_YeniFuariEklerVeListeler()
        Dim ad = Yeni("Fuar")
        Using frm = Ac(New TorvaRex.FrmTanFuar), kutu As New Kutular()
            frm.txtBasTar.EditValue = #12/1/2026#
            frm.txtBitTar.EditValue = #12/3/2026#
            frm.txtFuarAdi.Text = ad
            frm.txtUlke.Text = "Türkiye"
            frm.txtIl.Text = "İzmir"
            Tikla(frm, "Kaydet")
            Dim id = CInt(Deger("SELECT ID FROM FUARDB..TFUARTAN WHERE ADI=@p0", ad))
            Assert.Equal(id.ToString, frm.txtID.Text)
            Assert.True(Satir(frm.GridViewFuar, "ADI", ad) >= 0)
        End Using
    End Sub
End Class
