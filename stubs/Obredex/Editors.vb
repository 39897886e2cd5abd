' Stands in for the maker's shared library "Obredex" (ObredexCommon.Obredex.Editors): message boxes and grid layout save/restore.
Namespace ObredexCommon.Obredex.Editors
    Public Class Messages
        Private ReadOnly Baslik As String
        Public ReadOnly AskSave As String = "Kaydetmek istediğinize emin misiniz?"
        Public ReadOnly Saved As String = "Kayıt işlemi tamamlandı."
        Public ReadOnly AskNew As String = "Kaydedilmemiş değişiklikler var. Yeni kayda geçmek istediğinize emin misiniz?"
        Public ReadOnly AskDelete As String = "Kaydı silmek istediğinize emin misiniz?"
        Public ReadOnly Deleted As String = "Kayıt silindi."
        Public ReadOnly AskClose As String = "Kaydedilmemiş değişiklikler var. Kapatmak istediğinize emin misiniz?"
        Public ReadOnly AskCloseSave As String = "Değişiklikler kaydedilmedi. Kaydetmeden kapatmak istediğinize emin misiniz?"

        Public Sub New()
            Me.New(ObredexCommon.Islemler.ApplicationName)
        End Sub

        Public Sub New(applicationName As String)
            Baslik = If(applicationName, "")
        End Sub

        Public Sub Hata(ex As Exception)
            Hata(ex.Message)
        End Sub

        Public Sub Hata(text As String)
            MessageBox.Show(text, Baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Sub Mesaj(text As String, warning As Boolean)
            MessageBox.Show(text, Baslik, MessageBoxButtons.OK, If(warning, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub

        Public Function Sor(text As String, warning As Boolean) As DialogResult
            Return MessageBox.Show(text, Baslik, MessageBoxButtons.OKCancel, If(warning, MessageBoxIcon.Warning, MessageBoxIcon.Question))
        End Function
    End Class

    ''' <summary>Keeps a view's layout per user, form and view: restored when the form is first shown, saved when it closes.</summary>
    Public Class SaveRestore
        Private ReadOnly Klasor As String
        Private ReadOnly Kullanici As String

        Public Sub New(layoutPath As String, kulKod As String)
            Klasor = layoutPath
            Kullanici = kulKod
            If Not String.IsNullOrEmpty(Klasor) Then System.IO.Directory.CreateDirectory(Klasor)
        End Sub

        Public Sub EventObject(view As DevExpress.XtraGrid.Views.Grid.GridView, formName As String)
            Dim dosya As String = System.IO.Path.Combine(Klasor, Kullanici & "_" & formName & "_" & view.Name & ".xml")
            Bagla(view.GridControl.FindForm(), view, dosya)
        End Sub

        Private Sub Bagla(frm As Form, view As DevExpress.XtraGrid.Views.Grid.GridView, dosya As String)
            AddHandler frm.Shown, Sub(s As Object, e As EventArgs)
                                      Try
                                          If System.IO.File.Exists(dosya) Then view.RestoreLayoutFromXml(dosya)
                                      Catch ex As Exception
                                      End Try
                                  End Sub
            AddHandler frm.FormClosed, Sub(s As Object, e As FormClosedEventArgs)
                                           Try
                                               System.IO.Directory.CreateDirectory(Klasor)
                                               view.SaveLayoutToXml(dosya)
                                           Catch ex As Exception
                                           End Try
                                       End Sub
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Views
    ''' <summary>The lists' common look: row indicator width and row numbers.</summary>
    Public Class Grid
        Private ReadOnly View As DevExpress.XtraGrid.Views.Grid.GridView

        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.View = view
        End Sub

        Public Sub ListeAyar(width As Integer, numbers As Boolean)
            View.OptionsView.ShowIndicator = True
            View.IndicatorWidth = width
            If numbers Then AddHandler View.CustomDrawRowIndicator, AddressOf SiraNo
        End Sub

        Private Sub SiraNo(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs)
            If e.Info.IsRowIndicator AndAlso e.RowHandle >= 0 Then e.Info.DisplayText = (e.RowHandle + 1).ToString
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex
    Public Class Convert
        ''' <summary>A row per enum member: ID (its value), NAME (its Description, else its name).</summary>
        Public Function EnumToDatatable(type As Type) As System.Data.DataTable
            Dim dt As New System.Data.DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("NAME", GetType(String))
            For Each f As Reflection.FieldInfo In type.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
                Dim d = CType(Attribute.GetCustomAttribute(f, GetType(ComponentModel.DescriptionAttribute)), ComponentModel.DescriptionAttribute)
                dt.Rows.Add(System.Convert.ToInt32(f.GetValue(Nothing)), If(d Is Nothing, f.Name, d.Description))
            Next
            Return dt
        End Function

        ''' <summary>The date in text as database date text, yyyyMMdd ("" when empty or not a date).</summary>
        Public Function DateToSting(text As String) As String
            Dim d As Date
            If String.IsNullOrWhiteSpace(text) Then Return ""
            If Date.TryParse(text, d) OrElse Date.TryParse(text, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then
                Return d.ToString("yyyyMMdd")
            End If
            Return ""
        End Function
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Enums
    Public Enum Moduller
        Satis = 1
        Cari = 2
        SatinAlma = 41
    End Enum

    Public Enum KaydiAcanFad
        SatisKart_Acma = 1
    End Enum

    Public Enum KaydiTutanFad
        Fuar_PotDonusum = 1
    End Enum
End Namespace
