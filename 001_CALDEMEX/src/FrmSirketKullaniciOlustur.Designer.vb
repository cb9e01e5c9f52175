Partial Class FrmSirketKullaniciOlustur
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSirketKullaniciOlustur))
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtEbelgeLimiti = New System.Windows.Forms.TextBox()
        Me.Checkstharfaturalar = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtYedekAdresi2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtYedekAdresi1 = New System.Windows.Forms.TextBox()
        Me.Checkirskalem = New System.Windows.Forms.CheckBox()
        Me.Checksipfiskalem = New System.Windows.Forms.CheckBox()
        Me.CheckTETTUyarisi = New System.Windows.Forms.CheckBox()
        Me.CheckKSUyarisi = New System.Windows.Forms.CheckBox()
        Me.CheckCh_Irs_Degeri = New System.Windows.Forms.CheckBox()
        Me.CheckCh_Sip_Degeri = New System.Windows.Forms.CheckBox()
        Me.txtvergidno = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcalismayili = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttelefon = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtvergidairesi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboxilce = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboxdataadres = New System.Windows.Forms.ComboBox()
        Me.txteposta = New System.Windows.Forms.TextBox()
        Me.txtwebsite = New System.Windows.Forms.TextBox()
        Me.txtresim = New System.Windows.Forms.TextBox()
        Me.TxtSirketKodu = New System.Windows.Forms.TextBox()
        Me.cboxil = New System.Windows.Forms.ComboBox()
        Me.TxtSirketAdi = New System.Windows.Forms.TextBox()
        Me.txtadres = New System.Windows.Forms.TextBox()
        Me.BtnSirketKaydet = New System.Windows.Forms.Button()
        Me.PanelSirket = New System.Windows.Forms.Panel()
        Me.PanelKullanici = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BtnKullaniciKaydet = New System.Windows.Forms.Button()
        Me.txtkullanicieposta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtadsoyad = New System.Windows.Forms.TextBox()
        Me.txtsifre = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtkullaniciaciklama = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtkullaniciadi = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckStokKoduBilgisiGonderilsin = New System.Windows.Forms.CheckBox()
        Me.PanelSirket.SuspendLayout()
        Me.PanelKullanici.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 436)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "E-Belge Limiti"
        '
        'TxtEbelgeLimiti
        '
        Me.TxtEbelgeLimiti.Location = New System.Drawing.Point(100, 433)
        Me.TxtEbelgeLimiti.Name = "TxtEbelgeLimiti"
        Me.TxtEbelgeLimiti.Size = New System.Drawing.Size(259, 20)
        Me.TxtEbelgeLimiti.TabIndex = 86
        Me.TxtEbelgeLimiti.Text = "5000"
        '
        'Checkstharfaturalar
        '
        Me.Checkstharfaturalar.AutoSize = True
        Me.Checkstharfaturalar.Location = New System.Drawing.Point(416, 99)
        Me.Checkstharfaturalar.Name = "Checkstharfaturalar"
        Me.Checkstharfaturalar.Size = New System.Drawing.Size(201, 17)
        Me.Checkstharfaturalar.TabIndex = 84
        Me.Checkstharfaturalar.Text = "Stok Hareketlerine Faturalar Eklensin"
        Me.Checkstharfaturalar.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 413)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "Yedek Adresi 2"
        '
        'TxtYedekAdresi2
        '
        Me.TxtYedekAdresi2.Location = New System.Drawing.Point(100, 410)
        Me.TxtYedekAdresi2.Name = "TxtYedekAdresi2"
        Me.TxtYedekAdresi2.Size = New System.Drawing.Size(259, 20)
        Me.TxtYedekAdresi2.TabIndex = 82
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 390)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Yedek Adresi 1"
        '
        'TxtYedekAdresi1
        '
        Me.TxtYedekAdresi1.Location = New System.Drawing.Point(100, 387)
        Me.TxtYedekAdresi1.Name = "TxtYedekAdresi1"
        Me.TxtYedekAdresi1.Size = New System.Drawing.Size(259, 20)
        Me.TxtYedekAdresi1.TabIndex = 80
        '
        'Checkirskalem
        '
        Me.Checkirskalem.AutoSize = True
        Me.Checkirskalem.Location = New System.Drawing.Point(416, 120)
        Me.Checkirskalem.Name = "Checkirskalem"
        Me.Checkirskalem.Size = New System.Drawing.Size(203, 17)
        Me.Checkirskalem.TabIndex = 75
        Me.Checkirskalem.Text = "Stok Hareketlerine İrsaliyeler Eklensin"
        Me.Checkirskalem.UseVisualStyleBackColor = True
        '
        'Checksipfiskalem
        '
        Me.Checksipfiskalem.AutoSize = True
        Me.Checksipfiskalem.Location = New System.Drawing.Point(416, 143)
        Me.Checksipfiskalem.Name = "Checksipfiskalem"
        Me.Checksipfiskalem.Size = New System.Drawing.Size(220, 17)
        Me.Checksipfiskalem.TabIndex = 74
        Me.Checksipfiskalem.Text = "Stok Hareketlerine Sipariş Fişleri Eklensin"
        Me.Checksipfiskalem.UseVisualStyleBackColor = True
        '
        'CheckTETTUyarisi
        '
        Me.CheckTETTUyarisi.AutoSize = True
        Me.CheckTETTUyarisi.Location = New System.Drawing.Point(416, 78)
        Me.CheckTETTUyarisi.Name = "CheckTETTUyarisi"
        Me.CheckTETTUyarisi.Size = New System.Drawing.Size(146, 17)
        Me.CheckTETTUyarisi.TabIndex = 70
        Me.CheckTETTUyarisi.Text = "TETT/SKT Uyarısı Versin"
        Me.CheckTETTUyarisi.UseVisualStyleBackColor = True
        '
        'CheckKSUyarisi
        '
        Me.CheckKSUyarisi.AutoSize = True
        Me.CheckKSUyarisi.Location = New System.Drawing.Point(416, 55)
        Me.CheckKSUyarisi.Name = "CheckKSUyarisi"
        Me.CheckKSUyarisi.Size = New System.Drawing.Size(175, 17)
        Me.CheckKSUyarisi.TabIndex = 71
        Me.CheckKSUyarisi.Text = "Stok Kritik Seviye Uyarısı Versin"
        Me.CheckKSUyarisi.UseVisualStyleBackColor = True
        '
        'CheckCh_Irs_Degeri
        '
        Me.CheckCh_Irs_Degeri.AutoSize = True
        Me.CheckCh_Irs_Degeri.Location = New System.Drawing.Point(416, 29)
        Me.CheckCh_Irs_Degeri.Name = "CheckCh_Irs_Degeri"
        Me.CheckCh_Irs_Degeri.Size = New System.Drawing.Size(233, 17)
        Me.CheckCh_Irs_Degeri.TabIndex = 72
        Me.CheckCh_Irs_Degeri.Text = "Cari Hesap Hareketlerine İrsaliyeler Eklensin"
        Me.CheckCh_Irs_Degeri.UseVisualStyleBackColor = True
        '
        'CheckCh_Sip_Degeri
        '
        Me.CheckCh_Sip_Degeri.AutoSize = True
        Me.CheckCh_Sip_Degeri.Location = New System.Drawing.Point(416, 6)
        Me.CheckCh_Sip_Degeri.Name = "CheckCh_Sip_Degeri"
        Me.CheckCh_Sip_Degeri.Size = New System.Drawing.Size(250, 17)
        Me.CheckCh_Sip_Degeri.TabIndex = 73
        Me.CheckCh_Sip_Degeri.Text = "Cari Hesap Hareketlerine Sipariş Fişleri Eklensin"
        Me.CheckCh_Sip_Degeri.UseVisualStyleBackColor = True
        '
        'txtvergidno
        '
        Me.txtvergidno.Location = New System.Drawing.Point(100, 157)
        Me.txtvergidno.Name = "txtvergidno"
        Me.txtvergidno.Size = New System.Drawing.Size(259, 20)
        Me.txtvergidno.TabIndex = 66
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 344)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "E-Posta"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 321)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Website"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 367)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Resim"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Sirket Kodu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Sirket Adı"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Il"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Ilce"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Vergi Dairesi"
        '
        'txtcalismayili
        '
        Me.txtcalismayili.Location = New System.Drawing.Point(100, 294)
        Me.txtcalismayili.Name = "txtcalismayili"
        Me.txtcalismayili.Size = New System.Drawing.Size(259, 20)
        Me.txtcalismayili.TabIndex = 69
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Vergi Numarası"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(100, 203)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(259, 20)
        Me.txtfax.TabIndex = 68
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Adres"
        '
        'txttelefon
        '
        Me.txttelefon.Location = New System.Drawing.Point(100, 180)
        Me.txttelefon.Name = "txttelefon"
        Me.txttelefon.Size = New System.Drawing.Size(259, 20)
        Me.txttelefon.TabIndex = 67
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Telefon"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Fax"
        '
        'txtvergidairesi
        '
        Me.txtvergidairesi.Location = New System.Drawing.Point(100, 134)
        Me.txtvergidairesi.Name = "txtvergidairesi"
        Me.txtvergidairesi.Size = New System.Drawing.Size(259, 20)
        Me.txtvergidairesi.TabIndex = 65
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 297)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Calısma Yılı"
        '
        'cboxilce
        '
        Me.cboxilce.FormattingEnabled = True
        Me.cboxilce.Location = New System.Drawing.Point(100, 110)
        Me.cboxilce.Name = "cboxilce"
        Me.cboxilce.Size = New System.Drawing.Size(259, 21)
        Me.cboxilce.TabIndex = 63
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 273)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Data Adres"
        '
        'cboxdataadres
        '
        Me.cboxdataadres.FormattingEnabled = True
        Me.cboxdataadres.Location = New System.Drawing.Point(100, 270)
        Me.cboxdataadres.Name = "cboxdataadres"
        Me.cboxdataadres.Size = New System.Drawing.Size(259, 21)
        Me.cboxdataadres.TabIndex = 62
        '
        'txteposta
        '
        Me.txteposta.Location = New System.Drawing.Point(100, 341)
        Me.txteposta.Name = "txteposta"
        Me.txteposta.Size = New System.Drawing.Size(259, 20)
        Me.txteposta.TabIndex = 56
        '
        'txtwebsite
        '
        Me.txtwebsite.Location = New System.Drawing.Point(100, 318)
        Me.txtwebsite.Name = "txtwebsite"
        Me.txtwebsite.Size = New System.Drawing.Size(259, 20)
        Me.txtwebsite.TabIndex = 57
        '
        'txtresim
        '
        Me.txtresim.Location = New System.Drawing.Point(100, 364)
        Me.txtresim.Name = "txtresim"
        Me.txtresim.Size = New System.Drawing.Size(259, 20)
        Me.txtresim.TabIndex = 59
        Me.txtresim.Text = "resim.jpg"
        '
        'TxtSirketKodu
        '
        Me.TxtSirketKodu.Enabled = False
        Me.TxtSirketKodu.Location = New System.Drawing.Point(100, 6)
        Me.TxtSirketKodu.Name = "TxtSirketKodu"
        Me.TxtSirketKodu.Size = New System.Drawing.Size(259, 20)
        Me.TxtSirketKodu.TabIndex = 60
        Me.TxtSirketKodu.Text = "1"
        '
        'cboxil
        '
        Me.cboxil.FormattingEnabled = True
        Me.cboxil.Location = New System.Drawing.Point(100, 86)
        Me.cboxil.Name = "cboxil"
        Me.cboxil.Size = New System.Drawing.Size(259, 21)
        Me.cboxil.TabIndex = 64
        '
        'TxtSirketAdi
        '
        Me.TxtSirketAdi.Location = New System.Drawing.Point(100, 29)
        Me.TxtSirketAdi.Multiline = True
        Me.TxtSirketAdi.Name = "TxtSirketAdi"
        Me.TxtSirketAdi.Size = New System.Drawing.Size(259, 54)
        Me.TxtSirketAdi.TabIndex = 58
        '
        'txtadres
        '
        Me.txtadres.Location = New System.Drawing.Point(100, 227)
        Me.txtadres.Multiline = True
        Me.txtadres.Name = "txtadres"
        Me.txtadres.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtadres.Size = New System.Drawing.Size(259, 39)
        Me.txtadres.TabIndex = 61
        '
        'BtnSirketKaydet
        '
        Me.BtnSirketKaydet.Image = CType(resources.GetObject("BtnSirketKaydet.Image"), System.Drawing.Image)
        Me.BtnSirketKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSirketKaydet.Location = New System.Drawing.Point(416, 407)
        Me.BtnSirketKaydet.Name = "BtnSirketKaydet"
        Me.BtnSirketKaydet.Size = New System.Drawing.Size(75, 46)
        Me.BtnSirketKaydet.TabIndex = 87
        Me.BtnSirketKaydet.Text = "Kaydet"
        Me.BtnSirketKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSirketKaydet.UseVisualStyleBackColor = True
        '
        'PanelSirket
        '
        Me.PanelSirket.Controls.Add(Me.BtnSirketKaydet)
        Me.PanelSirket.Controls.Add(Me.Label19)
        Me.PanelSirket.Controls.Add(Me.TxtEbelgeLimiti)
        Me.PanelSirket.Controls.Add(Me.Checkstharfaturalar)
        Me.PanelSirket.Controls.Add(Me.CheckStokKoduBilgisiGonderilsin)
        Me.PanelSirket.Controls.Add(Me.Label18)
        Me.PanelSirket.Controls.Add(Me.TxtYedekAdresi2)
        Me.PanelSirket.Controls.Add(Me.Label17)
        Me.PanelSirket.Controls.Add(Me.TxtYedekAdresi1)
        Me.PanelSirket.Controls.Add(Me.Checkirskalem)
        Me.PanelSirket.Controls.Add(Me.Checksipfiskalem)
        Me.PanelSirket.Controls.Add(Me.CheckTETTUyarisi)
        Me.PanelSirket.Controls.Add(Me.CheckKSUyarisi)
        Me.PanelSirket.Controls.Add(Me.CheckCh_Irs_Degeri)
        Me.PanelSirket.Controls.Add(Me.CheckCh_Sip_Degeri)
        Me.PanelSirket.Controls.Add(Me.txtvergidno)
        Me.PanelSirket.Controls.Add(Me.Label16)
        Me.PanelSirket.Controls.Add(Me.Label15)
        Me.PanelSirket.Controls.Add(Me.Label14)
        Me.PanelSirket.Controls.Add(Me.Label1)
        Me.PanelSirket.Controls.Add(Me.Label2)
        Me.PanelSirket.Controls.Add(Me.Label3)
        Me.PanelSirket.Controls.Add(Me.Label4)
        Me.PanelSirket.Controls.Add(Me.Label5)
        Me.PanelSirket.Controls.Add(Me.txtcalismayili)
        Me.PanelSirket.Controls.Add(Me.Label6)
        Me.PanelSirket.Controls.Add(Me.txtfax)
        Me.PanelSirket.Controls.Add(Me.Label7)
        Me.PanelSirket.Controls.Add(Me.txttelefon)
        Me.PanelSirket.Controls.Add(Me.Label9)
        Me.PanelSirket.Controls.Add(Me.Label10)
        Me.PanelSirket.Controls.Add(Me.txtvergidairesi)
        Me.PanelSirket.Controls.Add(Me.Label8)
        Me.PanelSirket.Controls.Add(Me.cboxilce)
        Me.PanelSirket.Controls.Add(Me.Label11)
        Me.PanelSirket.Controls.Add(Me.cboxdataadres)
        Me.PanelSirket.Controls.Add(Me.txteposta)
        Me.PanelSirket.Controls.Add(Me.txtwebsite)
        Me.PanelSirket.Controls.Add(Me.txtresim)
        Me.PanelSirket.Controls.Add(Me.TxtSirketKodu)
        Me.PanelSirket.Controls.Add(Me.cboxil)
        Me.PanelSirket.Controls.Add(Me.TxtSirketAdi)
        Me.PanelSirket.Controls.Add(Me.txtadres)
        Me.PanelSirket.Location = New System.Drawing.Point(12, 12)
        Me.PanelSirket.Name = "PanelSirket"
        Me.PanelSirket.Size = New System.Drawing.Size(730, 467)
        Me.PanelSirket.TabIndex = 88
        '
        'PanelKullanici
        '
        Me.PanelKullanici.Controls.Add(Me.SplitContainer1)
        Me.PanelKullanici.Location = New System.Drawing.Point(748, 12)
        Me.PanelKullanici.Name = "PanelKullanici"
        Me.PanelKullanici.Size = New System.Drawing.Size(334, 468)
        Me.PanelKullanici.TabIndex = 89
        Me.PanelKullanici.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKullaniciKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtkullanicieposta)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtadsoyad)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsifre)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtkullaniciaciklama)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtkullaniciadi)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(334, 468)
        Me.SplitContainer1.SplitterDistance = 189
        Me.SplitContainer1.TabIndex = 31
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(127, 138)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 31
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = False
        Me.BtnKapat.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Kullanıcı Adı"
        '
        'BtnKullaniciKaydet
        '
        Me.BtnKullaniciKaydet.Image = CType(resources.GetObject("BtnKullaniciKaydet.Image"), System.Drawing.Image)
        Me.BtnKullaniciKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKullaniciKaydet.Location = New System.Drawing.Point(6, 138)
        Me.BtnKullaniciKaydet.Name = "BtnKullaniciKaydet"
        Me.BtnKullaniciKaydet.Size = New System.Drawing.Size(115, 46)
        Me.BtnKullaniciKaydet.TabIndex = 30
        Me.BtnKullaniciKaydet.Text = "Kurulumu Tamamla"
        Me.BtnKullaniciKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKullaniciKaydet.UseVisualStyleBackColor = False
        '
        'txtkullanicieposta
        '
        Me.txtkullanicieposta.Location = New System.Drawing.Point(73, 80)
        Me.txtkullanicieposta.Name = "txtkullanicieposta"
        Me.txtkullanicieposta.Size = New System.Drawing.Size(241, 20)
        Me.txtkullanicieposta.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "E-Posta"
        '
        'txtadsoyad
        '
        Me.txtadsoyad.Location = New System.Drawing.Point(73, 28)
        Me.txtadsoyad.Name = "txtadsoyad"
        Me.txtadsoyad.Size = New System.Drawing.Size(241, 20)
        Me.txtadsoyad.TabIndex = 23
        '
        'txtsifre
        '
        Me.txtsifre.Location = New System.Drawing.Point(73, 54)
        Me.txtsifre.Name = "txtsifre"
        Me.txtsifre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsifre.Size = New System.Drawing.Size(100, 20)
        Me.txtsifre.TabIndex = 24
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Ad Soyad"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Sifre"
        '
        'txtkullaniciaciklama
        '
        Me.txtkullaniciaciklama.Location = New System.Drawing.Point(73, 106)
        Me.txtkullaniciaciklama.Name = "txtkullaniciaciklama"
        Me.txtkullaniciaciklama.Size = New System.Drawing.Size(241, 20)
        Me.txtkullaniciaciklama.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Acıklama"
        '
        'txtkullaniciadi
        '
        Me.txtkullaniciadi.Location = New System.Drawing.Point(73, 2)
        Me.txtkullaniciadi.Name = "txtkullaniciadi"
        Me.txtkullaniciadi.Size = New System.Drawing.Size(241, 20)
        Me.txtkullaniciadi.TabIndex = 21
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(334, 275)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(1081, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 467)
        Me.Panel1.TabIndex = 90
        '
        'CheckStokKoduBilgisiGonderilsin
        '
        Me.CheckStokKoduBilgisiGonderilsin.AutoSize = True
        Me.CheckStokKoduBilgisiGonderilsin.Location = New System.Drawing.Point(416, 166)
        Me.CheckStokKoduBilgisiGonderilsin.Name = "CheckStokKoduBilgisiGonderilsin"
        Me.CheckStokKoduBilgisiGonderilsin.Size = New System.Drawing.Size(287, 17)
        Me.CheckStokKoduBilgisiGonderilsin.TabIndex = 83
        Me.CheckStokKoduBilgisiGonderilsin.Text = "E-Fatura/Arşiv Faturalarda Stok Kodu Bilgisi Gönderilsin"
        Me.CheckStokKoduBilgisiGonderilsin.UseVisualStyleBackColor = True
        '
        'FrmSirketKullaniciOlustur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1190, 496)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelKullanici)
        Me.Controls.Add(Me.PanelSirket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSirketKullaniciOlustur"
        Me.Text = "Sirket Kurulumu"
        Me.PanelSirket.ResumeLayout(False)
        Me.PanelSirket.PerformLayout()
        Me.PanelKullanici.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtEbelgeLimiti As TextBox
    Friend WithEvents Checkstharfaturalar As CheckBox
End Class
