' Stands in for the maker's shared library "Obredex" (ObredexCommon.Obredex.Data.PrileZo): the fair models and their save.
Namespace ObredexCommon.Obredex.Data.PrileZo.Models
    Public Class ModelFuar
        Public Class TFUARTANANABASLIK
            Public Property ID As Integer
            Public Property BASLIKADI As String
            Public Property TFUARTANALTBASLIK As List(Of ModelFuar.TFUARTANALTBASLIK)
        End Class

        Public Class TFUARTANALTBASLIK
            Public Property ID As Integer
            Public Property ANABASLIKID As Integer
            Public Property BASLIKADI As String
            Public Property SECENEKTIPI As Integer
            Public Property TFUARTANICERIK As List(Of ModelFuar.TFUARTANICERIK)
        End Class

        Public Class TFUARTANICERIK
            Public Property ID As Integer
            Public Property ALTBASLIKID As Integer
            Public Property ICERIKADI As String
        End Class

        Public Class TFUARFIS
            Public Property ID As Integer
            Public Property FUARADI As String
            Public Property GORUSMEYAPAN As String
            Public Property TARIH As Date
            Public Property FIRMAADI As String
            Public Property ULKE As String
            Public Property ADSOYAD As String
            Public Property UNVAN As String
            Public Property MAIL As String
            Public Property TELEFON As String
            Public Property ONCELIK As String
            Public Property ZIYARETCITIPI As String
            Public Property AKTIVITETIPI As String
            Public Property KARTVIZITARKA As String
            Public Property KARTVIZITON As String
            Public Property KARTVIZITPATH As String
            Public Property NOTLAR As String
            Public Property WEB As String
            Public Property TFUARHAREKET As List(Of ModelFuar.TFUARHAR)
        End Class

        Public Class TFUARHAR
            Public Property ANABASLIKID As Integer
            Public Property ALTBASLIKID As Integer
            Public Property DEGER As String
        End Class
    End Class
End Namespace

Namespace ObredexCommon.Obredex.Data.PrileZo.Manage
    Public Class ManageFuar
        Public Class ResultFuar
            Public Property RefNo As Integer
        End Class

        Private ReadOnly Cmd As SqlClient.SqlCommand
        Private ReadOnly Sirket As String

        Public Sub New(command As SqlClient.SqlCommand, sirketName As String)
            Cmd = command
            Sirket = sirketName
        End Sub

        ''' <summary>Inserts (ID 0) or updates each meeting and replaces its answers, in one transaction on the open connection.</summary>
        Public Function FuarKayitOlustur(list As List(Of Models.ModelFuar.TFUARFIS)) As List(Of ResultFuar)
            Dim sonuc As New List(Of ResultFuar)
            Dim tran = Cmd.Connection.BeginTransaction()
            Cmd.Transaction = tran
            Try
                For Each f In list
                    Cmd.Parameters.Clear()
                    P("@FUARADI", f.FUARADI) : P("@GORUSMEYAPAN", f.GORUSMEYAPAN)
                    P("@TARIH", If(f.TARIH = Date.MinValue, Nothing, CObj(f.TARIH)))
                    P("@FIRMAADI", f.FIRMAADI) : P("@ULKE", f.ULKE) : P("@ADSOYAD", f.ADSOYAD)
                    P("@UNVAN", f.UNVAN) : P("@MAIL", f.MAIL) : P("@TELEFON", f.TELEFON)
                    P("@ONCELIK", f.ONCELIK) : P("@ZIYARETCITIPI", f.ZIYARETCITIPI) : P("@AKTIVITETIPI", f.AKTIVITETIPI)
                    P("@KARTVIZITARKA", f.KARTVIZITARKA) : P("@KARTVIZITON", f.KARTVIZITON) : P("@KARTVIZITPATH", f.KARTVIZITPATH)
                    P("@NOTLAR", f.NOTLAR) : P("@WEB", f.WEB)
                    Dim id As Integer = f.ID
                    If id = 0 Then
                        Cmd.CommandText = "INSERT INTO " & Sirket & "..TFUARFIS (FUARADI,GORUSMEYAPAN,TARIH,FIRMAADI,ULKE,ADSOYAD,UNVAN,MAIL,TELEFON,ONCELIK,ZIYARETCITIPI,AKTIVITETIPI,KARTVIZITARKA,KARTVIZITON,KARTVIZITPATH,NOTLAR,WEB) " &
                            "VALUES (@FUARADI,@GORUSMEYAPAN,@TARIH,@FIRMAADI,@ULKE,@ADSOYAD,@UNVAN,@MAIL,@TELEFON,@ONCELIK,@ZIYARETCITIPI,@AKTIVITETIPI,@KARTVIZITARKA,@KARTVIZITON,@KARTVIZITPATH,@NOTLAR,@WEB) SELECT SCOPE_IDENTITY()"
                        id = System.Convert.ToInt32(Cmd.ExecuteScalar())
                    Else
                        P("@ID", id)
                        Cmd.CommandText = "UPDATE " & Sirket & "..TFUARFIS SET FUARADI=@FUARADI,GORUSMEYAPAN=@GORUSMEYAPAN,TARIH=@TARIH,FIRMAADI=@FIRMAADI,ULKE=@ULKE,ADSOYAD=@ADSOYAD,UNVAN=@UNVAN," &
                            "MAIL=@MAIL,TELEFON=@TELEFON,ONCELIK=@ONCELIK,ZIYARETCITIPI=@ZIYARETCITIPI,AKTIVITETIPI=@AKTIVITETIPI,KARTVIZITARKA=@KARTVIZITARKA,KARTVIZITON=@KARTVIZITON," &
                            "KARTVIZITPATH=@KARTVIZITPATH,NOTLAR=@NOTLAR,WEB=@WEB WHERE ID=@ID"
                        Cmd.ExecuteNonQuery()
                    End If

                    Cmd.Parameters.Clear()
                    P("@FISID", id)
                    Cmd.CommandText = "DELETE FROM " & Sirket & "..TFUARHAR WHERE FISID=@FISID"
                    Cmd.ExecuteNonQuery()
                    If f.TFUARHAREKET IsNot Nothing Then
                        Cmd.CommandText = "INSERT INTO " & Sirket & "..TFUARHAR (FISID,ANABASLIKID,ALTBASLIKID,DEGER) VALUES (@FISID,@ANABASLIKID,@ALTBASLIKID,@DEGER)"
                        For Each h In f.TFUARHAREKET
                            Cmd.Parameters.Clear()
                            P("@FISID", id) : P("@ANABASLIKID", h.ANABASLIKID) : P("@ALTBASLIKID", h.ALTBASLIKID) : P("@DEGER", h.DEGER)
                            Cmd.ExecuteNonQuery()
                        Next
                    End If
                    sonuc.Add(New ResultFuar With {.RefNo = id})
                Next
                tran.Commit()
                Return sonuc
            Catch
                Try
                    tran.Rollback()
                Catch
                End Try
                Throw
            Finally
                Cmd.Transaction = Nothing
                Cmd.Parameters.Clear()
            End Try
        End Function

        Private Sub P(name As String, value As Object)
            Cmd.Parameters.AddWithValue(name, If(value, DBNull.Value))
        End Sub
    End Class
End Namespace
