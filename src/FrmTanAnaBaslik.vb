' Maintains the rows of the TFUARTANANABASLIK table in the database named by SirketName. Liste
' fills the grid ordered by SIRANO, double-clicking a row copies it into the edit fields, Save
' inserts a new row or updates the one whose ID is shown, and Delete removes by that ID. Every
' query goes through the one shared connection Baglan, and each method closes it first if it was
' left open before reopening. The Bekle flag records unsaved edits, and the New and Close prompts
' check it. After a save or delete, Liste reloads the grid and Yeni resets the fields with the
' next free SIRANO.
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Views
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Public Class FrmTanAnaBaslik
    ''' <summary>
    ''' True once any edit field changes after the last load or reset; only then do New and closing
    ''' ask for confirmation.
    ''' </summary>
    Dim Bekle As Boolean = False
    ''' <summary>
    ''' Single connection shared by every method, built once from
    ''' Command.Connection.ConnectionString when the form is created.
    ''' </summary>
    Dim Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public komut As New SqlCommand
    Public Msg As New ObredexCommon.Obredex.Editors.Messages
    Public Sub New()

        ' Bu çağrı, Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()
        ' InitializeComponent() çağrısından sonra Sub Yeni()'den sonra yerleşim eklenir.
        Liste()
        Dim sr As New SaveRestore(LayoutPath, KulKod)
        sr.EventObject(GridViewAnaBaslik, Me.Name)

        Dim obredex As New ObredexCommon.Obredex.Views.Grid(GridViewAnaBaslik)
        obredex.ListeAyar(50, True)

        GridViewAnaBaslik.ClearColumnsFilter()
    End Sub

    Private Sub FrmTanAnaBaslik_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub
    Public Sub Liste()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            ' AKTIF2 adds a bit-typed copy of AKTIF next to the raw column, so AKTIF itself stays
            ' available as a number for the double-click load.
            komut.CommandText = "SELECT *,CAST(AKTIF AS BIT) AS AKTIF2 FROM " & SirketName & "..TFUARTANANABASLIK WITH(NOLOCK) ORDER BY SIRANO"
            Dim da As New SqlDataAdapter(komut)
            Dim dt As New DataTable
            da.Fill(dt)
            ' Each call binds a fresh DataTable, replacing the previous rows.
            GridControl1.DataSource = dt
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Public Sub Yeni()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            ' The next order number is the highest SIRANO plus one, for example 7 gives 8; on an
            ' empty table ISNULL turns the missing maximum into 0, giving 1.
            komut.CommandText = "SELECT ISNULL(MAX(SIRANO),0)+1 FROM " & SirketName & "..TFUARTANANABASLIK"
            Dim sayi As Integer = komut.ExecuteScalar
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            txtId.Text = ""
            txtBaslikAdi.Text = ""
            txtSiraNo.Text = sayi
            chkAktif.Checked = True
            ' This must come after the field assignments, because each assignment fires the change
            ' handler, which sets Bekle to True.
            Bekle = False
            GridViewAnaBaslik.FocusedRowHandle = 0
            GridViewAnaBaslik.ClearColumnsFilter()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try
            GridViewAnaBaslik.FocusedRowHandle = 0
            GridViewAnaBaslik.ClearColumnsFilter()
            GridViewAnaBaslik.Focus()
            If txtBaslikAdi.Text = "" Then
                Msg.Mesaj("Lütfen Başlık Adı Giriniz ...", True)
                txtBaslikAdi.Focus()
                Exit Sub
            End If

            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then
            Else
                Exit Sub
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            Dim yenisayi As Integer = 0

            ' An empty ID means the fields hold a new record, so it is inserted; otherwise the row
            ' with that ID is updated.
            If txtId.Text.Trim = "" Then

                ' A blank order number becomes 0 and is then replaced by max+1; non-numeric text
                ' makes CInt throw, which the Catch below reports after closing the connection.
                Dim sno As Integer = If(txtSiraNo.Text.Trim = "", 0, CInt(txtSiraNo.Text.Trim))
                If (sno = 0) Then
                    komut.CommandText = "SELECT ISNULL(MAX(SIRANO),0)+1 FROM " & SirketName & "..TFUARTANANABASLIK"
                    sno = komut.ExecuteScalar
                End If
                komut.CommandText = "INSERT INTO " & SirketName & "..TFUARTANANABASLIK (BASLIKADI,SIRANO,AKTIF) VALUES(@BASLIKADI,@SIRANO,@AKTIF)"
                komut.Parameters.AddWithValue("@BASLIKADI", txtBaslikAdi.Text.Trim)
                komut.Parameters.AddWithValue("@SIRANO", sno)
                ' The checkbox is stored as 1 or 0.
                komut.Parameters.AddWithValue("@AKTIF", If(chkAktif.Checked = True, 1, 0))
                komut.ExecuteNonQuery()

            Else

                komut.CommandText = "UPDATE " & SirketName & "..TFUARTANANABASLIK SET " &
                                    "BASLIKADI=@BASLIKADI," &
                                    "AKTIF=@AKTIF," &
                                    "SIRANO=@SIRANO WHERE ID=@ID"
                komut.Parameters.AddWithValue("@BASLIKADI", txtBaslikAdi.Text.Trim)
                komut.Parameters.AddWithValue("@AKTIF", If(chkAktif.Checked = True, 1, 0))
                ' Unlike the insert, SIRANO and ID are sent as trimmed text, not as integers.
                komut.Parameters.AddWithValue("@SIRANO", txtSiraNo.Text.Trim)
                komut.Parameters.AddWithValue("@ID", txtId.Text.Trim)
                komut.ExecuteNonQuery()
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)
            ' Writing 0 counts as "no record" in txtId_TextChanged, so Delete is disabled until
            ' Yeni clears the field.
            txtId.Text = yenisayi
            ' The grid is reloaded before Yeni so that Yeni's focus on row 0 applies to the
            ' refreshed data.
            Liste()
            Bekle = False
            Yeni()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeni_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            If Bekle = True Then
                ' The prompt appears only when there are unsaved edits; cancelling keeps the
                ' current fields.
                If Msg.Sor(Msg.AskNew, True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
            Yeni()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GroupControl2_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl2.CustomButtonClick
        Try
            Dim exp As ObredexForms.FrmExport = New ObredexForms.FrmExport(GridViewAnaBaslik, "Ana Başlık Listesi")
            exp.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            ' The fields are filled from this grid row, not from the reader; the query only
            ' confirms that the ID still exists in the table.
            Dim dr As DataRow = GridViewAnaBaslik.GetDataRow(GridViewAnaBaslik.FocusedRowHandle)

            komut.CommandText = "SELECT * FROM " & SirketName & "..TFUARTANANABASLIK WITH(NOLOCK) WHERE ID=@ID"
            komut.Parameters.AddWithValue("@ID", GridViewAnaBaslik.GetFocusedRowCellValue("ID").ToString.Trim)
            Dim oku As SqlDataReader = komut.ExecuteReader
            If oku.Read Then
                ' Setting the ID fires txtId_TextChanged, which enables Delete for a nonzero ID.
                txtId.Text = dr("ID")
                txtBaslikAdi.Text = dr("BASLIKADI")
                txtSiraNo.Text = dr("SIRANO")
                ' A NULL AKTIF leaves the box unchecked; only the value 1 checks it.
                chkAktif.Checked = Not IsDBNull(dr("AKTIF")) AndAlso CInt(dr("AKTIF")) = 1
                oku.Close()
            Else
                oku.Close()
                ' The row is no longer in the table, so Delete is turned off for it.
                btnSil.Enabled = False
                Msg.Mesaj("Kayıt Bulunamadı", True)
            End If
            Bekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtId_TextChanged(sender As Object, e As EventArgs) Handles txtId.TextChanged
        Try
            ' "0" is treated like an empty ID, matching the value the save handler writes before
            ' resetting.
            If txtId.Text = "" Or txtId.Text = "0" Then
                btnSil.Enabled = False
            Else
                btnSil.Enabled = True
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnSil_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            If txtId.Text.Trim = "" Then
                Msg.Mesaj("Silinecek Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan

            ' The connection is already open at this point, so cancelling must close it before
            ' leaving.
            If Msg.Sor(Msg.AskDelete, True) = DialogResult.OK Then
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            komut.CommandText = "DELETE FROM " & SirketName & "..TFUARTANANABASLIK WHERE ID =@ID"
            komut.Parameters.AddWithValue("@ID", txtId.Text.Trim)
            komut.ExecuteNonQuery()
            Msg.Mesaj(Msg.Deleted, False)
            ' Liste closes and reopens Baglan itself, so the close below finds it already closed
            ' when Liste succeeds.
            Liste()
            Yeni()
            Bekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try


    End Sub

    Private Sub FrmTanAnaBaslik_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing is cancelled only when there are unsaved edits and the user declines the
            ' prompt.
            If Bekle = True Then
                If Msg.Sor(Msg.AskCloseSave, True) = DialogResult.OK Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the title box, the order-number box and the active checkbox, so any edit
    ''' to them marks the form as changed.
    ''' </summary>
    Private Sub txtBaslikAdi_TextChanged(sender As Object, e As EventArgs) Handles txtBaslikAdi.TextChanged, txtSiraNo.TextChanged, chkAktif.CheckedChanged
        Try
            Bekle = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
