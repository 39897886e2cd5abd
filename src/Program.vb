''' <summary>
''' The start: reads the settings into ObredexCommon.Islemler and shows the menu. Sign-in is not
''' rebuilt, so the settings name the user.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        AyarlariOku()
        Application.Run(New FrmMenu)
    End Sub

    Public Sub AyarlariOku()
        Dim ayar = System.Configuration.ConfigurationManager.AppSettings
        ObredexCommon.Islemler.Command = New SqlClient.SqlCommand With {
            .Connection = New SqlClient.SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("Sirket").ConnectionString)}
        ObredexCommon.Islemler.SirketName = ayar("SirketName")
        ObredexCommon.Islemler.MasterName = ayar("MasterName")
        ObredexCommon.Islemler.KulKod = ayar("KulKod")
        ObredexCommon.Islemler.KulAdi = ayar("KulAdi")
        ObredexCommon.Islemler.KulInfo.KULKISITKOD = ayar("KulKisitKod")
        ObredexCommon.Islemler.LayoutPath = ayar("LayoutPath")
        ObredexCommon.Islemler.Path.FuarDocumentPath = ayar("FuarDocumentPath")
        ObredexCommon.Islemler.ApplicationName = ayar("ApplicationName")
    End Sub
End Module
