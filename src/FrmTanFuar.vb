' Maintains the rows of the TFUARTAN table in the database named by SirketName. The grid lists
' every row, and double-clicking a row loads it into the editors. The toolbar buttons clear the
' editors, insert or update the edited row, or delete it. All queries share one form-level
' connection. The ID text box picks the save path: empty means insert, otherwise it updates that
' ID. The bekle flag links editor changes to the confirmation prompts.
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Views
Imports ObredexCommon.Obredex.Editors
Imports ObredexForms


Public Class FrmTanFuar
    ''' <summary>
    ''' Shared by every method; each one closes it if open before calling Open, since Open on an
    ''' already open connection throws.
    ''' </summary>
    Dim Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Dim Msg As New ObredexCommon.Obredex.Editors.Messages(ApplicationName)
    Dim con As New ObredexCommon.Obredex.Convert
    ''' <summary>
    ''' When True, starting a new entry, loading another row and closing the form all ask for
    ''' confirmation first. Any editor change sets it; reloading, loading a row, a new entry,
    ''' saving and deleting set it back to False.
    ''' </summary>
    Dim bekle As Boolean = False

    ''' <summary>
    ''' Any failure during grid setup or the first load is swallowed, so the form still opens with
    ''' whatever was set up.
    ''' </summary>
    Private Sub FrmTanFuar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim gr As New Grid(GridViewFuar)
            gr.ListeAyar(50, False)

            Dim save As New SaveRestore(LayoutPath, KulKod)
            save.EventObject(GridViewFuar, Me.Name)

            Liste()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnYeni_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            ' A non-OK answer returns before Yeni, leaving the current edits in place.
            If bekle = True Then
                If Msg.Sor(Msg.AskNew, False) = DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If
            Yeni()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Emptying txtID makes the next save take the insert path. The default check on chkVarsayilan
    ''' means a new entry saved as is clears VARSAYILAN on every other row.
    ''' </summary>
    Sub Yeni()
        Try
            txtID.Text = ""
            txtBasTar.EditValue = Nothing
            txtBitTar.EditValue = Nothing
            txtFuarAdi.Text = ""
            txtAdres.Text = ""
            txtOrganizator.Text = ""
            txtKonu.Text = ""
            txtUlke.Text = ""
            txtIl.Text = ""
            txtStand.Text = ""
            txtYer.Text = ""
            txtAdres.Text = ""
            txtWebSitesi.Text = ""
            chkVarsayilan.Checked = True
            ' Setting the editors above can raise EditValueChanged, which sets bekle to True, so
            ' the reset must come last.
            bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub Liste()
        Try
            ' Liste leaves the connection open after filling; the next caller closes it here
            ' before reopening.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' VARSAYILAN is also returned cast to BIT as VARSAYILAN2, giving the grid a Boolean
            ' column alongside the stored value.
            cmd.CommandText = "SELECT *,CAST(VARSAYILAN AS BIT) AS VARSAYILAN2  FROM " + SirketName + "..TFUARTAN WITH(NOLOCK)"
            Dim da As New SqlDataAdapter(cmd)
            Dim dt As New DataTable
            da.Fill(dt)

            GridControl1.DataSource = dt

            bekle = False

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When no row matches Id, the editors keep their previous values, but bekle is still reset.
    ''' </summary>
    Sub Eski(ByVal Id As Integer)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "SELECT * FROM " + SirketName + "..TFUARTAN WHERE ID='" & Id & "'"
            Dim oku As SqlDataReader = cmd.ExecuteReader

            If oku.Read = True Then

                txtID.Text = Id.ToString

                ' A NULL in any read column makes its conversion throw. The catch then shows the
                ' error, with editors assigned before that column already changed.
                txtBasTar.EditValue = CDate(oku("BASTAR"))
                txtBitTar.EditValue = CDate(oku("BITTAR"))
                txtFuarAdi.Text = CStr(oku("ADI"))
                txtOrganizator.Text = CStr(oku("ORGANIZATOR"))
                txtKonu.Text = CStr(oku("KONU"))
                txtUlke.Text = CStr(oku("ULKE"))
                txtIl.Text = CStr(oku("IL"))
                txtStand.Text = CStr(oku("STAND"))
                txtYer.Text = CStr(oku("YER"))
                txtAdres.Text = CStr(oku("ADRES"))
                txtWebSitesi.Text = CStr(oku("WEBSITE"))
                ' Only a stored value of exactly 1 checks the box; 0 or any other number leaves it
                ' unchecked.
                chkVarsayilan.Checked = CInt(oku("VARSAYILAN")) = 1

                oku.Close()
            Else
                oku.Close()
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BtnKaydet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnKaydet.ItemClick
        Try

            ' Checks run in order and stop at the first failure, focusing that editor so nothing
            ' reaches the database.
            If txtBasTar.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Fuar Başlangıç Tarihi Giriniz ...", True)
                txtBasTar.Focus()
                Exit Sub
            End If

            If txtBitTar.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Fuar Bitiş Tarihi Giriniz ...", True)
                txtBitTar.Focus()
                Exit Sub
            End If
            ' Equal dates pass; a start one day after the end is rejected.
            If CDate(txtBasTar.EditValue) > CDate(txtBitTar.EditValue) Then
                Msg.Mesaj("Başlangıç Tarihi Bitiş Tarihinden Büyük Olamaz ...", True)
                txtBasTar.Focus()
                Exit Sub
            End If

            If txtFuarAdi.Text = "" Then
                Msg.Mesaj("Lütfen Fuar Adı Giriniz ...", True)
                txtFuarAdi.Focus()
                Exit Sub
            End If

            If txtUlke.Text = "" Then
                Msg.Mesaj("Lütfen Ülke Giriniz ...", True)
                txtUlke.Focus()
                Exit Sub
            End If

            If txtIl.Text = "" Then
                Msg.Mesaj("Lütfen İl Giriniz ...", True)
                txtIl.Focus()
                Exit Sub
            End If

            ' The save confirmation is asked only once every required field has passed.
            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then

            Else
                Exit Sub
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' The default-clearing UPDATE and the insert or update share this transaction, so both
            ' take effect together at Commit.
            Dim trans As SqlTransaction = Baglan.BeginTransaction
            cmd.Transaction = trans

            ' An empty ID gives 0, which selects the INSERT branch below.
            Dim Id As Integer = If(txtID.Text.Trim = "", 0, CInt(txtID.Text.Trim))

            ' Zeroing VARSAYILAN on every row first means that after commit only the saved row can
            ' carry 1. When unchecked, other rows keep their values.
            If chkVarsayilan.Checked = True Then
                cmd.CommandText = "UPDATE " + SirketName + "..TFUARTAN SET VARSAYILAN=0"
                cmd.ExecuteNonQuery()
            End If

            ' The parameters are added after the clearing UPDATE has run on this same command, so
            ' that statement executes without them.
            cmd.Parameters.AddWithValue("@BASTAR", con.DateToSting(CStr(txtBasTar.EditValue)))
            cmd.Parameters.AddWithValue("@BITTAR", con.DateToSting(CStr(txtBitTar.EditValue)))
            cmd.Parameters.AddWithValue("@ADI", txtFuarAdi.Text.Trim)
            cmd.Parameters.AddWithValue("@ORGANIZATOR", txtOrganizator.Text.Trim)
            cmd.Parameters.AddWithValue("@KONU", txtKonu.Text.Trim)
            cmd.Parameters.AddWithValue("@ULKE", txtUlke.Text.Trim)
            cmd.Parameters.AddWithValue("@IL", txtIl.Text.Trim)
            cmd.Parameters.AddWithValue("@STAND", txtStand.Text.Trim)
            cmd.Parameters.AddWithValue("@YER", txtYer.Text.Trim)
            cmd.Parameters.AddWithValue("@ADRES", txtAdres.Text.Trim)
            cmd.Parameters.AddWithValue("@WEBSITE", txtWebSitesi.Text.Trim)

            If Id = 0 Then
                ' SCOPE_IDENTITY in the same batch returns the identity generated by this INSERT.
                ' For example, a new row given ID 15 makes Id 15, which is then shown in txtID.
                cmd.CommandText = "INSERT INTO " + SirketName + "..TFUARTAN(BASTAR, BITTAR, ADI, ORGANIZATOR, KONU, ULKE, IL, STAND, YER, ADRES, WEBSITE, VARSAYILAN) VALUES
                    (@BASTAR,@BITTAR,@ADI,@ORGANIZATOR,@KONU,
                    @ULKE,@IL,@STAND,@YER,@ADRES,@WEBSITE,'" & If(chkVarsayilan.Checked, 1, 0) & "') SELECT SCOPE_IDENTITY()"
                Id = CInt(cmd.ExecuteScalar)
            Else
                ' @ID is added only on the update path because the INSERT has no such placeholder.
                cmd.Parameters.AddWithValue("@ID", txtID.Text.Trim)
                cmd.CommandText = "UPDATE " + SirketName + "..TFUARTAN SET 
                  BASTAR = @BASTAR,BITTAR = @BITTAR,
                  ADI = @ADI,ORGANIZATOR = @ORGANIZATOR,KONU = @KONU,
                  ULKE = @ULKE,IL = @IL,STAND = @STAND,YER = @YER,
                  ADRES = @ADRES,WEBSITE = @WEBSITE,VARSAYILAN = '" & If(chkVarsayilan.Checked, 1, 0) & "' 
                  WHERE ID = @ID"
                cmd.ExecuteNonQuery()
            End If

            trans.Commit()

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Mesaj(Msg.Saved, False)
            ' Writing the ID back makes a repeated save update this row instead of inserting a
            ' duplicate. It also fires EditValueChanged, hence the bekle reset after Liste.
            txtID.Text = Id.ToString
            Liste()
            bekle = False
        Catch ex As Exception
            ' Closing the connection here also ends the uncommitted transaction, so its pending
            ' changes are not kept.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every editor, including txtID and the checkbox. Programmatic assignments
    ''' in Yeni, Eski and the save also set the flag, which is why each of them resets it
    ''' afterwards.
    ''' </summary>
    Private Sub txtWebSitesi_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWebSitesi.EditValueChanged, txtUlke.EditValueChanged, txtStand.EditValueChanged, txtOrganizator.EditValueChanged, txtKonu.EditValueChanged, txtIl.EditValueChanged, txtID.EditValueChanged, txtYer.EditValueChanged, txtFuarAdi.EditValueChanged, txtAdres.EditValueChanged, txtBitTar.EditValueChanged, txtBasTar.EditValueChanged, chkVarsayilan.EditValueChanged
        Try
            bekle = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            ' Unsaved edits trigger the same new-entry prompt before another row replaces them.
            If bekle = True Then
                If Msg.Sor(Msg.AskNew, False) = DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If
            ' Negative handles, such as when no data row is focused, are skipped so Eski is only
            ' called with a real row's ID.
            If GridViewFuar.FocusedRowHandle >= 0 Then
                Eski(CInt(GridViewFuar.GetFocusedRowCellValue("ID").ToString.Trim))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmTanFuar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Without unsaved edits the form closes without asking. With them, only an OK answer
            ' lets it close.
            If bekle = True Then
                If Msg.Sor(Msg.AskClose, True) = DialogResult.OK Then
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

    Private Sub BtnKapat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSil_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSil.ItemClick
        Try
            ' An empty ID means no row is loaded or saved yet, so there is nothing to delete.
            If txtID.Text.Trim() = "" Then
                Msg.Mesaj("Silinecek Kayıt Bulunamadı ...", True)
                Exit Sub
            End If

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan

            ' The connection is already open at this point, so a declined answer must close it
            ' before leaving.
            If Msg.Sor(Msg.AskDelete, True) = DialogResult.OK Then
            Else
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If
            cmd.CommandText = "DELETE FROM " + SirketName + "..TFUARTAN WHERE ID =@ID"
            cmd.Parameters.AddWithValue("@ID", txtID.Text.Trim())
            cmd.ExecuteNonQuery()

            Msg.Mesaj(Msg.Deleted, False)
            ' Liste refreshes the grid and leaves the connection open. Yeni clears the editors,
            ' including the ID, and the open connection is closed below.
            Liste()
            Yeni()
            bekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GroupControl3_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl3.CustomButtonClick
        Try
            ' Passes the grid view and GroupControl3's caption to FrmExport and shows it modally;
            ' errors from it are ignored.
            Dim frm As New FrmExport(GridViewFuar, GroupControl3.Text)
            frm.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

End Class
