' Lists the TFUARFIS records in a banded grid, with one row per record and extra columns that
' spread detail values under header bands. On load the view is configured, `GridOlustur` builds
' the fixed columns and one band per active main header with a value column per sub header, and
' `Listele` then reads all records with their detail rows and pivots them into that layout. The
' order matters because `Listele` creates a table column for each grid column already present.
' Toolbar actions open editing, conversion, export and bulk mail forms, and call `Listele` again
' when a change may have happened.
Imports System.Windows
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Views

Public Class FrmFuarList
    ''' <summary>
    ''' Shared by both query methods. `GridOlustur` opens it only when closed and leaves it open.
    ''' `Listele` closes it first, reopens it, and always closes it in its Finally block.
    ''' </summary>
    Private Baglan As New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    ''' <summary>
    ''' Every handler here that catches errors, except close and focus change, reports them through
    ''' this helper instead of throwing.
    ''' </summary>
    Private Msg As New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName)

    ''' <summary>
    ''' Steps run in a fixed order: view options, layout handler, column and band build, list
    ''' settings, then data. The data step depends on the columns built before it.
    ''' </summary>
    Private Sub FrmFuarList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' `AllowSort` is set to False here, but `GridOlustur` sets it to True right after, so
        ' sorting ends up enabled. The filter panel stays hidden even though `GridOlustur` turns
        ' on the auto filter row.
        With Me.AdvBandedGridView1
            .OptionsView.ShowColumnHeaders = True
            .OptionsView.ShowIndicator = False
            .OptionsView.ColumnAutoWidth = False
            .OptionsView.ShowGroupPanel = False
            .OptionsBehavior.AutoExpandAllGroups = True
            .OptionsBehavior.Editable = False
            .OptionsCustomization.AllowColumnMoving = False
            .OptionsCustomization.AllowColumnResizing = True
            .OptionsCustomization.AllowFilter = False
            .OptionsCustomization.AllowGroup = False
            .OptionsCustomization.AllowSort = False
            .OptionsDetail.EnableMasterViewMode = False
            .OptionsView.RowAutoHeight = True
            .OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        End With
        ' Layout handling is attached with the form's Name as its key, before `GridOlustur` clears
        ' and rebuilds the bands and columns.
        Dim KsGrid As New SaveRestore(ObredexCommon.Islemler.LayoutPath, ObredexCommon.Islemler.KulKod)
        KsGrid.EventObject(Me.AdvBandedGridView1, Me.Name)
        GridOlustur()
        Dim L As New ObredexCommon.Obredex.Views.Grid(Me.AdvBandedGridView1)
        L.ListeAyar(60, True)
        Listele()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole view from scratch. A fixed band holds the basic fields, and each active
    ''' main header from the database becomes a parent band with one child band per sub header. Each
    ''' child band holds one value column named `DEGER_&lt;mainID&gt;_&lt;subID&gt;`; for example,
    ''' main header 3 with sub header 7 gives `DEGER_3_7`. `Listele` builds the same name from each
    ''' detail row, so both formats must stay identical.
    ''' </summary>
    Private Sub GridOlustur()
        Try
            With AdvBandedGridView1
                .Bands.Clear()
                .Columns.Clear()
                .OptionsCustomization.AllowSort = True
                .OptionsView.ShowAutoFilterRow = True
                Dim FuarBand As New DevExpress.XtraGrid.Views.BandedGrid.GridBand With {.Caption = "Fuar Bilgileri"}
                ' `ID` is hidden, but it is still added to the view's columns so the double-click
                ' and focus handlers can read it with `GetFocusedRowCellValue`.
                Dim BaseColumns = New List(Of DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn) From {
                    New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ID", .Caption = "ID", .Visible = False},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "FUARADI", .Caption = "Fuar Adı", .Visible = True, .Width = 150},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "GORUSMEYAPAN", .Caption = "Görüşme Yapan", .Visible = True, .Width = 120},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "TARIH", .Caption = "Tarih", .Visible = True, .Width = 80},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "FIRMAADI", .Caption = "Firma Adı", .Visible = True, .Width = 150},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ONERIKOD", .Caption = "Öneri Kod", .Visible = True, .Width = 100},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "DIL", .Caption = "Dil", .Visible = True, .Width = 80},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ULKE", .Caption = "Ülke", .Visible = True, .Width = 100},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ADSOYAD", .Caption = "Ad Soyad", .Visible = True, .Width = 120},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "UNVAN", .Caption = "Ünvan", .Visible = True, .Width = 100},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "MAIL", .Caption = "Mail", .Visible = True, .Width = 150},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "KATALOGMAILDURUM", .Caption = "Katalog Mail Durumu", .Visible = True, .Width = 145},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "TELEFON", .Caption = "Telefon", .Visible = True, .Width = 100},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "WEB", .Caption = "Web Sitesi", .Visible = True, .Width = 80},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "NOTLAR", .Caption = "Not", .Visible = True, .Width = 300},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ONCELIK", .Caption = "Öncelik", .Visible = True, .Width = 80},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "ZIYARETCITIPI", .Caption = "Ziyaretçi Tipi", .Visible = True, .Width = 80},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "AKTIVITETIPI", .Caption = "Aktivite Tipi", .Visible = True, .Width = 100},
            New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With {.FieldName = "POTKOD", .Caption = "Potansiyel Kod", .Visible = True, .Width = 100}
        }

                ' Every column goes into the view's collection, but only visible ones are placed
                ' in the fixed band, so the hidden `ID` column belongs to no band.
                For Each Col In BaseColumns
                    .Columns.Add(Col)
                    If Col.Visible = True Then
                        FuarBand.Columns.Add(Col)
                    End If
                Next

                .Bands.Add(FuarBand)

                Dim dtAnaBasliklar As New DataTable()
                ' The inner join keeps only main headers that have at least one sub header row,
                ' and DISTINCT removes the repeats the join creates. Sub header activity is not
                ' checked here, so a main header whose sub headers are all inactive still gets a
                ' band with no children. The results are ordered by SIRANO, so parent bands appear
                ' in that sequence.
                Using cmd As New SqlClient.SqlCommand("SELECT DISTINCT AB.ID, AB.BASLIKADI, AB.SIRANO 
                                            FROM TFUARTANANABASLIK AB 
                                            INNER JOIN TFUARTANALTBASLIK ALT ON AB.ID = ALT.ANABASLIKID 
                                            WHERE AB.AKTIF = 1 
                                            ORDER BY AB.SIRANO", Baglan)
                    ' Opened here only if it is closed. The second query reuses the open
                    ' connection, and it is left open for `Listele` to close.
                    If Baglan.State = ConnectionState.Closed Then Baglan.Open()
                    dtAnaBasliklar.Load(cmd.ExecuteReader())
                End Using

                Dim dtAltBasliklar As New DataTable()
                Using cmd As New SqlClient.SqlCommand("SELECT ID, ANABASLIKID, BASLIKADI, SIRANO 
                                            FROM TFUARTANALTBASLIK 
                                            WHERE AKTIF = 1 
                                            ORDER BY ANABASLIKID, SIRANO", Baglan)
                    dtAltBasliklar.Load(cmd.ExecuteReader())
                End Using
                For Each AnaRow As DataRow In dtAnaBasliklar.Rows
                    Dim anaBID As Integer = Convert.ToInt32(AnaRow("ID"))
                    Dim anaBaslikAdi As String = AnaRow("BASLIKADI").ToString()
                    Dim anaBand As New DevExpress.XtraGrid.Views.BandedGrid.GridBand With {
                      .Caption = anaBaslikAdi,
                      .Width = 300
                  }

                    ' Filters the loaded sub headers in memory by the integer ID. Sub headers
                    ' whose main header was not returned by the first query get no band or column.
                    Dim altlar As DataRow() = dtAltBasliklar.[Select](String.Format("ANABASLIKID = {0}", anaBID))

                    For Each AltRow As DataRow In altlar
                        Dim altBID As Integer = Convert.ToInt32(AltRow("ID"))
                        Dim altBaslikAdi As String = AltRow("BASLIKADI").ToString()


                        Dim altBand As New DevExpress.XtraGrid.Views.BandedGrid.GridBand With {
                          .Caption = altBaslikAdi,
                          .Width = 200
                      }
                        ' Every value column has the same caption. The sub header's band caption
                        ' above it is what tells columns apart.
                        Dim valueCol As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn With
                                                    {
                                                        .FieldName = String.Format("DEGER_{0}_{1}", anaBID, altBID),
                                                        .Caption = "Değer",
                                                        .Visible = True,
                                                        .Width = 200
                                                    }
                        .Columns.Add(valueCol)
                        altBand.Columns.Add(valueCol)
                        anaBand.Children.Add(altBand)
                    Next
                    .Bands.Add(anaBand)
                Next

            End With

        Catch ex As Exception
            ' On an error the view keeps whatever bands and columns were added up to that point.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The query returns one row per detail entry, so a record with five entries comes back as five
    ''' rows with the same `F.ID`. Those rows are adjacent because the ordering is by date, then ID.
    ''' The loop collapses each run of equal IDs into one output row. It relies on that adjacency:
    ''' the same ID appearing in two separate runs would produce two rows.
    ''' </summary>
    Private Sub Listele()
        Try
            ' Closes a connection left open by `GridOlustur`, or by an earlier call, so each load
            ' starts from a fresh open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            ' The LEFT JOIN keeps records with no detail rows, giving one row with null header
            ' IDs. OUTER APPLY takes the status of the catalog mail row with the highest ID, and
            ' gives NULL when the record has none.
            Dim listHead As New SqlClient.SqlCommand With {
                                    .Connection = Baglan,
                                    .CommandText = "SELECT F.*, 
                                      H.ANABASLIKID,
                                      H.ALTBASLIKID,
                                      H.DEGER,
                                      KM.DURUM AS KATALOGMAILDURUM
                               FROM TFUARFIS F
                               LEFT JOIN TFUARHAR H ON F.ID = H.FISID
                               OUTER APPLY (
                                   SELECT TOP (1) DURUM
                                   FROM TFUARKATALOGMAIL
                                   WHERE FUARFISID = F.ID
                                   ORDER BY ID DESC
                               ) KM
                               ORDER BY F.TARIH DESC, F.ID, H.ID"
                                }

            Dim head As New DataTable()
            head.Load(listHead.ExecuteReader())

            ' Fixed columns are typed, with `TARIH` as Date. Their names match the FieldName
            ' values set in `GridOlustur`, which is how the grid binds to them.
            Dim dtListe As New DataTable
            dtListe.Columns.Add("ID", GetType(Integer))
            dtListe.Columns.Add("FUARADI", GetType(String))
            dtListe.Columns.Add("GORUSMEYAPAN", GetType(String))
            dtListe.Columns.Add("TARIH", GetType(Date))
            dtListe.Columns.Add("FIRMAADI", GetType(String))
            dtListe.Columns.Add("ONERIKOD", GetType(String))
            dtListe.Columns.Add("DIL", GetType(String))
            dtListe.Columns.Add("ULKE", GetType(String))
            dtListe.Columns.Add("ADSOYAD", GetType(String))
            dtListe.Columns.Add("UNVAN", GetType(String))
            dtListe.Columns.Add("MAIL", GetType(String))
            dtListe.Columns.Add("KATALOGMAILDURUM", GetType(String))
            dtListe.Columns.Add("TELEFON", GetType(String))
            dtListe.Columns.Add("ONCELIK", GetType(String))
            dtListe.Columns.Add("WEB", GetType(String))
            dtListe.Columns.Add("NOTLAR", GetType(String))
            dtListe.Columns.Add("ZIYARETCITIPI", GetType(String))
            dtListe.Columns.Add("AKTIVITETIPI", GetType(String))
            dtListe.Columns.Add("POTKOD", GetType(String))

            ' Adds a string column for each dynamic value column in the view. Fixed names already
            ' exist and are skipped. If `GridOlustur` failed or has not run, no value columns are
            ' created and all detail values are dropped below.
            For Each Col As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn In Me.AdvBandedGridView1.Columns
                If Not dtListe.Columns.Contains(Col.FieldName) Then
                    dtListe.Columns.Add(Col.FieldName, GetType(String))
                End If
            Next

            ' The value -1 means no record has been started yet, so the first row always starts a
            ' new record. `CurrentColumnValues` collects the value texts for the record in
            ' progress.
            Dim CurrentFisID As Integer = -1
            Dim CurrentRow As DataRow = Nothing
            Dim CurrentColumnValues As New Dictionary(Of String, String)

            For Each Row As DataRow In head.Rows
                Dim FisID As Integer = Convert.ToInt32(Row("ID"))

                ' A change of ID ends the previous record. Its collected values are written and
                ' the row is added before a new row is started.
                If FisID <> CurrentFisID Then
                    If CurrentRow IsNot Nothing Then
                        For Each KeyValue In CurrentColumnValues
                            If dtListe.Columns.Contains(KeyValue.Key) Then
                                CurrentRow(KeyValue.Key) = KeyValue.Value
                            End If
                        Next
                        dtListe.Rows.Add(CurrentRow)
                    End If

                    CurrentFisID = FisID
                    ' `NewRow` gives a detached row with the table's schema. It joins the table
                    ' only when `Rows.Add` is called.
                    CurrentRow = dtListe.NewRow()
                    CurrentColumnValues.Clear()

                    CurrentRow("ID") = FisID
                    CurrentRow("FUARADI") = Row("FUARADI")
                    CurrentRow("GORUSMEYAPAN") = Row("GORUSMEYAPAN")
                    CurrentRow("TARIH") = Row("TARIH")
                    CurrentRow("FIRMAADI") = Row("FIRMAADI")
                    CurrentRow("ONERIKOD") = Row("ONERIKOD")
                    CurrentRow("DIL") = Row("DIL")
                    CurrentRow("ULKE") = Row("ULKE")
                    CurrentRow("ADSOYAD") = Row("ADSOYAD")
                    CurrentRow("UNVAN") = Row("UNVAN")
                    CurrentRow("MAIL") = Row("MAIL")
                    ' The raw status is translated to display text here.
                    ' `AdvBandedGridView1_RowCellStyle` matches on that text, not on the raw
                    ' value.
                    CurrentRow("KATALOGMAILDURUM") = MailDurumMetni(Row("KATALOGMAILDURUM"))
                    CurrentRow("TELEFON") = Row("TELEFON")
                    CurrentRow("WEB") = Row("WEB")
                    CurrentRow("NOTLAR") = Row("NOTLAR")
                    CurrentRow("ONCELIK") = Row("ONCELIK")
                    CurrentRow("ZIYARETCITIPI") = Row("ZIYARETCITIPI")
                    CurrentRow("AKTIVITETIPI") = Row("AKTIVITETIPI")
                    CurrentRow("POTKOD") = Row("POTKOD")
                End If

                ' Rows from records without details have null header IDs and add nothing. The
                ' record still appears with its basic fields.
                If Not Convert.IsDBNull(Row("ANABASLIKID")) AndAlso Not Convert.IsDBNull(Row("ALTBASLIKID")) Then
                    Dim valueColName As String = String.Format("DEGER_{0}_{1}", Row("ANABASLIKID"), Row("ALTBASLIKID"))

                    ' Values whose header pair has no column are dropped, such as headers not
                    ' returned as active, and so are null values.
                    If dtListe.Columns.Contains(valueColName) AndAlso Not Convert.IsDBNull(Row("DEGER")) Then
                        ' Several detail rows for the same header pair are joined in order of
                        ' H.ID; for example, "A" then "B" for `DEGER_3_7` gives "A; B".
                        If CurrentColumnValues.ContainsKey(valueColName) Then
                            CurrentColumnValues(valueColName) &= "; " & Row("DEGER").ToString()
                        Else
                            CurrentColumnValues(valueColName) = Row("DEGER").ToString()
                        End If
                    End If
                End If
            Next

            ' The loop only flushes when the ID changes, so the last record is written here. An
            ' empty result skips this step and binds an empty table.
            If CurrentRow IsNot Nothing Then
                For Each KeyValue In CurrentColumnValues
                    If dtListe.Columns.Contains(KeyValue.Key) Then
                        CurrentRow(KeyValue.Key) = KeyValue.Value
                    End If
                Next
                dtListe.Rows.Add(CurrentRow)
            End If

            ' Row auto height combined with top vertical alignment lets long notes and joined
            ' values wrap, while every cell in the row starts at the top.
            Me.GridControl1.DataSource = dtListe
            Me.AdvBandedGridView1.OptionsView.RowAutoHeight = True
            For Each Col As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn In Me.AdvBandedGridView1.Columns
                Col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            ' Runs after success or failure, so the connection is never left open by this method.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Turns a stored status into display text. A null or DBNull value gives an empty string. Other
    ''' values are trimmed and upper-cased with invariant rules before matching; for example, "
    ''' gonderildi " becomes "GONDERILDI" and returns "Mail Gönderildi". Unknown statuses are
    ''' returned trimmed in their original case.
    ''' </summary>
    Private Function MailDurumMetni(durum As Object) As String
        If durum Is Nothing OrElse durum Is DBNull.Value Then
            Return String.Empty
        End If

        Select Case durum.ToString().Trim().ToUpperInvariant()
            Case "GONDERILDI", "GÖNDERİLDİ"
                Return "Mail Gönderildi"
            Case "ATLANDI"
                Return "Mail Atlandı"
            Case "HATA", "GONDERILEMEDI", "GÖNDERİLEMEDİ"
                Return "Mail Gönderilemedi"
            Case Else
                Return durum.ToString().Trim()
        End Select
    End Function

    ''' <summary>
    ''' Colors the mail status cell by the exact display texts returned from `MailDurumMetni`, so
    ''' any change to those texts must be made in both places. Green is used for sent, amber for
    ''' skipped and red for failed.
    ''' </summary>
    Private Sub AdvBandedGridView1_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles AdvBandedGridView1.RowCellStyle
        If e.Column.FieldName = "KATALOGMAILDURUM" AndAlso (e.CellValue IsNot Nothing AndAlso e.CellValue IsNot DBNull.Value) Then
            Dim durumMetni = e.CellValue.ToString()

            Select Case durumMetni
                Case "Mail Gönderildi"
                    e.Appearance.BackColor = Drawing.Color.FromArgb(220, 245, 227)
                    e.Appearance.ForeColor = Drawing.Color.FromArgb(22, 101, 52)

                Case "Mail Atlandı"
                    e.Appearance.BackColor = Drawing.Color.FromArgb(255, 244, 204)
                    e.Appearance.ForeColor = Drawing.Color.FromArgb(133, 77, 14)

                Case "Mail Gönderilemedi"
                    e.Appearance.BackColor = Drawing.Color.FromArgb(254, 226, 226)
                    e.Appearance.ForeColor = Drawing.Color.FromArgb(153, 27, 27)

                ' For any other text the method exits before the Use flags are set, so the cell
                ' keeps its default look.
                Case Else
                    Exit Sub
            End Select

            ' The colors assigned above take effect only when these Use options are on.
            e.Appearance.Options.UseBackColor = True
            e.Appearance.Options.UseForeColor = True
        End If
    End Sub


    ''' <summary>
    ''' A double-click anywhere on the grid control opens the edit form for the focused row's `ID`,
    ''' passed to `Eski`, as a non-modal window.
    ''' </summary>
    Private Sub GridControl1_DoubleClick(sender As Object, e As System.EventArgs) Handles GridControl1.DoubleClick
        Try
            Dim f As New FrmFuar()
            f.Eski(CInt(AdvBandedGridView1.GetFocusedRowCellValue("ID")))
            f.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty `POTKOD` means the record was already converted, so only a message showing that
    ''' code is displayed. Otherwise the conversion dialog opens, and the list reloads only when it
    ''' returns OK.
    ''' </summary>
    Private Sub btnPotansiyel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPotansiyel.ItemClick
        Try
            Dim FuarID As Integer = CType(Me.AdvBandedGridView1.GetFocusedRowCellValue("ID").ToString().Trim(), Integer)
            Dim Kodu As String = Me.AdvBandedGridView1.GetFocusedRowCellValue("POTKOD").ToString().Trim()
            If Kodu <> "" Then
                Msg.Mesaj("Bu Kayıt İçin Daha Önce " & Kodu & " Kodu İle Potansiyel Müşteri Oluşturulmuş ...", True)
            Else

                Dim f As New FrmPotDonusum(FuarID)
                Dim result = f.ShowDialog()
                If result = System.Windows.Forms.DialogResult.OK Then
                    Listele()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any error during close is ignored.
    ''' </summary>
    Private Sub btnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Exports the current view, with the form's caption passed as the title, through a modal
    ''' export dialog.
    ''' </summary>
    Private Sub btnDisaVer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            Dim e2x As New ObredexForms.FrmExport(Me.AdvBandedGridView1, Me.Text)
            e2x.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Negative handles, such as group rows or the auto filter row, are skipped. The document panel
    ''' loads the folder named by the record ID under the document path; for example, ID 42 gives
    ''' `&lt;FuarDocumentPath&gt;\42`. Errors are ignored, so a bad path or value never interrupts
    ''' navigation.
    ''' </summary>
    Private Sub AdvBandedGridView1_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles AdvBandedGridView1.FocusedRowObjectChanged
        Try
            If (Me.AdvBandedGridView1.FocusedRowHandle < 0) Then Exit Sub
            Dim FuarId = CType(Me.AdvBandedGridView1.GetFocusedRowCellValue("ID").ToString().Trim(), Integer)
            Me.UserDocument1.Getir(ObredexCommon.Islemler.Path.FuarDocumentPath & "\" & FuarId)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnYenile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYenile.ItemClick
        Try
            Listele()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a recipient table from the selected rows, taking the company name, mail and record ID
    ''' with an empty message each, and hands it to a non-modal mail form.
    ''' </summary>
    Private Sub btnTopluMail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTopluMail.ItemClick
        Try
            Dim frmMail As New ObredexForms.FrmMail()
            Dim dt As New DataTable
            dt.Columns.Add("CARUNVAN", GetType(String))
            dt.Columns.Add("CAREPOSTA", GetType(String))
            dt.Columns.Add("CARREFNO", GetType(Integer))
            dt.Columns.Add("MESAJ", GetType(String))
            Dim selRowsHandle = Me.AdvBandedGridView1.GetSelectedRows()
            For Each rowHandle As Integer In selRowsHandle
                Dim row As DataRow = dt.NewRow()
                row("CARUNVAN") = Me.AdvBandedGridView1.GetRowCellValue(rowHandle, "FIRMAADI")
                row("CAREPOSTA") = Me.AdvBandedGridView1.GetRowCellValue(rowHandle, "MAIL")
                row("CARREFNO") = Me.AdvBandedGridView1.GetRowCellValue(rowHandle, "ID")
                row("MESAJ") = ""
                dt.Rows.Add(row)
            Next
            frmMail.GridControl1.DataSource = dt
            ' When the mail form closes, the list reloads so the catalog mail status column is
            ' read again. The `IsDisposed` check covers the case where this list was closed first.
            AddHandler frmMail.FormClosed, Sub(formSender As Object, formArgs As FormClosedEventArgs)
                                               If Me.IsDisposed Then Exit Sub
                                               Listele()
                                           End Sub
            frmMail.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
