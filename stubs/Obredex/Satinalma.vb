' Stands in for the maker's shared library "Obredex" (ObredexCommon.Obredex Eta/TTech data and Kisit): prospect cards, addresses and user restrictions.
Namespace ObredexCommon.Obredex.Data.Eta.Models
    Public Class ModelCariGrup
        Public Class ADRESLER
            Public Property ADRITEMNO As Integer
            Public Property ADRTIP As Integer
            Public Property ADRMODUL As Integer
            Public Property ADRULKE As String
            Public Property ADREMAIL1 As String
            Public Property ADRTEL1 As String
            Public Property ADRYETKILI As String
        End Class
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Data.TTech.Models
    Public Class ModelSatinalmaGrup
        Public Class SATKART
            Public Property SATKOD As String
            Public Property SATUNVAN As String
            Public Property SATYETKILI As String
            Public Property SATYAZADRNO As Integer
            Public Property SATFATADRNO As Integer
            Public Property SATIRSADRNO As Integer
            Public Property SATACIK5 As String
            Public Property SATCALFLAG As Integer
            Public Property LISTADRESLER As List(Of ObredexCommon.Obredex.Data.Eta.Models.ModelCariGrup.ADRESLER)
        End Class
    End Class

    ''' <summary>The user a purchasing request runs for.</summary>
    Public Class ISatinAlma
        Public Property KulKod As String
        Public Property KulAdi As String

        Public Sub New(kulKod As String, kulAdi As String)
            Me.KulKod = kulKod
            Me.KulAdi = kulAdi
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Data.TTech.Manage
    Public Class ManegeSatinalma
        Private ReadOnly Cmd As SqlClient.SqlCommand
        Private ReadOnly Master As String
        Private ReadOnly Kullanici As String
        Private ReadOnly Istek As Models.ISatinAlma
        Private ReadOnly Sirket As String

        Public Sub New(command As SqlClient.SqlCommand, masterName As String, kulKod As String, request As Models.ISatinAlma, sirketName As String)
            Cmd = command
            Master = masterName
            Kullanici = kulKod
            Istek = request
            Sirket = sirketName
        End Sub

        ''' <summary>Inserts each prospect card with its addresses and logs its code in SIRKETLOG, on the command's open connection.</summary>
        Public Sub InsertPotansiyel(list As List(Of Models.ModelSatinalmaGrup.SATKART))
            For Each s In list
                Cmd.Parameters.Clear()
                P("@SATKOD", s.SATKOD) : P("@SATUNVAN", s.SATUNVAN) : P("@SATYETKILI", s.SATYETKILI)
                P("@SATYAZADRNO", s.SATYAZADRNO) : P("@SATFATADRNO", s.SATFATADRNO) : P("@SATIRSADRNO", s.SATIRSADRNO)
                P("@SATACIK5", s.SATACIK5) : P("@SATCALFLAG", s.SATCALFLAG)
                Cmd.CommandText = "INSERT INTO " & Sirket & "..SATKART (SATKOD,SATUNVAN,SATYETKILI,SATYAZADRNO,SATFATADRNO,SATIRSADRNO,SATACIK5,SATCALFLAG) " &
                    "VALUES (@SATKOD,@SATUNVAN,@SATYETKILI,@SATYAZADRNO,@SATFATADRNO,@SATIRSADRNO,@SATACIK5,@SATCALFLAG)"
                Cmd.ExecuteNonQuery()

                If s.LISTADRESLER IsNot Nothing Then
                    For Each a In s.LISTADRESLER
                        Cmd.Parameters.Clear()
                        P("@ADRKOD1", s.SATKOD) : P("@ADRITEMNO", a.ADRITEMNO) : P("@ADRTIP", a.ADRTIP) : P("@ADRMODUL", a.ADRMODUL)
                        P("@ADRULKE", a.ADRULKE) : P("@ADREMAIL1", a.ADREMAIL1) : P("@ADRTEL1", a.ADRTEL1) : P("@ADRYETKILI", a.ADRYETKILI)
                        Cmd.CommandText = "INSERT INTO " & Sirket & "..ADRESLER (ADRKOD1,ADRITEMNO,ADRTIP,ADRMODUL,ADRULKE,ADREMAIL1,ADRTEL1,ADRYETKILI) " &
                            "VALUES (@ADRKOD1,@ADRITEMNO,@ADRTIP,@ADRMODUL,@ADRULKE,@ADREMAIL1,@ADRTEL1,@ADRYETKILI)"
                        Cmd.ExecuteNonQuery()
                    Next
                End If

                Cmd.Parameters.Clear()
                P("@KOD", s.SATKOD)
                P("@MODUL", CInt(Enums.Moduller.SatinAlma) + CInt(Enums.Moduller.Cari))
                P("@KONU", CInt(Enums.KaydiAcanFad.SatisKart_Acma))
                P("@TIP", CInt(Enums.KaydiTutanFad.Fuar_PotDonusum))
                P("@TAR", Now)
                P("@KUL", If(Istek IsNot Nothing AndAlso Not String.IsNullOrEmpty(Istek.KulKod), Istek.KulKod, Kullanici))
                Cmd.CommandText = "INSERT INTO " & Sirket & "..SIRKETLOG (SIRLOGKYTKODU,SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGILKTAR,SIRLOGKULKOD) VALUES (@KOD,@MODUL,@KONU,@TIP,@TAR,@KUL)"
                Cmd.ExecuteNonQuery()
            Next
            Cmd.Parameters.Clear()
        End Sub

        Private Sub P(name As String, value As Object)
            Cmd.Parameters.AddWithValue(name, If(value, DBNull.Value))
        End Sub
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Kisit
    ''' <summary>The user's restriction conditions, stored per code, module and kind in the master database.</summary>
    Public Class Controls
        Private ReadOnly KisitKod As String
        Private ReadOnly Cmd As SqlClient.SqlCommand

        Public Sub New(kisitKod As String, command As SqlClient.SqlCommand)
            Me.KisitKod = kisitKod
            Cmd = command
        End Sub

        ''' <summary>"" without a restriction, else "AND (condition)".</summary>
        Public Function ModulKontrol(modul As Integer, tip As Integer) As String
            If String.IsNullOrWhiteSpace(KisitKod) Then Return ""
            Using con As New SqlClient.SqlConnection(Cmd.Connection.ConnectionString)
                con.Open()
                Using c As New SqlClient.SqlCommand("SELECT TOP 1 KOSUL FROM " & ObredexCommon.Islemler.MasterName & "..TKISIT WHERE KISITKOD=@KISITKOD AND MODUL=@MODUL AND TIP=@TIP", con)
                    c.Parameters.AddWithValue("@KISITKOD", KisitKod.Trim)
                    c.Parameters.AddWithValue("@MODUL", modul)
                    c.Parameters.AddWithValue("@TIP", tip)
                    Dim kosul = c.ExecuteScalar()
                    If kosul Is Nothing OrElse kosul Is DBNull.Value OrElse kosul.ToString.Trim = "" Then Return ""
                    Return "AND (" & kosul.ToString & ")"
                End Using
            End Using
        End Function
    End Class
End Namespace
