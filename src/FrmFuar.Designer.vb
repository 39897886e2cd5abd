<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFuar
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFuar))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpKayitBilgileri = New DevExpress.XtraEditors.GroupControl()
        Me.grpFirmaBilgileri = New DevExpress.XtraEditors.GroupControl()
        Me.grpTakipBilgileri = New DevExpress.XtraEditors.GroupControl()
        Me.grpNotlar = New DevExpress.XtraEditors.GroupControl()
        Me.txtId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOneriKod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDil = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGorusmeYapan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFuarAdi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.radioAktiviteTipi = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.radioZiyaretciTipi = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.radioOncelik = New DevExpress.XtraEditors.RadioGroup()
        Me.txtTelefon = New DevExpress.XtraEditors.TextEdit()
        Me.txtMail = New DevExpress.XtraEditors.TextEdit()
        Me.txtUnvan = New DevExpress.XtraEditors.TextEdit()
        Me.txtAdSoyad = New DevExpress.XtraEditors.TextEdit()
        Me.txtUlke = New DevExpress.XtraEditors.TextEdit()
        Me.txtFirmaAdi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTarih = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNot = New System.Windows.Forms.RichTextBox()
        Me.txtWeb = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grpKayitBilgileri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKayitBilgileri.SuspendLayout()
        CType(Me.grpFirmaBilgileri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFirmaBilgileri.SuspendLayout()
        CType(Me.grpTakipBilgileri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTakipBilgileri.SuspendLayout()
        CType(Me.grpNotlar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNotlar.SuspendLayout()
        CType(Me.txtId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOneriKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGorusmeYapan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFuarAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioAktiviteTipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioZiyaretciTipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioOncelik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelefon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUnvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAdSoyad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUlke.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFirmaAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWeb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKaydet, Me.btnYeni, Me.btnKapat})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKaydet, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeni, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 0
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 1
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 2
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1108, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 688)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1108, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 664)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1108, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 664)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 324)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1139, 312, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(1108, 364)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(1108, 364)
        Me.Root.TextVisible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 24)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Padding = New System.Windows.Forms.Padding(10)
        Me.PanelControl1.Size = New System.Drawing.Size(1108, 300)
        Me.PanelControl1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grpKayitBilgileri, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpFirmaBilgileri, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpTakipBilgileri, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpNotlar, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 174.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.SetColumnSpan(Me.grpNotlar, 2)
        Me.TableLayoutPanel1.SetRowSpan(Me.grpTakipBilgileri, 2)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1088, 280)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'grpKayitBilgileri
        '
        Me.grpKayitBilgileri.AppearanceCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.grpKayitBilgileri.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.grpKayitBilgileri.AppearanceCaption.Options.UseFont = True
        Me.grpKayitBilgileri.AppearanceCaption.Options.UseForeColor = True
        Me.grpKayitBilgileri.Controls.Add(Me.txtId)
        Me.grpKayitBilgileri.Controls.Add(Me.LabelControl2)
        Me.grpKayitBilgileri.Controls.Add(Me.txtFuarAdi)
        Me.grpKayitBilgileri.Controls.Add(Me.LabelControl12)
        Me.grpKayitBilgileri.Controls.Add(Me.txtGorusmeYapan)
        Me.grpKayitBilgileri.Controls.Add(Me.LabelControl13)
        Me.grpKayitBilgileri.Controls.Add(Me.txtTarih)
        Me.grpKayitBilgileri.Controls.Add(Me.LabelControl1)
        Me.grpKayitBilgileri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpKayitBilgileri.Location = New System.Drawing.Point(3, 3)
        Me.grpKayitBilgileri.Name = "grpKayitBilgileri"
        Me.grpKayitBilgileri.Size = New System.Drawing.Size(320, 168)
        Me.grpKayitBilgileri.TabIndex = 0
        Me.grpKayitBilgileri.Text = "Kayıt Bilgileri"
        '
        'grpFirmaBilgileri
        '
        Me.grpFirmaBilgileri.AppearanceCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.grpFirmaBilgileri.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.grpFirmaBilgileri.AppearanceCaption.Options.UseFont = True
        Me.grpFirmaBilgileri.AppearanceCaption.Options.UseForeColor = True
        Me.grpFirmaBilgileri.Controls.Add(Me.txtFirmaAdi)
        Me.grpFirmaBilgileri.Controls.Add(Me.LabelControl3)
        Me.grpFirmaBilgileri.Controls.Add(Me.txtAdSoyad)
        Me.grpFirmaBilgileri.Controls.Add(Me.LabelControl7)
        Me.grpFirmaBilgileri.Controls.Add(Me.txtUnvan)
        Me.grpFirmaBilgileri.Controls.Add(Me.LabelControl8)
        Me.grpFirmaBilgileri.Controls.Add(Me.txtUlke)
        Me.grpFirmaBilgileri.Controls.Add(Me.LabelControl4)
        Me.grpFirmaBilgileri.Controls.Add(Me.txtDil)
        Me.grpFirmaBilgileri.Controls.Add(Me.LabelControl17)
        Me.grpFirmaBilgileri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpFirmaBilgileri.Location = New System.Drawing.Point(329, 3)
        Me.grpFirmaBilgileri.Name = "grpFirmaBilgileri"
        Me.grpFirmaBilgileri.Size = New System.Drawing.Size(374, 168)
        Me.grpFirmaBilgileri.TabIndex = 1
        Me.grpFirmaBilgileri.Text = "Firma ve Yetkili"
        '
        'grpTakipBilgileri
        '
        Me.grpTakipBilgileri.AppearanceCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.grpTakipBilgileri.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.grpTakipBilgileri.AppearanceCaption.Options.UseFont = True
        Me.grpTakipBilgileri.AppearanceCaption.Options.UseForeColor = True
        Me.grpTakipBilgileri.Controls.Add(Me.txtOneriKod)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl16)
        Me.grpTakipBilgileri.Controls.Add(Me.txtMail)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl5)
        Me.grpTakipBilgileri.Controls.Add(Me.txtTelefon)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl6)
        Me.grpTakipBilgileri.Controls.Add(Me.txtWeb)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl15)
        Me.grpTakipBilgileri.Controls.Add(Me.radioOncelik)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl9)
        Me.grpTakipBilgileri.Controls.Add(Me.radioZiyaretciTipi)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl10)
        Me.grpTakipBilgileri.Controls.Add(Me.radioAktiviteTipi)
        Me.grpTakipBilgileri.Controls.Add(Me.LabelControl11)
        Me.grpTakipBilgileri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTakipBilgileri.Location = New System.Drawing.Point(709, 3)
        Me.grpTakipBilgileri.Name = "grpTakipBilgileri"
        Me.grpTakipBilgileri.Size = New System.Drawing.Size(376, 274)
        Me.grpTakipBilgileri.TabIndex = 2
        Me.grpTakipBilgileri.Text = "İletişim ve Takip"
        '
        'grpNotlar
        '
        Me.grpNotlar.AppearanceCaption.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!)
        Me.grpNotlar.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.grpNotlar.AppearanceCaption.Options.UseFont = True
        Me.grpNotlar.AppearanceCaption.Options.UseForeColor = True
        Me.grpNotlar.Controls.Add(Me.txtNot)
        Me.grpNotlar.Controls.Add(Me.LabelControl14)
        Me.grpNotlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNotlar.Location = New System.Drawing.Point(3, 177)
        Me.grpNotlar.Name = "grpNotlar"
        Me.grpNotlar.Size = New System.Drawing.Size(700, 100)
        Me.grpNotlar.TabIndex = 3
        Me.grpNotlar.Text = "Görüşme Notları"
        '
        'txtId
        '
        Me.txtId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.Location = New System.Drawing.Point(108, 30)
        Me.txtId.MenuManager = Me.BarManager1
        Me.txtId.Name = "txtId"
        Me.txtId.Properties.ReadOnly = True
        Me.txtId.Properties.AutoHeight = False
        Me.txtId.Size = New System.Drawing.Size(198, 26)
        Me.txtId.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Kayıt No"
        '
        'txtOneriKod
        '
        Me.txtOneriKod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOneriKod.Location = New System.Drawing.Point(108, 30)
        Me.txtOneriKod.MenuManager = Me.BarManager1
        Me.txtOneriKod.Name = "txtOneriKod"
        Me.txtOneriKod.Properties.AutoHeight = False
        Me.txtOneriKod.Size = New System.Drawing.Size(254, 26)
        Me.txtOneriKod.TabIndex = 17
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl16.TabIndex = 18
        Me.LabelControl16.Text = "Öneri Kod"
        '
        'txtDil
        '
        Me.txtDil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDil.Location = New System.Drawing.Point(108, 134)
        Me.txtDil.MenuManager = Me.BarManager1
        Me.txtDil.Name = "txtDil"
        Me.txtDil.Properties.AutoHeight = False
        Me.txtDil.Size = New System.Drawing.Size(252, 26)
        Me.txtDil.TabIndex = 18
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 140)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(12, 13)
        Me.LabelControl17.TabIndex = 19
        Me.LabelControl17.Text = "Dil"
        '
        'txtGorusmeYapan
        '
        Me.txtGorusmeYapan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGorusmeYapan.Location = New System.Drawing.Point(108, 96)
        Me.txtGorusmeYapan.MenuManager = Me.BarManager1
        Me.txtGorusmeYapan.Name = "txtGorusmeYapan"
        Me.txtGorusmeYapan.Properties.ReadOnly = True
        Me.txtGorusmeYapan.Properties.AutoHeight = False
        Me.txtGorusmeYapan.Size = New System.Drawing.Size(198, 26)
        Me.txtGorusmeYapan.TabIndex = 2
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl13.TabIndex = 10
        Me.LabelControl13.Text = "Görüşme Yapan"
        '
        'txtFuarAdi
        '
        Me.txtFuarAdi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFuarAdi.Location = New System.Drawing.Point(108, 63)
        Me.txtFuarAdi.MenuManager = Me.BarManager1
        Me.txtFuarAdi.Name = "txtFuarAdi"
        Me.txtFuarAdi.Properties.ReadOnly = True
        Me.txtFuarAdi.Properties.AutoHeight = False
        Me.txtFuarAdi.Size = New System.Drawing.Size(198, 26)
        Me.txtFuarAdi.TabIndex = 1
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(14, 69)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl12.TabIndex = 8
        Me.LabelControl12.Text = "Fuar Adı"
        '
        'radioAktiviteTipi
        '
        Me.radioAktiviteTipi.EditValue = 0
        Me.radioAktiviteTipi.EnterMoveNextControl = True
        Me.radioAktiviteTipi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radioAktiviteTipi.Location = New System.Drawing.Point(108, 228)
        Me.radioAktiviteTipi.Name = "radioAktiviteTipi"
        Me.radioAktiviteTipi.Properties.Appearance.Options.UseTextOptions = True
        Me.radioAktiviteTipi.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.radioAktiviteTipi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Acil"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Olağan")})
        Me.radioAktiviteTipi.Size = New System.Drawing.Size(254, 28)
        Me.radioAktiviteTipi.TabIndex = 12
        Me.radioAktiviteTipi.Tag = "3"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(14, 235)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl11.TabIndex = 6
        Me.LabelControl11.Text = "Aktivite Tipi"
        '
        'radioZiyaretciTipi
        '
        Me.radioZiyaretciTipi.EditValue = 0
        Me.radioZiyaretciTipi.EnterMoveNextControl = True
        Me.radioZiyaretciTipi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radioZiyaretciTipi.Location = New System.Drawing.Point(108, 195)
        Me.radioZiyaretciTipi.Name = "radioZiyaretciTipi"
        Me.radioZiyaretciTipi.Properties.Appearance.Options.UseTextOptions = True
        Me.radioZiyaretciTipi.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.radioZiyaretciTipi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Son Kullanıcı"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Tedarikçi"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Potansiyel Bayii")})
        Me.radioZiyaretciTipi.Size = New System.Drawing.Size(254, 28)
        Me.radioZiyaretciTipi.TabIndex = 11
        Me.radioZiyaretciTipi.Tag = "3"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(14, 202)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl10.TabIndex = 4
        Me.LabelControl10.Text = "Ziyaretçi Tipi"
        '
        'radioOncelik
        '
        Me.radioOncelik.EditValue = 0
        Me.radioOncelik.EnterMoveNextControl = True
        Me.radioOncelik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radioOncelik.Location = New System.Drawing.Point(108, 162)
        Me.radioOncelik.Name = "radioOncelik"
        Me.radioOncelik.Properties.Appearance.Options.UseTextOptions = True
        Me.radioOncelik.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.radioOncelik.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Önemli"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Normal"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Takip Et")})
        Me.radioOncelik.Size = New System.Drawing.Size(254, 28)
        Me.radioOncelik.TabIndex = 10
        Me.radioOncelik.Tag = "3"
        '
        'txtTelefon
        '
        Me.txtTelefon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTelefon.Location = New System.Drawing.Point(108, 96)
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.Properties.AutoHeight = False
        Me.txtTelefon.Size = New System.Drawing.Size(254, 26)
        Me.txtTelefon.TabIndex = 9
        '
        'txtMail
        '
        Me.txtMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMail.Location = New System.Drawing.Point(108, 63)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Properties.AutoHeight = False
        Me.txtMail.Size = New System.Drawing.Size(254, 26)
        Me.txtMail.TabIndex = 8
        '
        'txtUnvan
        '
        Me.txtUnvan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUnvan.Location = New System.Drawing.Point(108, 82)
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Properties.AutoHeight = False
        Me.txtUnvan.Size = New System.Drawing.Size(252, 22)
        Me.txtUnvan.TabIndex = 7
        '
        'txtAdSoyad
        '
        Me.txtAdSoyad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdSoyad.Location = New System.Drawing.Point(108, 56)
        Me.txtAdSoyad.Name = "txtAdSoyad"
        Me.txtAdSoyad.Properties.AutoHeight = False
        Me.txtAdSoyad.Size = New System.Drawing.Size(252, 22)
        Me.txtAdSoyad.TabIndex = 6
        '
        'txtUlke
        '
        Me.txtUlke.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUlke.Location = New System.Drawing.Point(108, 108)
        Me.txtUlke.Name = "txtUlke"
        Me.txtUlke.Properties.AutoHeight = False
        Me.txtUlke.Size = New System.Drawing.Size(252, 22)
        Me.txtUlke.TabIndex = 5
        '
        'txtFirmaAdi
        '
        Me.txtFirmaAdi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirmaAdi.Location = New System.Drawing.Point(108, 30)
        Me.txtFirmaAdi.Name = "txtFirmaAdi"
        Me.txtFirmaAdi.Properties.AutoHeight = False
        Me.txtFirmaAdi.Size = New System.Drawing.Size(252, 22)
        Me.txtFirmaAdi.TabIndex = 4
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(14, 87)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl8.TabIndex = 1
        Me.LabelControl8.Text = "Ünvan"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "Telefon"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl7.TabIndex = 1
        Me.LabelControl7.Text = "Ad Soyad"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 69)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl5.TabIndex = 1
        Me.LabelControl5.Text = "Mail"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(14, 113)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl4.TabIndex = 1
        Me.LabelControl4.Text = "Ülke"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Firma Adı"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(14, 169)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl9.TabIndex = 1
        Me.LabelControl9.Text = "Öncelik"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 135)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Tarih"
        '
        'txtTarih
        '
        Me.txtTarih.EditValue = Nothing
        Me.txtTarih.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTarih.Location = New System.Drawing.Point(108, 129)
        Me.txtTarih.MenuManager = Me.BarManager1
        Me.txtTarih.Name = "txtTarih"
        Me.txtTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Properties.AutoHeight = False
        Me.txtTarih.Size = New System.Drawing.Size(198, 26)
        Me.txtTarih.TabIndex = 3
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 39)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl14.TabIndex = 13
        Me.LabelControl14.Text = "Notlar"
        '
        'txtNot
        '
        Me.txtNot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNot.Location = New System.Drawing.Point(108, 30)
        Me.txtNot.Name = "txtNot"
        Me.txtNot.Size = New System.Drawing.Size(578, 58)
        Me.txtNot.TabIndex = 14
        Me.txtNot.Text = ""
        '
        'txtWeb
        '
        Me.txtWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWeb.Location = New System.Drawing.Point(108, 129)
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Properties.AutoHeight = False
        Me.txtWeb.Size = New System.Drawing.Size(254, 26)
        Me.txtWeb.TabIndex = 16
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(14, 135)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl15.TabIndex = 15
        Me.LabelControl15.Text = "Web"
        '
        'FrmFuar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1108, 688)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmFuar.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "FrmFuar"
        Me.MinimumSize = New System.Drawing.Size(1120, 720)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fuar Kayıt"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grpKayitBilgileri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKayitBilgileri.ResumeLayout(False)
        Me.grpKayitBilgileri.PerformLayout()
        CType(Me.grpFirmaBilgileri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFirmaBilgileri.ResumeLayout(False)
        Me.grpFirmaBilgileri.PerformLayout()
        CType(Me.grpTakipBilgileri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTakipBilgileri.ResumeLayout(False)
        Me.grpTakipBilgileri.PerformLayout()
        CType(Me.grpNotlar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNotlar.ResumeLayout(False)
        Me.grpNotlar.PerformLayout()
        CType(Me.txtId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOneriKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGorusmeYapan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFuarAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioAktiviteTipi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioZiyaretciTipi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioOncelik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelefon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUnvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdSoyad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUlke.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFirmaAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents btnKaydet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpKayitBilgileri As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpFirmaBilgileri As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpTakipBilgileri As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpNotlar As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtTelefon As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUnvan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAdSoyad As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUlke As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFirmaAdi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTarih As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents radioZiyaretciTipi As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents radioOncelik As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents radioAktiviteTipi As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGorusmeYapan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFuarAdi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOneriKod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDil As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtWeb As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNot As RichTextBox
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
End Class
