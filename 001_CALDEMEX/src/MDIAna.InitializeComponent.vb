Partial Class MDIAna
    Inherits System.Windows.Forms.Form

    ' Menu items for the forms and handlers that no menu reached before.
    Friend WithEvents SayimIslemleriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These items are nested under SayimIslemleriToolStripMenuItem, which InitializeComponent
    ''' places in the Stok drop-down.
    ''' </summary>
    Friend WithEvents SayimGirisiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SayimFisListesiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SayimHareketIslemeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SayimIptalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SayimSifirlamaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StokSatisRaporuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators 16, 17 and 18 only divide groups in the Stok, Cari and Fatura drop-downs.
    ''' </summary>
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SmsGonderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmsRaporuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WithEvents lets FaturaIrsaliyeIptalToolStripMenuItem_Click attach through its Handles
    ''' clause. Without it, that clause does not compile.
    ''' </summary>
    Friend WithEvents FaturaIrsaliyeIptalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PlasiyerKartiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlasiyerRaporuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HesapKartlariToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSatisFisiIptal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaketServisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DovizTanimlamaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' InitializeComponent runs first, so every menu item and panel exists before any click handler
    ''' or FormClosing touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container owns the two timers and the image list, because they were
            ' created with it. It is disposed only on an explicit Dispose, not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base form release its resources even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KapatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BirimKartıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrupKartıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrupBazlıStokListesiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeraziÜrünleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokHareketGirisCıkısToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimGirisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimFisListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimHareketIslemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimIptalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SayimSifirlamaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokMiktarRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KritikSeviyeStokRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TETTSKTGeçenÜrünlerRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TeraziRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokSatisRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.RafEtiketiTasarımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrunEtiketiTasarimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DovizliRafEtiketiMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CokluRafEtiketiYazdirmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariKartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariHesaplarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CariHesapKayıtlarıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.SmsGonderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmsRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturalarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaIrsaliyeIptalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaGidenKutusuMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.FaturaDizaynToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaAlanBilgileriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaAlanSabitDegerleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlasiyerKartiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlasiyerRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasalarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HesapKartlariToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaEkstresiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HizliSatisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HızlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.HızlıSatısFisleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSatisFisiIptal = New System.Windows.Forms.ToolStripMenuItem()
        Me.VardiyaIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaketServisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.HizliSatisRaporToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatışRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatısRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrupBazliSatisRaporuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatilanUrunlerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KarZararRaporuMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnCokSatilanAdetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncoksatilanTutarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.RaporŞablonlarıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DovizMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DovizTanimlamaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.VeriTransferiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LisansBilgileriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnerimVarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.YedeklemeIslemiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgramHakkındaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.VeritabanıIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnsatisfatura = New System.Windows.Forms.Button()
        Me.Btnalimfatura = New System.Windows.Forms.Button()
        Me.BtnCarikart = New System.Windows.Forms.Button()
        Me.BtnStokKarti = New System.Windows.Forms.Button()
        Me.BtnKasaislemler = New System.Windows.Forms.Button()
        Me.BtnHizliSatis = New System.Windows.Forms.Button()
        Me.BtnZrapor = New System.Windows.Forms.Button()
        Me.BtnCikis = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblgun = New System.Windows.Forms.Label()
        Me.lblayyil = New System.Windows.Forms.Label()
        Me.lblgunadi = New System.Windows.Forms.Label()
        Me.lblsaat = New System.Windows.Forms.Label()
        Me.lblsaniye = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEtiket = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusGunSayisi = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEtiket2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.MetroPanel3 = New System.Windows.Forms.Panel()
        Me.MetroLabel1 = New System.Windows.Forms.Label()
        Me.MetroLabel2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.BtnTamamVardiya = New System.Windows.Forms.Button()
        Me.BtnKapatVardiya = New System.Windows.Forms.Button()
        Me.PanelGrupBazlıRapor = New System.Windows.Forms.Panel()
        Me.LblBaslik = New System.Windows.Forms.Label()
        Me.LblBaslik2 = New System.Windows.Forms.Label()
        Me.DtIlkTarih = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtSonTarih = New System.Windows.Forms.DateTimePicker()
        Me.LblGrupadi = New System.Windows.Forms.Label()
        Me.CboxGrup = New System.Windows.Forms.ComboBox()
        Me.BtnTaasrimGrupBazli = New System.Windows.Forms.Button()
        Me.BtnOnizlemeGrupBazli = New System.Windows.Forms.Button()
        Me.BtnKapatGrupBazli = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerGunUyari = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroPanel3.SuspendLayout()
        Me.PanelGrupBazlıRapor.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.StokToolStripMenuItem, Me.CariToolStripMenuItem, Me.FaturaToolStripMenuItem, Me.KasaToolStripMenuItem, Me.HizliSatisToolStripMenuItem, Me.ToolsMenu, Me.WindowsMenu, Me.YardımToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'Menu items
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KapatToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "Dosya"
        Me.KapatToolStripMenuItem.Name = "KapatToolStripMenuItem"
        Me.KapatToolStripMenuItem.Text = "Kapat"
        Me.StokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BirimKartıToolStripMenuItem, Me.GrupKartıToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.GrupBazlıStokListesiToolStripMenuItem1, Me.TeraziÜrünleriToolStripMenuItem, Me.ToolStripSeparator2, Me.StokHareketGirisCıkısToolStripMenuItem, Me.SayimIslemleriToolStripMenuItem, Me.ToolStripSeparator3, Me.StokToolStripMenuItem1, Me.ToolStripSeparator16, Me.RafEtiketiTasarımToolStripMenuItem, Me.UrunEtiketiTasarimToolStripMenuItem, Me.DovizliRafEtiketiMenuItem, Me.CokluRafEtiketiYazdirmaToolStripMenuItem})
        Me.StokToolStripMenuItem.Name = "StokToolStripMenuItem"
        Me.StokToolStripMenuItem.Text = "Stok"
        Me.BirimKartıToolStripMenuItem.Name = "BirimKartıToolStripMenuItem"
        Me.BirimKartıToolStripMenuItem.Text = "Birim Kartı"
        Me.GrupKartıToolStripMenuItem.Name = "GrupKartıToolStripMenuItem"
        Me.GrupKartıToolStripMenuItem.Text = "Grup Kartı"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Depo Kartı"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Stok Kartı"
        Me.GrupBazlıStokListesiToolStripMenuItem1.Name = "GrupBazlıStokListesiToolStripMenuItem1"
        Me.GrupBazlıStokListesiToolStripMenuItem1.Text = "Grup Bazlı Stok Listesi"
        Me.TeraziÜrünleriToolStripMenuItem.Name = "TeraziÜrünleriToolStripMenuItem"
        Me.TeraziÜrünleriToolStripMenuItem.Text = "Terazi Ürünleri"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.StokHareketGirisCıkısToolStripMenuItem.Name = "StokHareketGirisCıkısToolStripMenuItem"
        Me.StokHareketGirisCıkısToolStripMenuItem.Text = "Stok Hareket Giriş / Çıkış"
        Me.SayimIslemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SayimGirisiToolStripMenuItem, Me.SayimFisListesiToolStripMenuItem, Me.SayimHareketIslemeToolStripMenuItem, Me.SayimIptalToolStripMenuItem, Me.SayimSifirlamaToolStripMenuItem})
        Me.SayimIslemleriToolStripMenuItem.Name = "SayimIslemleriToolStripMenuItem"
        Me.SayimIslemleriToolStripMenuItem.Text = "Sayım İşlemleri"
        Me.SayimGirisiToolStripMenuItem.Name = "SayimGirisiToolStripMenuItem"
        Me.SayimGirisiToolStripMenuItem.Text = "Sayım Girişi"
        Me.SayimFisListesiToolStripMenuItem.Name = "SayimFisListesiToolStripMenuItem"
        Me.SayimFisListesiToolStripMenuItem.Text = "Sayım Fiş Listesi"
        Me.SayimHareketIslemeToolStripMenuItem.Name = "SayimHareketIslemeToolStripMenuItem"
        Me.SayimHareketIslemeToolStripMenuItem.Text = "Sayım Hareketleri İşleme"
        Me.SayimIptalToolStripMenuItem.Name = "SayimIptalToolStripMenuItem"
        Me.SayimIptalToolStripMenuItem.Text = "Sayım İptal İşlemi"
        Me.SayimSifirlamaToolStripMenuItem.Name = "SayimSifirlamaToolStripMenuItem"
        Me.SayimSifirlamaToolStripMenuItem.Text = "Sayılmayan Stokların Sıfırlanması"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.StokToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokMiktarRaporuToolStripMenuItem, Me.KritikSeviyeStokRaporuToolStripMenuItem, Me.TETTSKTGeçenÜrünlerRaporuToolStripMenuItem, Me.ToolStripSeparator10, Me.TeraziRaporuToolStripMenuItem, Me.StokSatisRaporuToolStripMenuItem})
        Me.StokToolStripMenuItem1.Name = "StokToolStripMenuItem1"
        Me.StokToolStripMenuItem1.Text = "Raporlar"
        Me.StokMiktarRaporuToolStripMenuItem.Name = "StokMiktarRaporuToolStripMenuItem"
        Me.StokMiktarRaporuToolStripMenuItem.Text = "Stok Miktar Raporu"
        Me.KritikSeviyeStokRaporuToolStripMenuItem.Name = "KritikSeviyeStokRaporuToolStripMenuItem"
        Me.KritikSeviyeStokRaporuToolStripMenuItem.Text = "Kritik Seviye Stok Raporu"
        Me.TETTSKTGeçenÜrünlerRaporuToolStripMenuItem.Name = "TETTSKTGeçenÜrünlerRaporuToolStripMenuItem"
        Me.TETTSKTGeçenÜrünlerRaporuToolStripMenuItem.Text = "TETT - SKT Geçen Ürünler Raporu"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.TeraziRaporuToolStripMenuItem.Name = "TeraziRaporuToolStripMenuItem"
        Me.TeraziRaporuToolStripMenuItem.Text = "Terazi Raporu"
        Me.StokSatisRaporuToolStripMenuItem.Name = "StokSatisRaporuToolStripMenuItem"
        Me.StokSatisRaporuToolStripMenuItem.Text = "Satış Raporu"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.RafEtiketiTasarımToolStripMenuItem.Name = "RafEtiketiTasarımToolStripMenuItem"
        Me.RafEtiketiTasarımToolStripMenuItem.Text = "Raf Etiketi Tasarımı"
        Me.UrunEtiketiTasarimToolStripMenuItem.Name = "UrunEtiketiTasarimToolStripMenuItem"
        Me.UrunEtiketiTasarimToolStripMenuItem.Text = "Ürün Etiketi Tasarımı"
        Me.DovizliRafEtiketiMenuItem.Name = "DovizliRafEtiketiMenuItem"
        Me.DovizliRafEtiketiMenuItem.Text = "Dövizli Raf Etiketi Tasarımı"
        Me.CokluRafEtiketiYazdirmaToolStripMenuItem.Name = "CokluRafEtiketiYazdirmaToolStripMenuItem"
        Me.CokluRafEtiketiYazdirmaToolStripMenuItem.Text = "Çoklu Raf Etiketi Yazdırma"
        Me.CariToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CariKartToolStripMenuItem, Me.CariHesaplarToolStripMenuItem, Me.ToolStripSeparator6, Me.CariHesapKayıtlarıToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem3, Me.ToolStripSeparator17, Me.SmsGonderToolStripMenuItem, Me.SmsRaporuToolStripMenuItem})
        Me.CariToolStripMenuItem.Name = "CariToolStripMenuItem"
        Me.CariToolStripMenuItem.Text = "Cari"
        Me.CariKartToolStripMenuItem.Name = "CariKartToolStripMenuItem"
        Me.CariKartToolStripMenuItem.Text = "Cari Kart"
        Me.CariHesaplarToolStripMenuItem.Name = "CariHesaplarToolStripMenuItem"
        Me.CariHesaplarToolStripMenuItem.Text = "Cari Hesaplar"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.CariHesapKayıtlarıToolStripMenuItem.Name = "CariHesapKayıtlarıToolStripMenuItem"
        Me.CariHesapKayıtlarıToolStripMenuItem.Text = "Cari Hesap Kayıtları"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Hızlı İşlem Fişi"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.SmsGonderToolStripMenuItem.Name = "SmsGonderToolStripMenuItem"
        Me.SmsGonderToolStripMenuItem.Text = "SMS Gönder"
        Me.SmsRaporuToolStripMenuItem.Name = "SmsRaporuToolStripMenuItem"
        Me.SmsRaporuToolStripMenuItem.Text = "SMS Raporu"
        Me.FaturaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FaturalarToolStripMenuItem1, Me.FaturaIrsaliyeIptalToolStripMenuItem, Me.FaturaGidenKutusuMenuItem, Me.ToolStripSeparator8, Me.FaturaDizaynToolStripMenuItem, Me.ToolStripSeparator18, Me.PlasiyerKartiToolStripMenuItem, Me.PlasiyerRaporuToolStripMenuItem})
        Me.FaturaToolStripMenuItem.Name = "FaturaToolStripMenuItem"
        Me.FaturaToolStripMenuItem.Text = "Fatura"
        Me.FaturalarToolStripMenuItem1.Name = "FaturalarToolStripMenuItem1"
        Me.FaturalarToolStripMenuItem1.Text = "Faturalar"
        Me.FaturaIrsaliyeIptalToolStripMenuItem.Name = "FaturaIrsaliyeIptalToolStripMenuItem"
        Me.FaturaIrsaliyeIptalToolStripMenuItem.Text = "Fatura / İrsaliye İptal"
        Me.FaturaGidenKutusuMenuItem.Name = "FaturaGidenKutusuMenuItem"
        Me.FaturaGidenKutusuMenuItem.Text = "Fatura Giden Kutusu"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.FaturaDizaynToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FaturaAlanBilgileriToolStripMenuItem, Me.FaturaAlanSabitDegerleriToolStripMenuItem})
        Me.FaturaDizaynToolStripMenuItem.Name = "FaturaDizaynToolStripMenuItem"
        Me.FaturaDizaynToolStripMenuItem.Text = "Fatura Dizayn"
        Me.FaturaAlanBilgileriToolStripMenuItem.Name = "FaturaAlanBilgileriToolStripMenuItem"
        Me.FaturaAlanBilgileriToolStripMenuItem.Text = "Fatura Alan Bilgileri"
        Me.FaturaAlanSabitDegerleriToolStripMenuItem.Name = "FaturaAlanSabitDegerleriToolStripMenuItem"
        Me.FaturaAlanSabitDegerleriToolStripMenuItem.Text = "Fatura Alan Sabit Değerleri"
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.PlasiyerKartiToolStripMenuItem.Name = "PlasiyerKartiToolStripMenuItem"
        Me.PlasiyerKartiToolStripMenuItem.Text = "Plasiyer Kartı"
        Me.PlasiyerRaporuToolStripMenuItem.Name = "PlasiyerRaporuToolStripMenuItem"
        Me.PlasiyerRaporuToolStripMenuItem.Text = "Plasiyer Raporu"
        Me.KasaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KasalarToolStripMenuItem, Me.KasaIslemleriToolStripMenuItem, Me.HesapKartlariToolStripMenuItem, Me.KasaToolStripMenuItem1})
        Me.KasaToolStripMenuItem.Name = "KasaToolStripMenuItem"
        Me.KasaToolStripMenuItem.Text = "Kasa"
        Me.KasalarToolStripMenuItem.Name = "KasalarToolStripMenuItem"
        Me.KasalarToolStripMenuItem.Text = "Kasalar"
        Me.KasaIslemleriToolStripMenuItem.Name = "KasaIslemleriToolStripMenuItem"
        Me.KasaIslemleriToolStripMenuItem.Text = "Kasa İşlemleri"
        Me.HesapKartlariToolStripMenuItem.Name = "HesapKartlariToolStripMenuItem"
        Me.HesapKartlariToolStripMenuItem.Text = "Hesap Kartları"
        Me.KasaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KasaEkstresiToolStripMenuItem})
        Me.KasaToolStripMenuItem1.Name = "KasaToolStripMenuItem1"
        Me.KasaToolStripMenuItem1.Text = "Raporlar"
        Me.KasaEkstresiToolStripMenuItem.Name = "KasaEkstresiToolStripMenuItem"
        Me.KasaEkstresiToolStripMenuItem.Text = "Kasa Ekstresi"
        Me.HizliSatisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HızlToolStripMenuItem, Me.ToolStripSeparator9, Me.HızlıSatısFisleriToolStripMenuItem, Me.MenuItemSatisFisiIptal, Me.VardiyaIslemleriToolStripMenuItem, Me.PaketServisToolStripMenuItem, Me.ParametrelerToolStripMenuItem, Me.ToolStripSeparator12, Me.HizliSatisRaporToolStripMenuItem, Me.ToolStripSeparator13, Me.RaporŞablonlarıToolStripMenuItem})
        Me.HizliSatisToolStripMenuItem.Name = "HizliSatisToolStripMenuItem"
        Me.HizliSatisToolStripMenuItem.Text = "Hızlı Satış"
        Me.HızlToolStripMenuItem.Name = "HızlToolStripMenuItem"
        Me.HızlToolStripMenuItem.Text = "Hızlı Satış"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.HızlıSatısFisleriToolStripMenuItem.Name = "HızlıSatısFisleriToolStripMenuItem"
        Me.HızlıSatısFisleriToolStripMenuItem.Text = "Hızlı Satış Fişleri"
        Me.MenuItemSatisFisiIptal.Name = "MenuItemSatisFisiIptal"
        Me.MenuItemSatisFisiIptal.Text = "Hızlı Satış Fişi İptal"
        Me.VardiyaIslemleriToolStripMenuItem.Name = "VardiyaIslemleriToolStripMenuItem"
        Me.VardiyaIslemleriToolStripMenuItem.Text = "Vardiya İşlemleri"
        Me.PaketServisToolStripMenuItem.Name = "PaketServisToolStripMenuItem"
        Me.PaketServisToolStripMenuItem.Text = "Paket Servis Sipariş Listesi"
        Me.ParametrelerToolStripMenuItem.Name = "ParametrelerToolStripMenuItem"
        Me.ParametrelerToolStripMenuItem.Text = "Parametreler"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.HizliSatisRaporToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XRaporuToolStripMenuItem, Me.ZRaporuToolStripMenuItem, Me.SatışRaporuToolStripMenuItem, Me.SatısRaporuToolStripMenuItem, Me.GrupBazliSatisRaporuToolStripMenuItem, Me.SatilanUrunlerMenuItem, Me.KarZararRaporuMenuItem, Me.EnCokSatilanAdetToolStripMenuItem, Me.EncoksatilanTutarToolStripMenuItem})
        Me.HizliSatisRaporToolStripMenuItem.Name = "HizliSatisRaporToolStripMenuItem"
        Me.HizliSatisRaporToolStripMenuItem.Text = "Raporlar"
        Me.XRaporuToolStripMenuItem.Name = "XRaporuToolStripMenuItem"
        Me.XRaporuToolStripMenuItem.Text = "X Raporu"
        Me.ZRaporuToolStripMenuItem.Name = "ZRaporuToolStripMenuItem"
        Me.ZRaporuToolStripMenuItem.Text = "Z Raporu Tasarımı"
        Me.SatışRaporuToolStripMenuItem.Name = "SatışRaporuToolStripMenuItem"
        Me.SatışRaporuToolStripMenuItem.Text = "Vardiya Satış Raporu"
        Me.SatısRaporuToolStripMenuItem.Name = "SatısRaporuToolStripMenuItem"
        Me.SatısRaporuToolStripMenuItem.Text = "Satış Raporu"
        Me.GrupBazliSatisRaporuToolStripMenuItem.Name = "GrupBazliSatisRaporuToolStripMenuItem"
        Me.GrupBazliSatisRaporuToolStripMenuItem.Text = "Grup Bazlı Satış Raporu"
        Me.SatilanUrunlerMenuItem.Name = "SatilanUrunlerMenuItem"
        Me.SatilanUrunlerMenuItem.Text = "Satılan Ürün Miktar Raporu (Gün Bazlı)"
        Me.KarZararRaporuMenuItem.Name = "KarZararRaporuMenuItem"
        Me.KarZararRaporuMenuItem.Text = "Kar / Zarar Raporu"
        Me.EnCokSatilanAdetToolStripMenuItem.Name = "EnCokSatilanAdetToolStripMenuItem"
        Me.EnCokSatilanAdetToolStripMenuItem.Text = "En Çok Satılan Ürünler (Miktar)"
        Me.EncoksatilanTutarToolStripMenuItem.Name = "EncoksatilanTutarToolStripMenuItem"
        Me.EncoksatilanTutarToolStripMenuItem.Text = "En Çok Satılan Ürünler (Tutar)"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.RaporŞablonlarıToolStripMenuItem.Name = "RaporŞablonlarıToolStripMenuItem"
        Me.RaporŞablonlarıToolStripMenuItem.Text = "Rapor Şablonları"
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DovizMenuItem, Me.DovizTanimlamaToolStripMenuItem, Me.ToolStripSeparator15, Me.VeriTransferiToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "Araçlar"
        Me.DovizMenuItem.Name = "DovizMenuItem"
        Me.DovizMenuItem.Text = "Döviz Kurları"
        Me.DovizTanimlamaToolStripMenuItem.Name = "DovizTanimlamaToolStripMenuItem"
        Me.DovizTanimlamaToolStripMenuItem.Text = "Döviz Tanımlama"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.VeriTransferiToolStripMenuItem.Name = "VeriTransferiToolStripMenuItem"
        Me.VeriTransferiToolStripMenuItem.Text = "Veri Transferi"
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Text = "Pencere"
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Text = "Tümünü Kapat"
        Me.YardımToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LisansBilgileriToolStripMenuItem, Me.ToolStripSeparator1, Me.OnerimVarToolStripMenuItem, Me.ToolStripSeparator4, Me.YedeklemeIslemiToolStripMenuItem, Me.ToolStripSeparator5, Me.ProgramHakkındaToolStripMenuItem, Me.ToolStripSeparator14, Me.VeritabanıIslemleriToolStripMenuItem})
        Me.YardımToolStripMenuItem.Name = "YardımToolStripMenuItem"
        Me.YardımToolStripMenuItem.Text = "Yardım"
        Me.LisansBilgileriToolStripMenuItem.Name = "LisansBilgileriToolStripMenuItem"
        Me.LisansBilgileriToolStripMenuItem.Text = "Lisans Bilgileri"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.OnerimVarToolStripMenuItem.Name = "OnerimVarToolStripMenuItem"
        Me.OnerimVarToolStripMenuItem.Text = "Önerim Var"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.YedeklemeIslemiToolStripMenuItem.Name = "YedeklemeIslemiToolStripMenuItem"
        Me.YedeklemeIslemiToolStripMenuItem.Text = "Yedekleme İşlemi"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ProgramHakkındaToolStripMenuItem.Name = "ProgramHakkındaToolStripMenuItem"
        Me.ProgramHakkındaToolStripMenuItem.Text = "Program Hakkında"
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.VeritabanıIslemleriToolStripMenuItem.Name = "VeritabanıIslemleriToolStripMenuItem"
        Me.VeritabanıIslemleriToolStripMenuItem.Text = "Veritabanı İşlemleri"
        Me.FaturaGidenKutusuMenuItem.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnsatisfatura)
        Me.Panel1.Controls.Add(Me.Btnalimfatura)
        Me.Panel1.Controls.Add(Me.BtnCarikart)
        Me.Panel1.Controls.Add(Me.BtnStokKarti)
        Me.Panel1.Controls.Add(Me.BtnKasaislemler)
        Me.Panel1.Controls.Add(Me.BtnHizliSatis)
        Me.Panel1.Controls.Add(Me.BtnZrapor)
        Me.Panel1.Controls.Add(Me.BtnCikis)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 66)
        Me.Panel1.TabIndex = 1
        '
        'Btnsatisfatura
        '
        Me.Btnsatisfatura.Location = New System.Drawing.Point(3, 3)
        Me.Btnsatisfatura.Name = "Btnsatisfatura"
        Me.Btnsatisfatura.Size = New System.Drawing.Size(75, 60)
        Me.Btnsatisfatura.TabIndex = 0
        Me.Btnsatisfatura.Text = "Satış Faturası"
        Me.Btnsatisfatura.UseVisualStyleBackColor = True
        '
        'Btnalimfatura
        '
        Me.Btnalimfatura.Location = New System.Drawing.Point(84, 3)
        Me.Btnalimfatura.Name = "Btnalimfatura"
        Me.Btnalimfatura.Size = New System.Drawing.Size(75, 60)
        Me.Btnalimfatura.TabIndex = 1
        Me.Btnalimfatura.Text = "Alım Faturası"
        Me.Btnalimfatura.UseVisualStyleBackColor = True
        '
        'BtnCarikart
        '
        Me.BtnCarikart.Location = New System.Drawing.Point(165, 3)
        Me.BtnCarikart.Name = "BtnCarikart"
        Me.BtnCarikart.Size = New System.Drawing.Size(75, 60)
        Me.BtnCarikart.TabIndex = 2
        Me.BtnCarikart.Text = "Cari Kart"
        Me.BtnCarikart.UseVisualStyleBackColor = True
        '
        'BtnStokKarti
        '
        Me.BtnStokKarti.Location = New System.Drawing.Point(246, 3)
        Me.BtnStokKarti.Name = "BtnStokKarti"
        Me.BtnStokKarti.Size = New System.Drawing.Size(75, 60)
        Me.BtnStokKarti.TabIndex = 3
        Me.BtnStokKarti.Text = "Stok Kartı"
        Me.BtnStokKarti.UseVisualStyleBackColor = True
        '
        'BtnKasaislemler
        '
        Me.BtnKasaislemler.Location = New System.Drawing.Point(327, 3)
        Me.BtnKasaislemler.Name = "BtnKasaislemler"
        Me.BtnKasaislemler.Size = New System.Drawing.Size(75, 60)
        Me.BtnKasaislemler.TabIndex = 4
        Me.BtnKasaislemler.Text = "Kasa İşlemleri"
        Me.BtnKasaislemler.UseVisualStyleBackColor = True
        '
        'BtnHizliSatis
        '
        Me.BtnHizliSatis.Location = New System.Drawing.Point(408, 3)
        Me.BtnHizliSatis.Name = "BtnHizliSatis"
        Me.BtnHizliSatis.Size = New System.Drawing.Size(75, 60)
        Me.BtnHizliSatis.TabIndex = 5
        Me.BtnHizliSatis.Text = "Hızlı Satış"
        Me.BtnHizliSatis.UseVisualStyleBackColor = True
        '
        'BtnZrapor
        '
        Me.BtnZrapor.Location = New System.Drawing.Point(489, 3)
        Me.BtnZrapor.Name = "BtnZrapor"
        Me.BtnZrapor.Size = New System.Drawing.Size(75, 60)
        Me.BtnZrapor.TabIndex = 6
        Me.BtnZrapor.Text = "Z Raporu"
        Me.BtnZrapor.UseVisualStyleBackColor = True
        '
        'BtnCikis
        '
        Me.BtnCikis.Location = New System.Drawing.Point(570, 3)
        Me.BtnCikis.Name = "BtnCikis"
        Me.BtnCikis.Size = New System.Drawing.Size(75, 60)
        Me.BtnCikis.TabIndex = 7
        Me.BtnCikis.Text = "Çıkış"
        Me.BtnCikis.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblgun)
        Me.Panel2.Controls.Add(Me.lblayyil)
        Me.Panel2.Controls.Add(Me.lblgunadi)
        Me.Panel2.Controls.Add(Me.lblsaat)
        Me.Panel2.Controls.Add(Me.lblsaniye)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(780, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 66)
        Me.Panel2.TabIndex = 8
        '
        'lblgun
        '
        Me.lblgun.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblgun.Location = New System.Drawing.Point(3, 3)
        Me.lblgun.Name = "lblgun"
        Me.lblgun.Size = New System.Drawing.Size(55, 40)
        Me.lblgun.TabIndex = 0
        Me.lblgun.Text = "01"
        '
        'lblayyil
        '
        Me.lblayyil.Location = New System.Drawing.Point(60, 8)
        Me.lblayyil.Name = "lblayyil"
        Me.lblayyil.Size = New System.Drawing.Size(90, 15)
        Me.lblayyil.TabIndex = 1
        Me.lblayyil.Text = "Ocak 2000"
        '
        'lblgunadi
        '
        Me.lblgunadi.Location = New System.Drawing.Point(60, 26)
        Me.lblgunadi.Name = "lblgunadi"
        Me.lblgunadi.Size = New System.Drawing.Size(90, 15)
        Me.lblgunadi.TabIndex = 2
        Me.lblgunadi.Text = "Pazartesi"
        '
        'lblsaat
        '
        Me.lblsaat.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblsaat.Location = New System.Drawing.Point(150, 5)
        Me.lblsaat.Name = "lblsaat"
        Me.lblsaat.Size = New System.Drawing.Size(65, 25)
        Me.lblsaat.TabIndex = 3
        Me.lblsaat.Text = "00:00"
        '
        'lblsaniye
        '
        Me.lblsaniye.Location = New System.Drawing.Point(170, 30)
        Me.lblsaniye.Name = "lblsaniye"
        Me.lblsaniye.Size = New System.Drawing.Size(30, 15)
        Me.lblsaniye.TabIndex = 4
        Me.lblsaniye.Text = "00"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusEtiket, Me.ToolStripStatusGunSayisi, Me.ToolStripStatusEtiket2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 628)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Spring = True
        Me.ToolStripStatusEtiket.Name = "ToolStripStatusEtiket"
        Me.ToolStripStatusEtiket.Text = "Lisans Bitimine Kalan :"
        Me.ToolStripStatusEtiket.Visible = False
        Me.ToolStripStatusGunSayisi.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusGunSayisi.Name = "ToolStripStatusGunSayisi"
        Me.ToolStripStatusGunSayisi.Text = "0"
        Me.ToolStripStatusGunSayisi.Visible = False
        Me.ToolStripStatusEtiket2.Name = "ToolStripStatusEtiket2"
        Me.ToolStripStatusEtiket2.Text = "Gün"
        Me.ToolStripStatusEtiket2.Visible = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ListView1)
        Me.GroupBox13.Controls.Add(Me.DataGridView1)
        Me.GroupBox13.Controls.Add(Me.Button14)
        Me.GroupBox13.Controls.Add(Me.Button15)
        Me.GroupBox13.Controls.Add(Me.Button16)
        Me.GroupBox13.Location = New System.Drawing.Point(300, 150)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(400, 300)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Rapor Dizaynları"
        Me.GroupBox13.Visible = False
        '
        'ListView1
        '
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ımageList1
        Me.ListView1.Location = New System.Drawing.Point(6, 19)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(388, 235)
        Me.ListView1.SmallImageList = Me.ımageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ımageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(100, 50)
        Me.DataGridView1.TabIndex = 4
        Me.DataGridView1.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(319, 262)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 30)
        Me.Button14.TabIndex = 3
        Me.Button14.Text = "Kapat"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(157, 262)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 30)
        Me.Button15.TabIndex = 1
        Me.Button15.Text = "Önizleme"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(238, 262)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 30)
        Me.Button16.TabIndex = 2
        Me.Button16.Text = "Tasarım"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'MetroPanel3
        '
        Me.MetroPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroPanel3.Controls.Add(Me.MetroLabel1)
        Me.MetroPanel3.Controls.Add(Me.MetroLabel2)
        Me.MetroPanel3.Controls.Add(Me.Label17)
        Me.MetroPanel3.Controls.Add(Me.ComboBox1)
        Me.MetroPanel3.Controls.Add(Me.BtnTamamVardiya)
        Me.MetroPanel3.Controls.Add(Me.BtnKapatVardiya)
        Me.MetroPanel3.Location = New System.Drawing.Point(333, 216)
        Me.MetroPanel3.Name = "MetroPanel3"
        Me.MetroPanel3.Size = New System.Drawing.Size(300, 150)
        Me.MetroPanel3.TabIndex = 4
        Me.MetroPanel3.Visible = False
        '
        'MetroLabel1
        '
        Me.MetroLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroLabel1.Location = New System.Drawing.Point(10, 8)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(280, 22)
        Me.MetroLabel1.TabIndex = 0
        Me.MetroLabel1.Text = "Z Raporu"
        '
        'MetroLabel2
        '
        Me.MetroLabel2.Location = New System.Drawing.Point(10, 34)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(280, 18)
        Me.MetroLabel2.TabIndex = 1
        Me.MetroLabel2.Text = "Raporu alınacak vardiyayı seçiniz."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 18)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Vardiya No :"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(90, 63)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'BtnTamamVardiya
        '
        Me.BtnTamamVardiya.Location = New System.Drawing.Point(134, 105)
        Me.BtnTamamVardiya.Name = "BtnTamamVardiya"
        Me.BtnTamamVardiya.Size = New System.Drawing.Size(75, 30)
        Me.BtnTamamVardiya.TabIndex = 4
        Me.BtnTamamVardiya.Text = "Tamam"
        Me.BtnTamamVardiya.UseVisualStyleBackColor = True
        '
        'BtnKapatVardiya
        '
        Me.BtnKapatVardiya.Location = New System.Drawing.Point(215, 105)
        Me.BtnKapatVardiya.Name = "BtnKapatVardiya"
        Me.BtnKapatVardiya.Size = New System.Drawing.Size(75, 30)
        Me.BtnKapatVardiya.TabIndex = 5
        Me.BtnKapatVardiya.Text = "Kapat"
        Me.BtnKapatVardiya.UseVisualStyleBackColor = True
        '
        'PanelGrupBazlıRapor
        '
        Me.PanelGrupBazlıRapor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGrupBazlıRapor.Controls.Add(Me.LblBaslik)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.LblBaslik2)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.DtIlkTarih)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.Label1)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.DtSonTarih)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.LblGrupadi)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.CboxGrup)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.BtnTaasrimGrupBazli)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.BtnOnizlemeGrupBazli)
        Me.PanelGrupBazlıRapor.Controls.Add(Me.BtnKapatGrupBazli)
        Me.PanelGrupBazlıRapor.Location = New System.Drawing.Point(333, 216)
        Me.PanelGrupBazlıRapor.Name = "PanelGrupBazlıRapor"
        Me.PanelGrupBazlıRapor.Size = New System.Drawing.Size(330, 180)
        Me.PanelGrupBazlıRapor.TabIndex = 5
        Me.PanelGrupBazlıRapor.Visible = False
        '
        'LblBaslik
        '
        Me.LblBaslik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblBaslik.Location = New System.Drawing.Point(10, 8)
        Me.LblBaslik.Name = "LblBaslik"
        Me.LblBaslik.Size = New System.Drawing.Size(310, 22)
        Me.LblBaslik.TabIndex = 0
        Me.LblBaslik.Text = "Grup Bazlı Satış Raporu"
        '
        'LblBaslik2
        '
        Me.LblBaslik2.Location = New System.Drawing.Point(10, 40)
        Me.LblBaslik2.Name = "LblBaslik2"
        Me.LblBaslik2.Size = New System.Drawing.Size(90, 18)
        Me.LblBaslik2.TabIndex = 1
        Me.LblBaslik2.Text = "Tarih Aralığı :"
        '
        'DtIlkTarih
        '
        Me.DtIlkTarih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtIlkTarih.Location = New System.Drawing.Point(105, 37)
        Me.DtIlkTarih.Name = "DtIlkTarih"
        Me.DtIlkTarih.Size = New System.Drawing.Size(95, 20)
        Me.DtIlkTarih.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(204, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "-"
        '
        'DtSonTarih
        '
        Me.DtSonTarih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtSonTarih.Location = New System.Drawing.Point(220, 37)
        Me.DtSonTarih.Name = "DtSonTarih"
        Me.DtSonTarih.Size = New System.Drawing.Size(95, 20)
        Me.DtSonTarih.TabIndex = 4
        '
        'LblGrupadi
        '
        Me.LblGrupadi.Location = New System.Drawing.Point(10, 75)
        Me.LblGrupadi.Name = "LblGrupadi"
        Me.LblGrupadi.Size = New System.Drawing.Size(90, 18)
        Me.LblGrupadi.TabIndex = 5
        Me.LblGrupadi.Text = "Grup Adı :"
        '
        'CboxGrup
        '
        Me.CboxGrup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboxGrup.Location = New System.Drawing.Point(105, 72)
        Me.CboxGrup.Name = "CboxGrup"
        Me.CboxGrup.Size = New System.Drawing.Size(210, 21)
        Me.CboxGrup.TabIndex = 6
        '
        'BtnTaasrimGrupBazli
        '
        Me.BtnTaasrimGrupBazli.Location = New System.Drawing.Point(78, 135)
        Me.BtnTaasrimGrupBazli.Name = "BtnTaasrimGrupBazli"
        Me.BtnTaasrimGrupBazli.Size = New System.Drawing.Size(75, 30)
        Me.BtnTaasrimGrupBazli.TabIndex = 7
        Me.BtnTaasrimGrupBazli.Text = "Tasarım"
        Me.BtnTaasrimGrupBazli.UseVisualStyleBackColor = True
        '
        'BtnOnizlemeGrupBazli
        '
        Me.BtnOnizlemeGrupBazli.Location = New System.Drawing.Point(159, 135)
        Me.BtnOnizlemeGrupBazli.Name = "BtnOnizlemeGrupBazli"
        Me.BtnOnizlemeGrupBazli.Size = New System.Drawing.Size(75, 30)
        Me.BtnOnizlemeGrupBazli.TabIndex = 8
        Me.BtnOnizlemeGrupBazli.Text = "Önizleme"
        Me.BtnOnizlemeGrupBazli.UseVisualStyleBackColor = True
        '
        'BtnKapatGrupBazli
        '
        Me.BtnKapatGrupBazli.Location = New System.Drawing.Point(240, 135)
        Me.BtnKapatGrupBazli.Name = "BtnKapatGrupBazli"
        Me.BtnKapatGrupBazli.Size = New System.Drawing.Size(75, 30)
        Me.BtnKapatGrupBazli.TabIndex = 9
        Me.BtnKapatGrupBazli.Text = "Kapat"
        Me.BtnKapatGrupBazli.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimerGunUyari
        '
        Me.TimerGunUyari.Interval = 500
        '
        'MDIAna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.MetroPanel3)
        Me.Controls.Add(Me.PanelGrupBazlıRapor)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIAna"
        Me.Text = "Kobi Yönetimi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroPanel3.ResumeLayout(False)
        Me.PanelGrupBazlıRapor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
