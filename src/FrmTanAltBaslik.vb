' Maintains rows of TFUARTANALTBASLIK. Each row points through ANABASLIKID to an active
' TFUARTANANABASLIK row and owns an ordered list of option rows in TFUARTANICERIK. On load the
' grid is filled by Liste and the parent lookup by AnaBaslikDoldur; double-clicking a grid row
' copies that record into the editors through Eski, and the save button writes the row and its
' options in one transaction. Every database method shares the Baglan connection, closing it if
' open and reopening it first. The Bekle flag records unsaved edits and decides whether New and
' closing ask for confirmation.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports ObredexCommon
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Public Class FrmTanAltBaslik
    Dim SeciliID As Integer = -1, KALGRUPTIP As String = "", EklenenID As Integer = -1
    Dim KaliteGrupID As String = "", KaliteGrupRefno As String = "", KaliteGrup As String = "", KaliteGrupAnaAcik As String = ""
    ''' <summary>
    ''' One connection serves every query on the form, so each method first closes it if an earlier
    ''' call left it open, then opens it again.
    ''' </summary>
    Private Baglan As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    Private Msg As New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName)
    Private Lay As New ObredexCommon.Obredex.Editors.SaveRestore(ObredexCommon.Islemler.LayoutPath, ObredexCommon.Islemler.KulKod)
    ''' <summary>
    ''' True once an editor changes after the last load, save, delete or New; btnYeni and
    ''' FormClosing only ask for confirmation while it is True.
    ''' </summary>
    Dim Bekle As Boolean = False
    ''' <summary>
    ''' Starts as a plain Object, so both type checks in ItemAdd fail and it does nothing until a
    ''' ComboBoxEdit or RadioGroup is assigned here.
    ''' </summary>
    Dim Nesne As New Object
    Public Sub New()
        InitializeComponent()
        ' The enum is turned into a table; its ID column is what gets stored in SECENEKTIPI and
        ' its NAME column is what the editor shows.
        txtSecenekTur.Properties.DataSource = (New ObredexCommon.Obredex.Convert).EnumToDatatable(GetType(KaliteKontrolTipi))
        txtSecenekTur.Properties.ValueMember = "ID"
        txtSecenekTur.Properties.DisplayMember = "NAME"
    End Sub
    Private Sub txtListSecenek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtListSecenek.SelectedIndexChanged
        Try
            ' Re-syncs the target editor on every selection change; any exception is swallowed.
            ItemAdd()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub AnaBaslikDoldur()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            ' The company database name plus ".." runs the query against that database's default
            ' schema; only rows with AKTIF=1 can be chosen as a parent.
            Cmd.CommandText = "SELECT ID,BASLIKADI FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANANABASLIK WHERE AKTIF=1"
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter(Cmd)
            da.Fill(dt)

            txtAnaBaslik.Properties.DataSource = dt
            txtAnaBaslik.Properties.DisplayMember = "BASLIKADI"
            txtAnaBaslik.Properties.ValueMember = "ID"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the target's items from scratch on each call, so they always mirror txtListSecenek
    ''' in order. A ComboBoxEdit gets the raw list items; a RadioGroup gets one RadioGroupItem per
    ''' entry, with the text as its Description.
    ''' </summary>
    Public Sub ItemAdd()
        Try
            ' This is an exact type comparison, so a subclass of either editor matches neither
            ' branch.
            If Nesne.GetType() = GetType(DevExpress.XtraEditors.ComboBoxEdit) Then
                TryCast(Nesne, DevExpress.XtraEditors.ComboBoxEdit).Properties.Items.Clear()
                For i As Integer = 0 To txtListSecenek.Items.Count - 1
                    TryCast(Nesne, DevExpress.XtraEditors.ComboBoxEdit).Properties.Items.Add(txtListSecenek.Items(i))
                Next
            ElseIf Nesne.GetType() = GetType(DevExpress.XtraEditors.RadioGroup) Then
                TryCast(Nesne, DevExpress.XtraEditors.RadioGroup).Properties.Items.Clear()
                For i As Integer = 0 To txtListSecenek.Items.Count - 1
                    Dim rg As New RadioGroupItem
                    rg.Description = txtListSecenek.Items(i)
                    TryCast(Nesne, DevExpress.XtraEditors.RadioGroup).Properties.Items.Add(rg)
                Next
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub FrmTanAltBaslik_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The grid is configured and registered with the layout helper under this form's Name
            ' before any data is loaded; any failure in this handler is swallowed, so the form
            ' still opens.
            Dim G As New ObredexCommon.Obredex.Views.Grid(GridViewAltBaslik)
            G.ListeAyar(50, False)
            Dim Layt As New ObredexCommon.Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            Layt.EventObject(GridViewAltBaslik, Me.Name)
            Liste()
            AnaBaslikDoldur()
            ' Liste and AnaBaslikDoldur both leave Baglan open, so it is closed once here after
            ' both have run.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IcerikGetir()
        Try
            Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()

                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                cmd.CommandText = "SELECT * FROM " & ObredexCommon.Islemler.SirketName & "..TFUARTANICERIK"
                Dim dt As New DataTable
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)

            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtListSecenek_DoubleClick(sender As Object, e As EventArgs) Handles txtListSecenek.DoubleClick
        Try
            ' With nothing selected, SelectedIndex is -1 and RemoveAt throws; the empty Catch
            ' ignores that.
            txtListSecenek.Items.RemoveAt(txtListSecenek.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtSecenek_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSecenek.ButtonClick
        Try
            ' Blank or whitespace-only input is ignored, but duplicates are accepted; the box is
            ' cleared before the target editor is re-synced.
            If txtSecenek.Text.Trim <> "" Then
                txtListSecenek.Items.Add(txtSecenek.Text.Trim)
                txtSecenek.Text = ""
                ItemAdd()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the editors for a new record; an empty txtID makes the next save take the INSERT
    ''' path.
    ''' </summary>
    Public Sub yeni()
        Try
            txtID.Text = ""
            txtAnaBaslik.EditValue = Nothing
            txtAltBaslikAdi.Text = ""
            ' Nothing shows the editor's empty NullText, and Save refuses it as a missing type.
            txtSecenekTur.EditValue = Nothing
            txtSecenek.Text = ""
            ' New records default to active and not required.
            chkAktif.Checked = True
            chkZorunlu.Checked = False
            txtSiraNo.Text = ""
            txtListSecenek.Items.Clear()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Values 1 to 3 are stored in SECENEKTIPI, and Eski reads them back with CInt.
    ''' </summary>
    Public Enum KaliteKontrolTipi
        <Description("Seçmeli")>
        Secmeli = 1
        <Description("Metin")>
        Metin = 2
        <Description("Grup Radio Buton")>
        Radio = 3
    End Enum
    Public Sub Liste()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            ' The subquery adds each row's parent name as ANABASLIKADI; it is NULL when no
            ' TFUARTANANABASLIK row has that ID. WITH(NOLOCK) reads without taking shared locks.
            Cmd.CommandText = "SELECT (SELECT BASLIKADI FROM " & Islemler.SirketName & "..TFUARTANANABASLIK WHERE ID=ANABASLIKID) AS ANABASLIKADI,* 
                    FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANALTBASLIK WITH(NOLOCK)"
            Dim da As New SqlDataAdapter(Cmd)
            Dim Dt As New DataTable
            da.Fill(Dt)
            ' The grid is rebound to a fresh table on every call, so it shows exactly what the
            ' database holds after a save or delete.
            GridControl1.DataSource = Dt
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BtnKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnKaydet.ItemClick
        Try
            ' Only the parent and the type are checked here; an empty name or sequence text is
            ' passed on unchanged.
            If txtAnaBaslik.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Ana Başlık Adı Seçiniz ...", False)
                txtAnaBaslik.Focus()
                Return
            End If
            If txtSecenekTur.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Seçenek Tipi Seçiniz ...", False)
                txtSecenekTur.Focus()
                Return
            End If

            If Msg.Sor(Msg.AskSave, False) = Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' The row write and all of its option writes share this transaction, so any failure
            ' rolls the whole set back.
            Dim trn = Baglan.BeginTransaction()
            cmd.Transaction = trn

            Try
                Dim ID As Integer = 0
                ' An empty or non-numeric txtID gives 0, which means insert; any other number
                ' updates that ID.
                If Integer.TryParse(txtID.Text, ID) = False Then ID = 0
                If ID = 0 Then
                    ' SCOPE_IDENTITY in the same batch returns the identity of the row just
                    ' inserted, and ExecuteScalar hands it back as the new ID.
                    cmd.CommandText = "INSERT INTO " + ObredexCommon.Islemler.SirketName + "..TFUARTANALTBASLIK (ANABASLIKID,BASLIKADI,SECENEKTIPI,SIRANO,ZORUNLU,AKTIF)
                    VALUES(@ANABASLIKID,@BASLIKADI,@SECENEKTIPI,@SIRANO,@ZORUNLU,@AKTIF) SELECT SCOPE_IDENTITY()"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ANABASLIKID", txtAnaBaslik.EditValue)
                    cmd.Parameters.AddWithValue("@BASLIKADI", txtAltBaslikAdi.Text.Trim)
                    cmd.Parameters.AddWithValue("@SECENEKTIPI", txtSecenekTur.EditValue)
                    cmd.Parameters.AddWithValue("@SIRANO", txtSiraNo.Text.Trim)
                    cmd.Parameters.AddWithValue("@ZORUNLU", If(chkZorunlu.Checked = True, 1, 0))
                    cmd.Parameters.AddWithValue("@AKTIF", If(chkAktif.Checked = True, 1, 0))
                    ID = cmd.ExecuteScalar
                    ' Options are numbered from their list position, so the list [A, B] stores A
                    ' with SIRANO 1 and B with SIRANO 2; Eski restores that order with ORDER BY
                    ' SIRANO.
                    For i As Integer = 0 To txtListSecenek.Items.Count - 1
                        cmd.CommandText = "INSERT INTO " + ObredexCommon.Islemler.SirketName + "..TFUARTANICERIK(ALTBASLIKID,ICERIKADI,SIRANO)
                            VALUES('" & ID & "',@ICERIKADI,'" & i + 1 & "')"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ICERIKADI", txtListSecenek.Items(i).ToString())
                        cmd.ExecuteNonQuery()
                    Next
                Else
                    cmd.CommandText = "UPDATE " + ObredexCommon.Islemler.SirketName + "..TFUARTANALTBASLIK SET ANABASLIKID=@ANABASLIKID,BASLIKADI=@BASLIKADI,
                    SECENEKTIPI=@SECENEKTIPI,SIRANO=@SIRANO,ZORUNLU=@ZORUNLU,AKTIF=@AKTIF
                    WHERE ID='" & ID & "'"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ANABASLIKID", txtAnaBaslik.EditValue)
                    cmd.Parameters.AddWithValue("@BASLIKADI", txtAltBaslikAdi.Text.Trim)
                    cmd.Parameters.AddWithValue("@SECENEKTIPI", txtSecenekTur.EditValue)
                    cmd.Parameters.AddWithValue("@SIRANO", txtSiraNo.Text.Trim)
                    cmd.Parameters.AddWithValue("@ZORUNLU", If(chkZorunlu.Checked = True, 1, 0))
                    cmd.Parameters.AddWithValue("@AKTIF", If(chkAktif.Checked = True, 1, 0))
                    cmd.ExecuteNonQuery()

                    cmd.Parameters.Clear()
                    ' On update, all existing options are deleted and the current list is inserted
                    ' again, so option numbering always matches the list as saved.
                    cmd.CommandText = "DELETE FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANICERIK WHERE ALTBASLIKID='" & ID & "'"
                    cmd.ExecuteNonQuery()

                    For i As Integer = 0 To txtListSecenek.Items.Count - 1
                        cmd.CommandText = "INSERT INTO " + ObredexCommon.Islemler.SirketName + "..TFUARTANICERIK(ALTBASLIKID,ICERIKADI,SIRANO)
                            VALUES('" & ID & "',@ICERIKADI,'" & i + 1 & "')"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ICERIKADI", txtListSecenek.Items(i).ToString())
                        cmd.ExecuteNonQuery()
                    Next
                End If

                ' The connection is closed after commit. txtID briefly holds the saved ID, but
                ' yeni clears it just after, so the form ends blank and the next save inserts.
                trn.Commit()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Mesaj(Msg.Saved, False)
                txtID.Text = ID.ToString()
                Liste()
                yeni()
                Bekle = False
            Catch ex As Exception
                ' A failed rollback is reported on its own, before the original error.
                Try
                    trn.Rollback()
                Catch ex01 As Exception
                    Msg.Hata(ex01)
                End Try
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BtnSil_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnSil.ItemClick
        Try

            If txtID.Text.Trim = "" Then
                Msg.Mesaj("Silinecek Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            If Msg.Sor(Msg.AskDelete, True) = Windows.Forms.DialogResult.OK Then
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            ' The one @ID parameter serves both deletes. The TFUARTANALTBASLIK row goes first and
            ' its options second, as two separate statements.
            Cmd.Parameters.AddWithValue("@ID", txtID.Text.Trim)
            Cmd.CommandText = "DELETE FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANALTBASLIK WHERE ID =@ID"
            Cmd.ExecuteNonQuery()
            Cmd.CommandText = "DELETE FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANICERIK WHERE ALTBASLIKID =@ID"
            Cmd.ExecuteNonQuery()
            Msg.Mesaj(Msg.Deleted, False)
            Liste()
            yeni()
            Bekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            ' Asks for confirmation only when edits are unsaved; otherwise it clears the form
            ' straight away.
            If Bekle = True Then
                If Msg.Sor(Msg.AskNew, False) = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
            yeni()
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Copies one TFUARTANALTBASLIK row and its options into the editors. If no row matches, the
    ''' other editors keep their values, but the parent editor is set to 0, txtSiraNo to "", and the
    ''' option list is reloaded, which empties it.
    ''' </summary>
    Public Sub Eski(ByVal Id As Integer)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "SELECT * FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANALTBASLIK WHERE ID='" & Id & "'"
            Dim dr = cmd.ExecuteReader
            Dim ANABASLIKID As Integer = 0
            Dim SIRANO As String = ""
            If dr.Read() Then
                txtID.Text = Id.ToString()
                ANABASLIKID = dr("ANABASLIKID")
                txtAltBaslikAdi.Text = dr("BASLIKADI").ToString()
                ' Assigning the type fires txtSecenekTur_EditValueChanged, which empties
                ' txtListSecenek; the list is refilled further down.
                txtSecenekTur.EditValue = CInt(dr("SECENEKTIPI"))
                SIRANO = CInt(dr("SIRANO"))
                chkZorunlu.Checked = CInt(dr("ZORUNLU")) = 1
                chkAktif.Checked = CInt(dr("AKTIF")) = 1
                dr.Close()
            Else
                dr.Close()
            End If
            ' The parent is assigned only after the reader is closed. Its change handler closes
            ' and reopens Baglan, which would end an open reader, and leaves the connection open
            ' for the option query below. Assigning txtSiraNo afterwards replaces the number the
            ' handler computed with the stored one.
            txtAnaBaslik.EditValue = ANABASLIKID
            txtSiraNo.Text = SIRANO

            cmd.CommandText = "SELECT * FROM " + ObredexCommon.Islemler.SirketName + "..TFUARTANICERIK WHERE ALTBASLIKID='" & Id & "' ORDER BY SIRANO "
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dt)
            txtListSecenek.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                ' A NULL ICERIKADI cannot convert to String; the exception goes to Msg.Hata and
                ' the remaining options are not listed.
                Dim txt As String = dt.Rows(i)("ICERIKADI")
                txtListSecenek.Items.Add(txt)
            Next
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' The assignments above set Bekle through the change handlers, so it is reset only
            ' after the editors are filled.
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GroupControl3_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl3.CustomButtonClick
        Try
            ' Opens the export dialog for the grid view, passing the group caption as its title.
            Dim Frm As New ObredexForms.FrmExport(GridViewAltBaslik, GroupControl3.Text)
            Frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Try
            Call yeni()
            txtAltBaslikAdi.Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub FrmTanAltBaslik_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only asks while edits are unsaved; if the prompt throws, e.Cancel keeps its default
            ' and the form closes.
            If Bekle = True Then
                If Msg.Sor(Msg.AskClose, True) = Windows.Forms.DialogResult.OK Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' Group and special rows have negative handles, so only real data rows load. The ID
            ' string is converted to Integer by Eski's parameter.
            If GridViewAltBaslik.FocusedRowHandle >= 0 Then
                Call Eski(GridViewAltBaslik.GetFocusedRowCellValue("ID").ToString().Trim)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtSecenekTur_EditValueChanged(sender As Object, e As EventArgs) Handles txtSecenekTur.EditValueChanged
        Try
            ' Changing the type discards the entered options; this also runs when yeni or Eski
            ' sets the type.
            txtListSecenek.Items.Clear()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any edit of the editors marks the form as unsaved; loading, saving, deleting and New set it
    ''' back to False after filling them.
    ''' </summary>
    Private Sub txtAltBaslikAdi_EditValueChanged(sender As Object, e As EventArgs) Handles txtAltBaslikAdi.EditValueChanged, txtSiraNo.EditValueChanged, txtAnaBaslik.EditValueChanged, txtSecenekTur.EditValueChanged, chkAktif.CheckedChanged, chkZorunlu.CheckedChanged
        Try
            Bekle = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtAnaBaslik_EditValueChanged(sender As Object, e As EventArgs) Handles txtAnaBaslik.EditValueChanged
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Dim MaxSira As Integer = 0
            ' Proposes the next sequence number under the chosen parent: existing values 1, 2 and
            ' 5 give 6, and no rows gives ISNULL(NULL,0)+1 = 1. Errors are swallowed, leaving
            ' txtSiraNo unchanged, and Baglan stays open.
            Cmd.CommandText = "SELECT ISNULL(MAX(SIRANO),0)+1 FROM TFUARTANALTBASLIK WHERE ANABASLIKID='" & txtAnaBaslik.EditValue & "'"
            MaxSira = Cmd.ExecuteScalar()
            txtSiraNo.Text = MaxSira

        Catch ex As Exception

        End Try
    End Sub
End Class
