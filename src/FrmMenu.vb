''' <summary>
''' The start's menu: one button per screen.
''' </summary>
Public Class FrmMenu
    Inherits Form

    Public Sub New()
        Text = ObredexCommon.Islemler.ApplicationName
        StartPosition = FormStartPosition.CenterScreen
        ' Room for five buttons at a 44 px pitch plus 8 px: the last one starts at 8 + 4 * 44 =
        ' 184 and, being 36 tall, ends 8 px above 228.
        ClientSize = New Size(280, 5 * 44 + 8)
        Ekle("Fuar Tanımları", Sub() Call New FrmTanFuar().Show())
        Ekle("Ana Başlık Tanımları", Sub() Call New FrmTanAnaBaslik().Show())
        Ekle("Alt Başlık Tanımları", Sub() Call New FrmTanAltBaslik().Show())
        Ekle("Yeni Fuar Görüşmesi", Sub()
                                        Dim frm As New FrmFuar()
                                        frm.Yeni()
                                        frm.Show()
                                    End Sub)
        Ekle("Fuar Görüşme Listesi", Sub() Call New FrmFuarList().Show())
    End Sub

    Private Sub Ekle(metin As String, ac As Action)
        ' Controls.Count before the Add gives the row, so buttons stack in call order; the third
        ' (Count 2) sits at 8 + 2 * 44 = 96.
        Dim btn As New Button With {.Text = metin, .Bounds = New Rectangle(8, 8 + Controls.Count * 44, 264, 36)}
        AddHandler btn.Click, Sub() ac()
        Controls.Add(btn)
    End Sub
End Class
