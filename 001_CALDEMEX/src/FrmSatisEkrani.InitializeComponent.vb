Partial Class FrmSatisEkrani

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelOdeme = New System.Windows.Forms.Panel()
        Me.SplitOdemeForm = New System.Windows.Forms.SplitContainer()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbltoplamtutar = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblkdvtoplam = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblgeneltoplam = New System.Windows.Forms.Label()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtodenecektutar = New System.Windows.Forms.TextBox()
        Me.BtnOdemeAl_Nakit = New System.Windows.Forms.Button()
        Me.BtnOdemeAl_KK = New System.Windows.Forms.Button()
        Me.BtnVeresiye = New System.Windows.Forms.Button()
        Me.BtnFatura = New System.Windows.Forms.Button()
        Me.BtnSatisiTamamla = New System.Windows.Forms.Button()
        Me.BtnSatisIptal = New System.Windows.Forms.Button()
        Me.BtnFisSonlandir = New System.Windows.Forms.Button()
        Me.BtnOdemeKapat = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.BtnOdemeSil = New System.Windows.Forms.Button()
        Me.SplitOdemeler = New System.Windows.Forms.SplitContainer()
        Me.DataGridOdemeler = New System.Windows.Forms.DataGridView()
        Me.GrpboxEafturaBilgileri = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtE_FaturaNo = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtETTN = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.CBoxSenaryo = New System.Windows.Forms.ComboBox()
        Me.LblEtiket = New System.Windows.Forms.Label()
        Me.CboxEtiket = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.CBoxGonderimTipi = New System.Windows.Forms.ComboBox()
        Me.Checkirsaliyeyerinegecer = New System.Windows.Forms.CheckBox()
        Me.Picturefatura = New System.Windows.Forms.PictureBox()
        Me.GrpBoxMusteriBilgileri = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Fat_TxtVKNTCKN = New System.Windows.Forms.TextBox()
        Me.Fat_Btn_Sorgula = New System.Windows.Forms.Button()
        Me.BtnCariListe = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Fat_Txt_CariKod = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Fat_Txt_CariAdi = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Fat_Txt_Ad = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Fat_Txt_Soyad = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Fat_Txt_VergiDairesi = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Fat_Txt_Adres = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Fat_Txt_Il = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Fat_Txt_Ilce = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Fat_Txt_PostaKodu = New System.Windows.Forms.TextBox()
        Me.BtnHizliCariKaydet = New System.Windows.Forms.Button()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.Btncarikapat = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.MetroTile23 = New System.Windows.Forms.Button()
        Me.MetroTile24 = New System.Windows.Forms.Button()
        Me.MetroTile25 = New System.Windows.Forms.Button()
        Me.MetroTile20 = New System.Windows.Forms.Button()
        Me.MetroTile21 = New System.Windows.Forms.Button()
        Me.MetroTile22 = New System.Windows.Forms.Button()
        Me.MetroTile17 = New System.Windows.Forms.Button()
        Me.MetroTile18 = New System.Windows.Forms.Button()
        Me.MetroTile19 = New System.Windows.Forms.Button()
        Me.MetroTile26 = New System.Windows.Forms.Button()
        Me.MetroTile27 = New System.Windows.Forms.Button()
        Me.MetroTile28 = New System.Windows.Forms.Button()
        Me.MetroTile15 = New System.Windows.Forms.Button()
        Me.MetroTile29 = New System.Windows.Forms.Button()
        Me.MetroTile30 = New System.Windows.Forms.Button()
        Me.MetroTile16 = New System.Windows.Forms.Button()
        Me.CheckFiyatDegistir = New System.Windows.Forms.CheckBox()
        Me.BtnFiyatMiktarTamam = New System.Windows.Forms.Button()
        Me.MetroTile32 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtbarkodhk = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtstokadihk = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtsatisfiyatiHK = New System.Windows.Forms.TextBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtkdvoranhk = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CBoxBirimHK = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.DtTTETT_SKT = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckYerliUretim = New System.Windows.Forms.CheckBox()
        Me.BtnHizliStokKaydet = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.BtnYazdir = New System.Windows.Forms.Button()
        Me.BtnFiyat = New System.Windows.Forms.Button()
        Me.BtnMiktar = New System.Windows.Forms.Button()
        Me.BtnIadeAl = New System.Windows.Forms.Button()
        Me.BtnBeklet = New System.Windows.Forms.Button()
        Me.BtnBListesi = New System.Windows.Forms.Button()
        Me.BtnParaUstu = New System.Windows.Forms.Button()
        Me.BtnCariSec = New System.Windows.Forms.Button()
        Me.BtnMEkrani = New System.Windows.Forms.Button()
        Me.BtnBilgi = New System.Windows.Forms.Button()
        Me.PBoxYk = New System.Windows.Forms.PictureBox()
        Me.PBoxYkDurum = New System.Windows.Forms.PictureBox()
        Me.DataGridSatis = New System.Windows.Forms.DataGridView()
        Me.StokKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BarkodKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokAdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirimFiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdvli_Fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KdvTutari1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdvli_Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FiyatTipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Otv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvTipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvTutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizTuru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizliBirimFiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizTutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirimPuan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirimDeger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Primary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Miktari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SContainerMenu = New System.Windows.Forms.SplitContainer()
        Me.BtnNakit = New System.Windows.Forms.Button()
        Me.BtnKrediKart = New System.Windows.Forms.Button()
        Me.BtnOdemeAl = New System.Windows.Forms.Button()
        Me.BtnTemizle = New System.Windows.Forms.Button()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnIndirim = New System.Windows.Forms.Button()
        Me.BtnIndirimTemizle = New System.Windows.Forms.Button()
        Me.Txtindirim = New System.Windows.Forms.TextBox()
        Me.BtnVardiya = New System.Windows.Forms.Button()
        Me.BtnTerazi = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.FLayoutSikKullanilanlar = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.PBoxStokAdiAra = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabBekleyenler = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.TabUrunAramaListe = New System.Windows.Forms.TabPage()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TxtUrunara = New System.Windows.Forms.TextBox()
        Me.DataGridUrunArama = New System.Windows.Forms.DataGridView()
        Me.TabUrunBilgisi = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtSatisFiyati1 = New System.Windows.Forms.TextBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtSatisFiyati2 = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtSatisFiyati3 = New System.Windows.Forms.TextBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtSatisFiyati4 = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtAlisFiyati = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabNot = New System.Windows.Forms.TabPage()
        Me.Txtnotlar = New System.Windows.Forms.TextBox()
        Me.SContainerTerazi = New System.Windows.Forms.SplitContainer()
        Me.FlowPanelTSayfalar = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtTeraziMiktar = New System.Windows.Forms.TextBox()
        Me.BtnTeraziMenuKapat = New System.Windows.Forms.Button()
        Me.FLayoutTeraziUrunleri = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBarkod = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdepokodu = New System.Windows.Forms.TextBox()
        Me.txtdepoadi = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.uprimary_Key = New System.Windows.Forms.TextBox()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboxDovizTuru = New System.Windows.Forms.ComboBox()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DataGridKurlar = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.toolfisno = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.toollblislemno = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SonFisKopyasiYazdirMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOkc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemZRaporuAl = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemXRaporuAl = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemKisimBilgileri = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiderPusulasiMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BWorkerTeraziGelen = New System.ComponentModel.BackgroundWorker()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ımageList2 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.SplitOdemeForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitOdemeler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridOdemeler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxYk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxYkDurum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridSatis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SContainerMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxStokAdiAra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridUrunArama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SContainerTerazi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridKurlar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelOdeme.SuspendLayout()
        Me.SplitOdemeForm.Panel1.SuspendLayout()
        Me.SplitOdemeForm.Panel2.SuspendLayout()
        Me.SplitOdemeForm.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitOdemeler.Panel1.SuspendLayout()
        Me.SplitOdemeler.Panel2.SuspendLayout()
        Me.SplitOdemeler.SuspendLayout()
        Me.GrpboxEafturaBilgileri.SuspendLayout()
        Me.GrpBoxMusteriBilgileri.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.SContainerMenu.Panel1.SuspendLayout()
        Me.SContainerMenu.Panel2.SuspendLayout()
        Me.SContainerMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.TabBekleyenler.SuspendLayout()
        Me.TabUrunAramaListe.SuspendLayout()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.TabUrunBilgisi.SuspendLayout()
        Me.TabNot.SuspendLayout()
        Me.SContainerTerazi.Panel1.SuspendLayout()
        Me.SContainerTerazi.Panel2.SuspendLayout()
        Me.SContainerTerazi.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuOkc.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelOdeme
        '
        Me.PanelOdeme.Controls.Add(Me.SplitOdemeForm)
        Me.PanelOdeme.Location = New System.Drawing.Point(150,60)
        Me.PanelOdeme.Name = "PanelOdeme"
        Me.PanelOdeme.Size = New System.Drawing.Size(900,560)
        Me.PanelOdeme.TabIndex = 0
        Me.PanelOdeme.Visible = False
        Me.PanelOdeme.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'SplitOdemeForm
        '
        Me.SplitOdemeForm.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitOdemeForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitOdemeForm.Name = "SplitOdemeForm"
        Me.SplitOdemeForm.TabIndex = 1
        Me.SplitOdemeForm.SplitterDistance = 60
        '
        'SplitOdemeForm.Panel1
        '
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.Label13)
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.lbltoplamtutar)
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.Label14)
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.lblkdvtoplam)
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.Label15)
        Me.SplitOdemeForm.Panel1.Controls.Add(Me.lblgeneltoplam)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10,10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120,20)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Toplam"
        Me.Label13.AutoSize = True
        '
        'lbltoplamtutar
        '
        Me.lbltoplamtutar.Location = New System.Drawing.Point(140,10)
        Me.lbltoplamtutar.Name = "lbltoplamtutar"
        Me.lbltoplamtutar.Size = New System.Drawing.Size(120,20)
        Me.lbltoplamtutar.TabIndex = 3
        Me.lbltoplamtutar.Text = "0,00"
        Me.lbltoplamtutar.AutoSize = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(270,10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120,20)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "KDV"
        Me.Label14.AutoSize = True
        '
        'lblkdvtoplam
        '
        Me.lblkdvtoplam.Location = New System.Drawing.Point(400,10)
        Me.lblkdvtoplam.Name = "lblkdvtoplam"
        Me.lblkdvtoplam.Size = New System.Drawing.Size(120,20)
        Me.lblkdvtoplam.TabIndex = 5
        Me.lblkdvtoplam.Text = "0,00"
        Me.lblkdvtoplam.AutoSize = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(530,10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120,20)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Genel Toplam"
        Me.Label15.AutoSize = True
        '
        'lblgeneltoplam
        '
        Me.lblgeneltoplam.Location = New System.Drawing.Point(660,10)
        Me.lblgeneltoplam.Name = "lblgeneltoplam"
        Me.lblgeneltoplam.Size = New System.Drawing.Size(120,20)
        Me.lblgeneltoplam.TabIndex = 7
        Me.lblgeneltoplam.Text = "0,00"
        Me.lblgeneltoplam.AutoSize = True
        '
        'SplitOdemeForm.Panel2
        '
        Me.SplitOdemeForm.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitOdemeForm.Panel2.Controls.Add(Me.GrpBoxMusteriBilgileri)
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.TabIndex = 8
        Me.SplitContainer5.SplitterDistance = 300
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer5.Panel1.Controls.Add(Me.txtodenecektutar)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnOdemeAl_Nakit)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnOdemeAl_KK)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnVeresiye)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnFatura)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnSatisiTamamla)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnSatisIptal)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnFisSonlandir)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnOdemeKapat)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BtnOdemeSil)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10,10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120,20)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Ödenecek Tutar"
        Me.Label16.AutoSize = True
        '
        'txtodenecektutar
        '
        Me.txtodenecektutar.Location = New System.Drawing.Point(140,10)
        Me.txtodenecektutar.Name = "txtodenecektutar"
        Me.txtodenecektutar.Size = New System.Drawing.Size(120,20)
        Me.txtodenecektutar.TabIndex = 10
        '
        'BtnOdemeAl_Nakit
        '
        Me.BtnOdemeAl_Nakit.Location = New System.Drawing.Point(10,38)
        Me.BtnOdemeAl_Nakit.Name = "BtnOdemeAl_Nakit"
        Me.BtnOdemeAl_Nakit.Size = New System.Drawing.Size(100,26)
        Me.BtnOdemeAl_Nakit.TabIndex = 11
        Me.BtnOdemeAl_Nakit.Text = "Nakit"
        '
        'BtnOdemeAl_KK
        '
        Me.BtnOdemeAl_KK.Location = New System.Drawing.Point(140,38)
        Me.BtnOdemeAl_KK.Name = "BtnOdemeAl_KK"
        Me.BtnOdemeAl_KK.Size = New System.Drawing.Size(100,26)
        Me.BtnOdemeAl_KK.TabIndex = 12
        Me.BtnOdemeAl_KK.Text = "Kredi Kartı"
        '
        'BtnVeresiye
        '
        Me.BtnVeresiye.Location = New System.Drawing.Point(10,66)
        Me.BtnVeresiye.Name = "BtnVeresiye"
        Me.BtnVeresiye.Size = New System.Drawing.Size(100,26)
        Me.BtnVeresiye.TabIndex = 13
        Me.BtnVeresiye.Text = "Veresiye"
        '
        'BtnFatura
        '
        Me.BtnFatura.Location = New System.Drawing.Point(140,66)
        Me.BtnFatura.Name = "BtnFatura"
        Me.BtnFatura.Size = New System.Drawing.Size(100,26)
        Me.BtnFatura.TabIndex = 14
        Me.BtnFatura.Text = "Fatura"
        '
        'BtnSatisiTamamla
        '
        Me.BtnSatisiTamamla.Location = New System.Drawing.Point(10,94)
        Me.BtnSatisiTamamla.Name = "BtnSatisiTamamla"
        Me.BtnSatisiTamamla.Size = New System.Drawing.Size(100,26)
        Me.BtnSatisiTamamla.TabIndex = 15
        Me.BtnSatisiTamamla.Text = "Satışı Tamamla"
        '
        'BtnSatisIptal
        '
        Me.BtnSatisIptal.Location = New System.Drawing.Point(140,94)
        Me.BtnSatisIptal.Name = "BtnSatisIptal"
        Me.BtnSatisIptal.Size = New System.Drawing.Size(100,26)
        Me.BtnSatisIptal.TabIndex = 16
        Me.BtnSatisIptal.Text = "Satış İptal"
        '
        'BtnFisSonlandir
        '
        Me.BtnFisSonlandir.Location = New System.Drawing.Point(10,122)
        Me.BtnFisSonlandir.Name = "BtnFisSonlandir"
        Me.BtnFisSonlandir.Size = New System.Drawing.Size(100,26)
        Me.BtnFisSonlandir.TabIndex = 17
        Me.BtnFisSonlandir.Text = "Fişi Sonlandır"
        '
        'BtnOdemeKapat
        '
        Me.BtnOdemeKapat.Location = New System.Drawing.Point(140,122)
        Me.BtnOdemeKapat.Name = "BtnOdemeKapat"
        Me.BtnOdemeKapat.Size = New System.Drawing.Size(100,26)
        Me.BtnOdemeKapat.TabIndex = 18
        Me.BtnOdemeKapat.Text = "Kapat"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(10,150)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100,26)
        Me.Button6.TabIndex = 19
        Me.Button6.Text = "Temizle"
        '
        'BtnOdemeSil
        '
        Me.BtnOdemeSil.Location = New System.Drawing.Point(140,150)
        Me.BtnOdemeSil.Name = "BtnOdemeSil"
        Me.BtnOdemeSil.Size = New System.Drawing.Size(100,26)
        Me.BtnOdemeSil.TabIndex = 20
        Me.BtnOdemeSil.Text = "Ödeme Sil"
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitOdemeler)
        '
        'SplitOdemeler
        '
        Me.SplitOdemeler.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitOdemeler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitOdemeler.Name = "SplitOdemeler"
        Me.SplitOdemeler.TabIndex = 21
        Me.SplitOdemeler.SplitterDistance = 300
        '
        'SplitOdemeler.Panel1
        '
        Me.SplitOdemeler.Panel1.Controls.Add(Me.DataGridOdemeler)
        '
        'DataGridOdemeler
        '
        Me.DataGridOdemeler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridOdemeler.Name = "DataGridOdemeler"
        Me.DataGridOdemeler.TabIndex = 22
        '
        'SplitOdemeler.Panel2
        '
        Me.SplitOdemeler.Panel2.Controls.Add(Me.GrpboxEafturaBilgileri)
        '
        'GrpboxEafturaBilgileri
        '
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Label17)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.TxtE_FaturaNo)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Label18)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.txtETTN)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Label50)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.CBoxSenaryo)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.LblEtiket)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.CboxEtiket)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Label57)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.CBoxGonderimTipi)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Checkirsaliyeyerinegecer)
        Me.GrpboxEafturaBilgileri.Controls.Add(Me.Picturefatura)
        Me.GrpboxEafturaBilgileri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpboxEafturaBilgileri.Name = "GrpboxEafturaBilgileri"
        Me.GrpboxEafturaBilgileri.TabIndex = 23
        Me.GrpboxEafturaBilgileri.Text = "E-Belge Bilgileri"
        Me.GrpboxEafturaBilgileri.Visible = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10,10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120,20)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Fatura No"
        Me.Label17.AutoSize = True
        '
        'TxtE_FaturaNo
        '
        Me.TxtE_FaturaNo.Location = New System.Drawing.Point(140,10)
        Me.TxtE_FaturaNo.Name = "TxtE_FaturaNo"
        Me.TxtE_FaturaNo.Size = New System.Drawing.Size(120,20)
        Me.TxtE_FaturaNo.TabIndex = 25
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(270,10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120,20)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "ETTN"
        Me.Label18.AutoSize = True
        '
        'txtETTN
        '
        Me.txtETTN.Location = New System.Drawing.Point(400,10)
        Me.txtETTN.Name = "txtETTN"
        Me.txtETTN.Size = New System.Drawing.Size(120,20)
        Me.txtETTN.TabIndex = 27
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(10,38)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120,20)
        Me.Label50.TabIndex = 28
        Me.Label50.Text = "Senaryo"
        Me.Label50.AutoSize = True
        '
        'CBoxSenaryo
        '
        Me.CBoxSenaryo.Location = New System.Drawing.Point(140,38)
        Me.CBoxSenaryo.Name = "CBoxSenaryo"
        Me.CBoxSenaryo.Size = New System.Drawing.Size(120,21)
        Me.CBoxSenaryo.TabIndex = 29
        '
        'LblEtiket
        '
        Me.LblEtiket.Location = New System.Drawing.Point(270,38)
        Me.LblEtiket.Name = "LblEtiket"
        Me.LblEtiket.Size = New System.Drawing.Size(120,20)
        Me.LblEtiket.TabIndex = 30
        Me.LblEtiket.Text = "Etiket"
        Me.LblEtiket.AutoSize = True
        '
        'CboxEtiket
        '
        Me.CboxEtiket.Location = New System.Drawing.Point(400,38)
        Me.CboxEtiket.Name = "CboxEtiket"
        Me.CboxEtiket.Size = New System.Drawing.Size(120,21)
        Me.CboxEtiket.TabIndex = 31
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(10,66)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(120,20)
        Me.Label57.TabIndex = 32
        Me.Label57.Text = "Gönderim Tipi"
        Me.Label57.AutoSize = True
        '
        'CBoxGonderimTipi
        '
        Me.CBoxGonderimTipi.Location = New System.Drawing.Point(140,66)
        Me.CBoxGonderimTipi.Name = "CBoxGonderimTipi"
        Me.CBoxGonderimTipi.Size = New System.Drawing.Size(120,21)
        Me.CBoxGonderimTipi.TabIndex = 33
        '
        'Checkirsaliyeyerinegecer
        '
        Me.Checkirsaliyeyerinegecer.Location = New System.Drawing.Point(270,66)
        Me.Checkirsaliyeyerinegecer.Name = "Checkirsaliyeyerinegecer"
        Me.Checkirsaliyeyerinegecer.Size = New System.Drawing.Size(120,20)
        Me.Checkirsaliyeyerinegecer.TabIndex = 34
        Me.Checkirsaliyeyerinegecer.Text = "İrsaliye Yerine Geçer"
        '
        'Picturefatura
        '
        Me.Picturefatura.Location = New System.Drawing.Point(10,94)
        Me.Picturefatura.Name = "Picturefatura"
        Me.Picturefatura.Size = New System.Drawing.Size(48,48)
        Me.Picturefatura.TabIndex = 35
        Me.Picturefatura.Visible = False
        '
        'GrpBoxMusteriBilgileri
        '
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label19)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_TxtVKNTCKN)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Btn_Sorgula)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.BtnCariListe)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label20)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_CariKod)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label22)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_CariAdi)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label23)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_Ad)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label24)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_Soyad)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label25)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_VergiDairesi)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label26)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_Adres)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label27)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_Il)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label28)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_Ilce)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Label29)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Fat_Txt_PostaKodu)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.BtnHizliCariKaydet)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.BtnIptal)
        Me.GrpBoxMusteriBilgileri.Controls.Add(Me.Btncarikapat)
        Me.GrpBoxMusteriBilgileri.Location = New System.Drawing.Point(0,0)
        Me.GrpBoxMusteriBilgileri.Name = "GrpBoxMusteriBilgileri"
        Me.GrpBoxMusteriBilgileri.Size = New System.Drawing.Size(880,480)
        Me.GrpBoxMusteriBilgileri.TabIndex = 36
        Me.GrpBoxMusteriBilgileri.Text = "Müşteri Bilgileri"
        Me.GrpBoxMusteriBilgileri.Visible = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10,10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120,20)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "VKN / TCKN"
        Me.Label19.AutoSize = True
        '
        'Fat_TxtVKNTCKN
        '
        Me.Fat_TxtVKNTCKN.Location = New System.Drawing.Point(140,10)
        Me.Fat_TxtVKNTCKN.Name = "Fat_TxtVKNTCKN"
        Me.Fat_TxtVKNTCKN.Size = New System.Drawing.Size(120,20)
        Me.Fat_TxtVKNTCKN.TabIndex = 38
        '
        'Fat_Btn_Sorgula
        '
        Me.Fat_Btn_Sorgula.Location = New System.Drawing.Point(270,10)
        Me.Fat_Btn_Sorgula.Name = "Fat_Btn_Sorgula"
        Me.Fat_Btn_Sorgula.Size = New System.Drawing.Size(100,26)
        Me.Fat_Btn_Sorgula.TabIndex = 39
        Me.Fat_Btn_Sorgula.Text = "Sorgula"
        '
        'BtnCariListe
        '
        Me.BtnCariListe.Location = New System.Drawing.Point(400,10)
        Me.BtnCariListe.Name = "BtnCariListe"
        Me.BtnCariListe.Size = New System.Drawing.Size(100,26)
        Me.BtnCariListe.TabIndex = 40
        Me.BtnCariListe.Text = "Cari Listesi"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10,38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120,20)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Cari Kodu"
        Me.Label20.AutoSize = True
        '
        'Fat_Txt_CariKod
        '
        Me.Fat_Txt_CariKod.Location = New System.Drawing.Point(140,38)
        Me.Fat_Txt_CariKod.Name = "Fat_Txt_CariKod"
        Me.Fat_Txt_CariKod.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_CariKod.TabIndex = 42
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(270,38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120,20)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Cari Adı"
        Me.Label22.AutoSize = True
        '
        'Fat_Txt_CariAdi
        '
        Me.Fat_Txt_CariAdi.Location = New System.Drawing.Point(400,38)
        Me.Fat_Txt_CariAdi.Name = "Fat_Txt_CariAdi"
        Me.Fat_Txt_CariAdi.Size = New System.Drawing.Size(300,20)
        Me.Fat_Txt_CariAdi.TabIndex = 44
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10,66)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120,20)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Ad"
        Me.Label23.AutoSize = True
        '
        'Fat_Txt_Ad
        '
        Me.Fat_Txt_Ad.Location = New System.Drawing.Point(140,66)
        Me.Fat_Txt_Ad.Name = "Fat_Txt_Ad"
        Me.Fat_Txt_Ad.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_Ad.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(270,66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120,20)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "Soyad"
        Me.Label24.AutoSize = True
        '
        'Fat_Txt_Soyad
        '
        Me.Fat_Txt_Soyad.Location = New System.Drawing.Point(400,66)
        Me.Fat_Txt_Soyad.Name = "Fat_Txt_Soyad"
        Me.Fat_Txt_Soyad.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_Soyad.TabIndex = 48
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10,94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120,20)
        Me.Label25.TabIndex = 49
        Me.Label25.Text = "Vergi Dairesi"
        Me.Label25.AutoSize = True
        '
        'Fat_Txt_VergiDairesi
        '
        Me.Fat_Txt_VergiDairesi.Location = New System.Drawing.Point(140,94)
        Me.Fat_Txt_VergiDairesi.Name = "Fat_Txt_VergiDairesi"
        Me.Fat_Txt_VergiDairesi.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_VergiDairesi.TabIndex = 50
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(270,94)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120,20)
        Me.Label26.TabIndex = 51
        Me.Label26.Text = "Adres"
        Me.Label26.AutoSize = True
        '
        'Fat_Txt_Adres
        '
        Me.Fat_Txt_Adres.Location = New System.Drawing.Point(400,94)
        Me.Fat_Txt_Adres.Name = "Fat_Txt_Adres"
        Me.Fat_Txt_Adres.Size = New System.Drawing.Size(300,20)
        Me.Fat_Txt_Adres.TabIndex = 52
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10,122)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120,20)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "İl"
        Me.Label27.AutoSize = True
        '
        'Fat_Txt_Il
        '
        Me.Fat_Txt_Il.Location = New System.Drawing.Point(140,122)
        Me.Fat_Txt_Il.Name = "Fat_Txt_Il"
        Me.Fat_Txt_Il.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_Il.TabIndex = 54
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(270,122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120,20)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "İlçe"
        Me.Label28.AutoSize = True
        '
        'Fat_Txt_Ilce
        '
        Me.Fat_Txt_Ilce.Location = New System.Drawing.Point(400,122)
        Me.Fat_Txt_Ilce.Name = "Fat_Txt_Ilce"
        Me.Fat_Txt_Ilce.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_Ilce.TabIndex = 56
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(530,122)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120,20)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "Posta Kodu"
        Me.Label29.AutoSize = True
        '
        'Fat_Txt_PostaKodu
        '
        Me.Fat_Txt_PostaKodu.Location = New System.Drawing.Point(660,122)
        Me.Fat_Txt_PostaKodu.Name = "Fat_Txt_PostaKodu"
        Me.Fat_Txt_PostaKodu.Size = New System.Drawing.Size(120,20)
        Me.Fat_Txt_PostaKodu.TabIndex = 58
        '
        'BtnHizliCariKaydet
        '
        Me.BtnHizliCariKaydet.Location = New System.Drawing.Point(10,150)
        Me.BtnHizliCariKaydet.Name = "BtnHizliCariKaydet"
        Me.BtnHizliCariKaydet.Size = New System.Drawing.Size(100,26)
        Me.BtnHizliCariKaydet.TabIndex = 59
        Me.BtnHizliCariKaydet.Text = "Kaydet / Fatura"
        '
        'BtnIptal
        '
        Me.BtnIptal.Location = New System.Drawing.Point(140,150)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(100,26)
        Me.BtnIptal.TabIndex = 60
        Me.BtnIptal.Text = "İptal"
        '
        'Btncarikapat
        '
        Me.Btncarikapat.Location = New System.Drawing.Point(270,150)
        Me.Btncarikapat.Name = "Btncarikapat"
        Me.Btncarikapat.Size = New System.Drawing.Size(100,26)
        Me.Btncarikapat.TabIndex = 61
        Me.Btncarikapat.Text = "Kapat"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.TextBox16)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.TextBox15)
        Me.Panel2.Controls.Add(Me.Button17)
        Me.Panel2.Controls.Add(Me.Button18)
        Me.Panel2.Controls.Add(Me.Button19)
        Me.Panel2.Controls.Add(Me.Button20)
        Me.Panel2.Controls.Add(Me.Button21)
        Me.Panel2.Controls.Add(Me.Button22)
        Me.Panel2.Controls.Add(Me.Button15)
        Me.Panel2.Location = New System.Drawing.Point(400,150)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360,300)
        Me.Panel2.TabIndex = 62
        Me.Panel2.Visible = False
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(10,10)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120,20)
        Me.Label31.TabIndex = 63
        Me.Label31.Text = "Alınan"
        Me.Label31.AutoSize = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(140,10)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(120,20)
        Me.TextBox16.TabIndex = 64
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(270,10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120,20)
        Me.Label32.TabIndex = 65
        Me.Label32.Text = "Para Üstü"
        Me.Label32.AutoSize = True
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(400,10)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(120,20)
        Me.TextBox15.TabIndex = 66
        Me.TextBox15.ReadOnly = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(10,38)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(100,26)
        Me.Button17.TabIndex = 67
        Me.Button17.Text = "200"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(140,38)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(100,26)
        Me.Button18.TabIndex = 68
        Me.Button18.Text = "100"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(270,38)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(100,26)
        Me.Button19.TabIndex = 69
        Me.Button19.Text = "50"
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(10,66)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(100,26)
        Me.Button20.TabIndex = 70
        Me.Button20.Text = "20"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(140,66)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(100,26)
        Me.Button21.TabIndex = 71
        Me.Button21.Text = "10"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(270,66)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(100,26)
        Me.Button22.TabIndex = 72
        Me.Button22.Text = "Temizle"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(10,94)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100,26)
        Me.Button15.TabIndex = 73
        Me.Button15.Text = "Kapat"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.MetroTile23)
        Me.GroupBox2.Controls.Add(Me.MetroTile24)
        Me.GroupBox2.Controls.Add(Me.MetroTile25)
        Me.GroupBox2.Controls.Add(Me.MetroTile20)
        Me.GroupBox2.Controls.Add(Me.MetroTile21)
        Me.GroupBox2.Controls.Add(Me.MetroTile22)
        Me.GroupBox2.Controls.Add(Me.MetroTile17)
        Me.GroupBox2.Controls.Add(Me.MetroTile18)
        Me.GroupBox2.Controls.Add(Me.MetroTile19)
        Me.GroupBox2.Controls.Add(Me.MetroTile26)
        Me.GroupBox2.Controls.Add(Me.MetroTile27)
        Me.GroupBox2.Controls.Add(Me.MetroTile28)
        Me.GroupBox2.Controls.Add(Me.MetroTile15)
        Me.GroupBox2.Controls.Add(Me.MetroTile29)
        Me.GroupBox2.Controls.Add(Me.MetroTile30)
        Me.GroupBox2.Controls.Add(Me.MetroTile16)
        Me.GroupBox2.Controls.Add(Me.CheckFiyatDegistir)
        Me.GroupBox2.Controls.Add(Me.BtnFiyatMiktarTamam)
        Me.GroupBox2.Controls.Add(Me.MetroTile32)
        Me.GroupBox2.Location = New System.Drawing.Point(400,120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300,330)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.Text = "Miktar / Fiyat"
        Me.GroupBox2.Visible = False
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(10,10)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(270,20)
        Me.TextBox6.TabIndex = 75
        '
        'MetroTile23
        '
        Me.MetroTile23.Location = New System.Drawing.Point(10,38)
        Me.MetroTile23.Name = "MetroTile23"
        Me.MetroTile23.Size = New System.Drawing.Size(100,26)
        Me.MetroTile23.TabIndex = 76
        Me.MetroTile23.Text = "7"
        '
        'MetroTile24
        '
        Me.MetroTile24.Location = New System.Drawing.Point(140,38)
        Me.MetroTile24.Name = "MetroTile24"
        Me.MetroTile24.Size = New System.Drawing.Size(100,26)
        Me.MetroTile24.TabIndex = 77
        Me.MetroTile24.Text = "8"
        '
        'MetroTile25
        '
        Me.MetroTile25.Location = New System.Drawing.Point(270,38)
        Me.MetroTile25.Name = "MetroTile25"
        Me.MetroTile25.Size = New System.Drawing.Size(100,26)
        Me.MetroTile25.TabIndex = 78
        Me.MetroTile25.Text = "9"
        '
        'MetroTile20
        '
        Me.MetroTile20.Location = New System.Drawing.Point(10,66)
        Me.MetroTile20.Name = "MetroTile20"
        Me.MetroTile20.Size = New System.Drawing.Size(100,26)
        Me.MetroTile20.TabIndex = 79
        Me.MetroTile20.Text = "4"
        '
        'MetroTile21
        '
        Me.MetroTile21.Location = New System.Drawing.Point(140,66)
        Me.MetroTile21.Name = "MetroTile21"
        Me.MetroTile21.Size = New System.Drawing.Size(100,26)
        Me.MetroTile21.TabIndex = 80
        Me.MetroTile21.Text = "5"
        '
        'MetroTile22
        '
        Me.MetroTile22.Location = New System.Drawing.Point(270,66)
        Me.MetroTile22.Name = "MetroTile22"
        Me.MetroTile22.Size = New System.Drawing.Size(100,26)
        Me.MetroTile22.TabIndex = 81
        Me.MetroTile22.Text = "6"
        '
        'MetroTile17
        '
        Me.MetroTile17.Location = New System.Drawing.Point(10,94)
        Me.MetroTile17.Name = "MetroTile17"
        Me.MetroTile17.Size = New System.Drawing.Size(100,26)
        Me.MetroTile17.TabIndex = 82
        Me.MetroTile17.Text = "1"
        '
        'MetroTile18
        '
        Me.MetroTile18.Location = New System.Drawing.Point(140,94)
        Me.MetroTile18.Name = "MetroTile18"
        Me.MetroTile18.Size = New System.Drawing.Size(100,26)
        Me.MetroTile18.TabIndex = 83
        Me.MetroTile18.Text = "2"
        '
        'MetroTile19
        '
        Me.MetroTile19.Location = New System.Drawing.Point(270,94)
        Me.MetroTile19.Name = "MetroTile19"
        Me.MetroTile19.Size = New System.Drawing.Size(100,26)
        Me.MetroTile19.TabIndex = 84
        Me.MetroTile19.Text = "3"
        '
        'MetroTile26
        '
        Me.MetroTile26.Location = New System.Drawing.Point(10,122)
        Me.MetroTile26.Name = "MetroTile26"
        Me.MetroTile26.Size = New System.Drawing.Size(100,26)
        Me.MetroTile26.TabIndex = 85
        Me.MetroTile26.Text = "0"
        '
        'MetroTile27
        '
        Me.MetroTile27.Location = New System.Drawing.Point(140,122)
        Me.MetroTile27.Name = "MetroTile27"
        Me.MetroTile27.Size = New System.Drawing.Size(100,26)
        Me.MetroTile27.TabIndex = 86
        Me.MetroTile27.Text = ","
        '
        'MetroTile28
        '
        Me.MetroTile28.Location = New System.Drawing.Point(270,122)
        Me.MetroTile28.Name = "MetroTile28"
        Me.MetroTile28.Size = New System.Drawing.Size(100,26)
        Me.MetroTile28.TabIndex = 87
        Me.MetroTile28.Text = "0,5"
        '
        'MetroTile15
        '
        Me.MetroTile15.Location = New System.Drawing.Point(10,150)
        Me.MetroTile15.Name = "MetroTile15"
        Me.MetroTile15.Size = New System.Drawing.Size(100,26)
        Me.MetroTile15.TabIndex = 88
        Me.MetroTile15.Text = "C"
        '
        'MetroTile29
        '
        Me.MetroTile29.Location = New System.Drawing.Point(140,150)
        Me.MetroTile29.Name = "MetroTile29"
        Me.MetroTile29.Size = New System.Drawing.Size(100,26)
        Me.MetroTile29.TabIndex = 89
        Me.MetroTile29.Text = "+1"
        '
        'MetroTile30
        '
        Me.MetroTile30.Location = New System.Drawing.Point(270,150)
        Me.MetroTile30.Name = "MetroTile30"
        Me.MetroTile30.Size = New System.Drawing.Size(100,26)
        Me.MetroTile30.TabIndex = 90
        Me.MetroTile30.Text = "-1"
        '
        'MetroTile16
        '
        Me.MetroTile16.Location = New System.Drawing.Point(10,178)
        Me.MetroTile16.Name = "MetroTile16"
        Me.MetroTile16.Size = New System.Drawing.Size(100,26)
        Me.MetroTile16.TabIndex = 91
        Me.MetroTile16.Text = ""
        Me.MetroTile16.Visible = False
        '
        'CheckFiyatDegistir
        '
        Me.CheckFiyatDegistir.Location = New System.Drawing.Point(10,206)
        Me.CheckFiyatDegistir.Name = "CheckFiyatDegistir"
        Me.CheckFiyatDegistir.Size = New System.Drawing.Size(120,20)
        Me.CheckFiyatDegistir.TabIndex = 92
        Me.CheckFiyatDegistir.Text = "Stok kartına yaz"
        '
        'BtnFiyatMiktarTamam
        '
        Me.BtnFiyatMiktarTamam.Location = New System.Drawing.Point(140,206)
        Me.BtnFiyatMiktarTamam.Name = "BtnFiyatMiktarTamam"
        Me.BtnFiyatMiktarTamam.Size = New System.Drawing.Size(100,26)
        Me.BtnFiyatMiktarTamam.TabIndex = 93
        Me.BtnFiyatMiktarTamam.Text = "Tamam"
        '
        'MetroTile32
        '
        Me.MetroTile32.Location = New System.Drawing.Point(270,206)
        Me.MetroTile32.Name = "MetroTile32"
        Me.MetroTile32.Size = New System.Drawing.Size(100,26)
        Me.MetroTile32.TabIndex = 94
        Me.MetroTile32.Text = "Kapat"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Location = New System.Drawing.Point(300,100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(560,320)
        Me.Panel3.TabIndex = 95
        Me.Panel3.Visible = False
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.txtbarkodhk)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.txtstokadihk)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtsatisfiyatiHK)
        Me.GroupBox3.Controls.Add(Me.ComboBox4)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.txtkdvoranhk)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.CBoxBirimHK)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.DtTTETT_SKT)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.CheckYerliUretim)
        Me.GroupBox3.Controls.Add(Me.BtnHizliStokKaydet)
        Me.GroupBox3.Controls.Add(Me.Button24)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 96
        Me.GroupBox3.Text = "Hızlı Stok Kaydı"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10,10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120,20)
        Me.Label33.TabIndex = 97
        Me.Label33.Text = "Barkod"
        Me.Label33.AutoSize = True
        '
        'txtbarkodhk
        '
        Me.txtbarkodhk.Location = New System.Drawing.Point(140,10)
        Me.txtbarkodhk.Name = "txtbarkodhk"
        Me.txtbarkodhk.Size = New System.Drawing.Size(120,20)
        Me.txtbarkodhk.TabIndex = 98
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(270,10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120,20)
        Me.Label34.TabIndex = 99
        Me.Label34.Text = "Stok Adı"
        Me.Label34.AutoSize = True
        '
        'txtstokadihk
        '
        Me.txtstokadihk.Location = New System.Drawing.Point(400,10)
        Me.txtstokadihk.Name = "txtstokadihk"
        Me.txtstokadihk.Size = New System.Drawing.Size(250,20)
        Me.txtstokadihk.TabIndex = 100
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10,38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120,20)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "Satış Fiyatı"
        Me.Label35.AutoSize = True
        '
        'txtsatisfiyatiHK
        '
        Me.txtsatisfiyatiHK.Location = New System.Drawing.Point(140,38)
        Me.txtsatisfiyatiHK.Name = "txtsatisfiyatiHK"
        Me.txtsatisfiyatiHK.Size = New System.Drawing.Size(120,20)
        Me.txtsatisfiyatiHK.TabIndex = 102
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(270,38)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(120,21)
        Me.ComboBox4.TabIndex = 103
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(400,38)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120,20)
        Me.Label36.TabIndex = 104
        Me.Label36.Text = "KDV Oranı"
        Me.Label36.AutoSize = True
        '
        'txtkdvoranhk
        '
        Me.txtkdvoranhk.Location = New System.Drawing.Point(530,38)
        Me.txtkdvoranhk.Name = "txtkdvoranhk"
        Me.txtkdvoranhk.Size = New System.Drawing.Size(120,20)
        Me.txtkdvoranhk.TabIndex = 105
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(10,66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120,20)
        Me.Label37.TabIndex = 106
        Me.Label37.Text = "Birim"
        Me.Label37.AutoSize = True
        '
        'CBoxBirimHK
        '
        Me.CBoxBirimHK.Location = New System.Drawing.Point(140,66)
        Me.CBoxBirimHK.Name = "CBoxBirimHK"
        Me.CBoxBirimHK.Size = New System.Drawing.Size(120,21)
        Me.CBoxBirimHK.TabIndex = 107
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(270,66)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120,20)
        Me.Label38.TabIndex = 108
        Me.Label38.Text = "TETT / SKT"
        Me.Label38.AutoSize = True
        '
        'DtTTETT_SKT
        '
        Me.DtTTETT_SKT.Location = New System.Drawing.Point(400,66)
        Me.DtTTETT_SKT.Name = "DtTTETT_SKT"
        Me.DtTTETT_SKT.Size = New System.Drawing.Size(120,20)
        Me.DtTTETT_SKT.TabIndex = 109
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(10,94)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120,20)
        Me.CheckBox1.TabIndex = 110
        Me.CheckBox1.Text = "Sık Kullanılan"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(140,94)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(120,20)
        Me.CheckBox2.TabIndex = 111
        Me.CheckBox2.Text = "Terazi Ürünü"
        '
        'CheckYerliUretim
        '
        Me.CheckYerliUretim.Location = New System.Drawing.Point(270,94)
        Me.CheckYerliUretim.Name = "CheckYerliUretim"
        Me.CheckYerliUretim.Size = New System.Drawing.Size(120,20)
        Me.CheckYerliUretim.TabIndex = 112
        Me.CheckYerliUretim.Text = "Yerli Üretim"
        '
        'BtnHizliStokKaydet
        '
        Me.BtnHizliStokKaydet.Location = New System.Drawing.Point(10,122)
        Me.BtnHizliStokKaydet.Name = "BtnHizliStokKaydet"
        Me.BtnHizliStokKaydet.Size = New System.Drawing.Size(100,26)
        Me.BtnHizliStokKaydet.TabIndex = 113
        Me.BtnHizliStokKaydet.Text = "Kaydet"
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(140,122)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(100,26)
        Me.Button24.TabIndex = 114
        Me.Button24.Text = "Kapat"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.TabIndex = 115
        Me.SplitContainer1.SplitterDistance = 860
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.TabIndex = 116
        Me.SplitContainer4.SplitterDistance = 92
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnYazdir)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnFiyat)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnMiktar)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnIadeAl)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnBeklet)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnBListesi)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnParaUstu)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnCariSec)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnMEkrani)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BtnBilgi)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PBoxYk)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PBoxYkDurum)
        '
        'BtnYazdir
        '
        Me.BtnYazdir.Location = New System.Drawing.Point(5,28)
        Me.BtnYazdir.Name = "BtnYazdir"
        Me.BtnYazdir.Size = New System.Drawing.Size(70,54)
        Me.BtnYazdir.TabIndex = 117
        Me.BtnYazdir.Text = "Yazdır"
        '
        'BtnFiyat
        '
        Me.BtnFiyat.Location = New System.Drawing.Point(80,28)
        Me.BtnFiyat.Name = "BtnFiyat"
        Me.BtnFiyat.Size = New System.Drawing.Size(70,54)
        Me.BtnFiyat.TabIndex = 118
        Me.BtnFiyat.Text = "Fiyat"
        '
        'BtnMiktar
        '
        Me.BtnMiktar.Location = New System.Drawing.Point(155,28)
        Me.BtnMiktar.Name = "BtnMiktar"
        Me.BtnMiktar.Size = New System.Drawing.Size(70,54)
        Me.BtnMiktar.TabIndex = 119
        Me.BtnMiktar.Text = "Miktar"
        '
        'BtnIadeAl
        '
        Me.BtnIadeAl.Location = New System.Drawing.Point(230,28)
        Me.BtnIadeAl.Name = "BtnIadeAl"
        Me.BtnIadeAl.Size = New System.Drawing.Size(70,54)
        Me.BtnIadeAl.TabIndex = 120
        Me.BtnIadeAl.Text = "İade"
        '
        'BtnBeklet
        '
        Me.BtnBeklet.Location = New System.Drawing.Point(305,28)
        Me.BtnBeklet.Name = "BtnBeklet"
        Me.BtnBeklet.Size = New System.Drawing.Size(70,54)
        Me.BtnBeklet.TabIndex = 121
        Me.BtnBeklet.Text = "Beklet"
        '
        'BtnBListesi
        '
        Me.BtnBListesi.Location = New System.Drawing.Point(380,28)
        Me.BtnBListesi.Name = "BtnBListesi"
        Me.BtnBListesi.Size = New System.Drawing.Size(70,54)
        Me.BtnBListesi.TabIndex = 122
        Me.BtnBListesi.Text = "Bekleyenler"
        '
        'BtnParaUstu
        '
        Me.BtnParaUstu.Location = New System.Drawing.Point(455,28)
        Me.BtnParaUstu.Name = "BtnParaUstu"
        Me.BtnParaUstu.Size = New System.Drawing.Size(70,54)
        Me.BtnParaUstu.TabIndex = 123
        Me.BtnParaUstu.Text = "Para Üstü"
        '
        'BtnCariSec
        '
        Me.BtnCariSec.Location = New System.Drawing.Point(530,28)
        Me.BtnCariSec.Name = "BtnCariSec"
        Me.BtnCariSec.Size = New System.Drawing.Size(70,54)
        Me.BtnCariSec.TabIndex = 124
        Me.BtnCariSec.Text = "Cari Seç"
        '
        'BtnMEkrani
        '
        Me.BtnMEkrani.Location = New System.Drawing.Point(605,28)
        Me.BtnMEkrani.Name = "BtnMEkrani"
        Me.BtnMEkrani.Size = New System.Drawing.Size(70,54)
        Me.BtnMEkrani.TabIndex = 125
        Me.BtnMEkrani.Text = "Müşteri Ekranı"
        '
        'BtnBilgi
        '
        Me.BtnBilgi.Location = New System.Drawing.Point(680,28)
        Me.BtnBilgi.Name = "BtnBilgi"
        Me.BtnBilgi.Size = New System.Drawing.Size(70,54)
        Me.BtnBilgi.TabIndex = 126
        Me.BtnBilgi.Text = "Bilgi"
        '
        'PBoxYk
        '
        Me.PBoxYk.Location = New System.Drawing.Point(760,28)
        Me.PBoxYk.Name = "PBoxYk"
        Me.PBoxYk.Size = New System.Drawing.Size(32,32)
        Me.PBoxYk.TabIndex = 127
        Me.PBoxYk.Visible = False
        '
        'PBoxYkDurum
        '
        Me.PBoxYkDurum.Location = New System.Drawing.Point(800,28)
        Me.PBoxYkDurum.Name = "PBoxYkDurum"
        Me.PBoxYkDurum.Size = New System.Drawing.Size(32,32)
        Me.PBoxYkDurum.TabIndex = 128
        Me.PBoxYkDurum.Visible = False
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.DataGridSatis)
        '
        'DataGridSatis
        '
        Me.DataGridSatis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StokKodu, Me.BarkodKodu, Me.StokAdi, Me.Miktar, Me.Birim, Me.BirimFiyat, Me.Kdv, Me.Kdvli_Fiyat, Me.Indirim, Me.Tutar, Me.KdvTutari1, Me.Kdvli_Tutar, Me.NetTutar, Me.Tip, Me.Tur, Me.FiyatTipi, Me.Otv, Me.OtvTipi, Me.OtvTutari, Me.DovizTuru, Me.DovizliBirimFiyat, Me.DovizTutari, Me.BirimPuan, Me.BirimDeger, Me.Primary, Me.Stok_Miktari})
        Me.DataGridSatis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSatis.Name = "DataGridSatis"
        Me.DataGridSatis.TabIndex = 129
        Me.DataGridSatis.AllowUserToAddRows = False
        Me.DataGridSatis.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'StokKodu
        '
        Me.StokKodu.Name = "StokKodu"
        Me.StokKodu.HeaderText = "Stok Kodu"
        '
        'BarkodKodu
        '
        Me.BarkodKodu.Name = "BarkodKodu"
        Me.BarkodKodu.HeaderText = "Barkod"
        '
        'StokAdi
        '
        Me.StokAdi.Name = "StokAdi"
        Me.StokAdi.HeaderText = "Stok Adı"
        Me.StokAdi.Width = 250
        '
        'Miktar
        '
        Me.Miktar.Name = "Miktar"
        Me.Miktar.HeaderText = "Miktar"
        '
        'Birim
        '
        Me.Birim.Name = "Birim"
        Me.Birim.HeaderText = "Birim"
        '
        'BirimFiyat
        '
        Me.BirimFiyat.Name = "BirimFiyat"
        Me.BirimFiyat.HeaderText = "Birim Fiyat"
        Me.BirimFiyat.Visible = False
        '
        'Kdv
        '
        Me.Kdv.Name = "Kdv"
        Me.Kdv.HeaderText = "KDV"
        '
        'Kdvli_Fiyat
        '
        Me.Kdvli_Fiyat.Name = "kdvli_fiyat"
        Me.Kdvli_Fiyat.HeaderText = "Fiyat"
        '
        'Indirim
        '
        Me.Indirim.Name = "Indirim"
        Me.Indirim.HeaderText = "İndirim"
        '
        'Tutar
        '
        Me.Tutar.Name = "Tutar"
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Visible = False
        '
        'KdvTutari1
        '
        Me.KdvTutari1.Name = "KdvTutari1"
        Me.KdvTutari1.HeaderText = "KDV Tutarı"
        Me.KdvTutari1.Visible = False
        '
        'Kdvli_Tutar
        '
        Me.Kdvli_Tutar.Name = "kdvli_tutar"
        Me.Kdvli_Tutar.HeaderText = "Tutar"
        '
        'NetTutar
        '
        Me.NetTutar.Name = "NetTutar"
        Me.NetTutar.HeaderText = "Net Tutar"
        Me.NetTutar.Visible = False
        '
        'Tip
        '
        Me.Tip.Name = "Tip"
        Me.Tip.HeaderText = "Tip"
        Me.Tip.Visible = False
        '
        'Tur
        '
        Me.Tur.Name = "Tur"
        Me.Tur.HeaderText = "Tür"
        Me.Tur.Visible = False
        '
        'FiyatTipi
        '
        Me.FiyatTipi.Name = "FiyatTipi"
        Me.FiyatTipi.HeaderText = "Fiyat Tipi"
        Me.FiyatTipi.Visible = False
        '
        'Otv
        '
        Me.Otv.Name = "Otv"
        Me.Otv.HeaderText = "ÖTV"
        Me.Otv.Visible = False
        '
        'OtvTipi
        '
        Me.OtvTipi.Name = "OtvTipi"
        Me.OtvTipi.HeaderText = "ÖTV Tipi"
        Me.OtvTipi.Visible = False
        '
        'OtvTutari
        '
        Me.OtvTutari.Name = "OtvTutari"
        Me.OtvTutari.HeaderText = "ÖTV Tutarı"
        Me.OtvTutari.Visible = False
        '
        'DovizTuru
        '
        Me.DovizTuru.Name = "DovizTuru"
        Me.DovizTuru.HeaderText = "Döviz Türü"
        Me.DovizTuru.Visible = False
        '
        'DovizliBirimFiyat
        '
        Me.DovizliBirimFiyat.Name = "DovizliBirimFiyat"
        Me.DovizliBirimFiyat.HeaderText = "Dövizli Fiyat"
        Me.DovizliBirimFiyat.Visible = False
        '
        'DovizTutari
        '
        Me.DovizTutari.Name = "DovizTutari"
        Me.DovizTutari.HeaderText = "Döviz Tutarı"
        Me.DovizTutari.Visible = False
        '
        'BirimPuan
        '
        Me.BirimPuan.Name = "BirimPuan"
        Me.BirimPuan.HeaderText = "Birim Puan"
        Me.BirimPuan.Visible = False
        '
        'BirimDeger
        '
        Me.BirimDeger.Name = "BirimDeger"
        Me.BirimDeger.HeaderText = "Birim Değer"
        Me.BirimDeger.Visible = False
        '
        'Primary
        '
        Me.Primary.Name = "Primary"
        Me.Primary.HeaderText = "Primary"
        Me.Primary.Visible = False
        '
        'Stok_Miktari
        '
        Me.Stok_Miktari.Name = "Stok_Miktari"
        Me.Stok_Miktari.HeaderText = "Stok Miktarı"
        Me.Stok_Miktari.Visible = False
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SContainerMenu)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SContainerTerazi)
        '
        'SContainerMenu
        '
        Me.SContainerMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SContainerMenu.Name = "SContainerMenu"
        Me.SContainerMenu.TabIndex = 130
        Me.SContainerMenu.SplitterDistance = 160
        '
        'SContainerMenu.Panel1
        '
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnNakit)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnKrediKart)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnOdemeAl)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnTemizle)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnSil)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnIndirim)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnIndirimTemizle)
        Me.SContainerMenu.Panel1.Controls.Add(Me.Txtindirim)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnVardiya)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnTerazi)
        Me.SContainerMenu.Panel1.Controls.Add(Me.BtnKapat)
        '
        'BtnNakit
        '
        Me.BtnNakit.Location = New System.Drawing.Point(3,10)
        Me.BtnNakit.Name = "BtnNakit"
        Me.BtnNakit.Size = New System.Drawing.Size(150,50)
        Me.BtnNakit.TabIndex = 131
        Me.BtnNakit.Text = "Nakit (F5)"
        '
        'BtnKrediKart
        '
        Me.BtnKrediKart.Location = New System.Drawing.Point(3,66)
        Me.BtnKrediKart.Name = "BtnKrediKart"
        Me.BtnKrediKart.Size = New System.Drawing.Size(150,50)
        Me.BtnKrediKart.TabIndex = 132
        Me.BtnKrediKart.Text = "Kredi Kartı (F6)"
        '
        'BtnOdemeAl
        '
        Me.BtnOdemeAl.Location = New System.Drawing.Point(3,122)
        Me.BtnOdemeAl.Name = "BtnOdemeAl"
        Me.BtnOdemeAl.Size = New System.Drawing.Size(150,50)
        Me.BtnOdemeAl.TabIndex = 133
        Me.BtnOdemeAl.Text = "Ödeme Al"
        '
        'BtnTemizle
        '
        Me.BtnTemizle.Location = New System.Drawing.Point(3,178)
        Me.BtnTemizle.Name = "BtnTemizle"
        Me.BtnTemizle.Size = New System.Drawing.Size(72,50)
        Me.BtnTemizle.TabIndex = 134
        Me.BtnTemizle.Text = "Temizle"
        '
        'BtnSil
        '
        Me.BtnSil.Location = New System.Drawing.Point(78,178)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(72,50)
        Me.BtnSil.TabIndex = 135
        Me.BtnSil.Text = "Satır Sil"
        '
        'BtnIndirim
        '
        Me.BtnIndirim.Location = New System.Drawing.Point(3,234)
        Me.BtnIndirim.Name = "BtnIndirim"
        Me.BtnIndirim.Size = New System.Drawing.Size(72,50)
        Me.BtnIndirim.TabIndex = 136
        Me.BtnIndirim.Text = "İndirim"
        '
        'BtnIndirimTemizle
        '
        Me.BtnIndirimTemizle.Location = New System.Drawing.Point(78,234)
        Me.BtnIndirimTemizle.Name = "BtnIndirimTemizle"
        Me.BtnIndirimTemizle.Size = New System.Drawing.Size(72,50)
        Me.BtnIndirimTemizle.TabIndex = 137
        Me.BtnIndirimTemizle.Text = "İnd. Temizle"
        '
        'Txtindirim
        '
        Me.Txtindirim.Location = New System.Drawing.Point(3,290)
        Me.Txtindirim.Name = "Txtindirim"
        Me.Txtindirim.Size = New System.Drawing.Size(150,20)
        Me.Txtindirim.TabIndex = 138
        '
        'BtnVardiya
        '
        Me.BtnVardiya.Location = New System.Drawing.Point(3,316)
        Me.BtnVardiya.Name = "BtnVardiya"
        Me.BtnVardiya.Size = New System.Drawing.Size(72,26)
        Me.BtnVardiya.TabIndex = 139
        Me.BtnVardiya.Text = "Vardiya"
        '
        'BtnTerazi
        '
        Me.BtnTerazi.Location = New System.Drawing.Point(78,346)
        Me.BtnTerazi.Name = "BtnTerazi"
        Me.BtnTerazi.Size = New System.Drawing.Size(72,50)
        Me.BtnTerazi.TabIndex = 140
        Me.BtnTerazi.Text = "Terazi"
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(78,402)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(72,50)
        Me.BtnKapat.TabIndex = 141
        Me.BtnKapat.Text = "Kapat"
        '
        'SContainerMenu.Panel2
        '
        Me.SContainerMenu.Panel2.Controls.Add(Me.TabControl1)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabBekleyenler)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabUrunAramaListe)
        Me.TabControl1.Controls.Add(Me.TabUrunBilgisi)
        Me.TabControl1.Controls.Add(Me.TabNot)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 142
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FLayoutSikKullanilanlar)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sık Kullanılanlar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FLayoutSikKullanilanlar
        '
        Me.FLayoutSikKullanilanlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FLayoutSikKullanilanlar.Name = "FLayoutSikKullanilanlar"
        Me.FLayoutSikKullanilanlar.TabIndex = 144
        Me.FLayoutSikKullanilanlar.AutoScroll = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer6)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ürün Ara"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.TabIndex = 146
        Me.SplitContainer6.SplitterDistance = 40
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.TextBox14)
        Me.SplitContainer6.Panel1.Controls.Add(Me.PBoxStokAdiAra)
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(10,10)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(200,20)
        Me.TextBox14.TabIndex = 147
        '
        'PBoxStokAdiAra
        '
        Me.PBoxStokAdiAra.Location = New System.Drawing.Point(140,10)
        Me.PBoxStokAdiAra.Name = "PBoxStokAdiAra"
        Me.PBoxStokAdiAra.Size = New System.Drawing.Size(24,20)
        Me.PBoxStokAdiAra.TabIndex = 148
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 149
        Me.FlowLayoutPanel1.AutoScroll = True
        '
        'TabBekleyenler
        '
        Me.TabBekleyenler.Controls.Add(Me.FlowLayoutPanel3)
        Me.TabBekleyenler.Name = "TabBekleyenler"
        Me.TabBekleyenler.TabIndex = 1
        Me.TabBekleyenler.Text = "Bekleyenler"
        Me.TabBekleyenler.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.TabIndex = 151
        Me.FlowLayoutPanel3.AutoScroll = True
        '
        'DataGridView7
        '
        Me.DataGridView7.Location = New System.Drawing.Point(10,38)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(400,150)
        Me.DataGridView7.TabIndex = 152
        Me.DataGridView7.Visible = False
        Me.DataGridView7.AllowUserToAddRows = False
        '
        'TabUrunAramaListe
        '
        Me.TabUrunAramaListe.Controls.Add(Me.SplitContainer7)
        Me.TabUrunAramaListe.Name = "TabUrunAramaListe"
        Me.TabUrunAramaListe.TabIndex = 3
        Me.TabUrunAramaListe.Text = "Stok Listesi"
        Me.TabUrunAramaListe.UseVisualStyleBackColor = True
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.TabIndex = 154
        Me.SplitContainer7.SplitterDistance = 40
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.TxtUrunara)
        '
        'TxtUrunara
        '
        Me.TxtUrunara.Location = New System.Drawing.Point(10,10)
        Me.TxtUrunara.Name = "TxtUrunara"
        Me.TxtUrunara.Size = New System.Drawing.Size(300,20)
        Me.TxtUrunara.TabIndex = 155
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.DataGridUrunArama)
        '
        'DataGridUrunArama
        '
        Me.DataGridUrunArama.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridUrunArama.Name = "DataGridUrunArama"
        Me.DataGridUrunArama.TabIndex = 156
        Me.DataGridUrunArama.ReadOnly = True
        Me.DataGridUrunArama.AllowUserToAddRows = False
        Me.DataGridUrunArama.AllowUserToDeleteRows = False
        Me.DataGridUrunArama.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabUrunBilgisi
        '
        Me.TabUrunBilgisi.Controls.Add(Me.Label39)
        Me.TabUrunBilgisi.Controls.Add(Me.TxtSatisFiyati1)
        Me.TabUrunBilgisi.Controls.Add(Me.ComboBox5)
        Me.TabUrunBilgisi.Controls.Add(Me.Label40)
        Me.TabUrunBilgisi.Controls.Add(Me.TxtSatisFiyati2)
        Me.TabUrunBilgisi.Controls.Add(Me.ComboBox6)
        Me.TabUrunBilgisi.Controls.Add(Me.Label41)
        Me.TabUrunBilgisi.Controls.Add(Me.TxtSatisFiyati3)
        Me.TabUrunBilgisi.Controls.Add(Me.ComboBox7)
        Me.TabUrunBilgisi.Controls.Add(Me.Label42)
        Me.TabUrunBilgisi.Controls.Add(Me.TxtSatisFiyati4)
        Me.TabUrunBilgisi.Controls.Add(Me.ComboBox3)
        Me.TabUrunBilgisi.Controls.Add(Me.Label43)
        Me.TabUrunBilgisi.Controls.Add(Me.TxtAlisFiyati)
        Me.TabUrunBilgisi.Controls.Add(Me.ComboBox1)
        Me.TabUrunBilgisi.Name = "TabUrunBilgisi"
        Me.TabUrunBilgisi.TabIndex = 4
        Me.TabUrunBilgisi.Text = "Ürün Bilgisi"
        Me.TabUrunBilgisi.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10,10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120,20)
        Me.Label39.TabIndex = 158
        Me.Label39.Text = "Satış Fiyatı 1"
        Me.Label39.AutoSize = True
        '
        'TxtSatisFiyati1
        '
        Me.TxtSatisFiyati1.Location = New System.Drawing.Point(140,10)
        Me.TxtSatisFiyati1.Name = "TxtSatisFiyati1"
        Me.TxtSatisFiyati1.Size = New System.Drawing.Size(120,20)
        Me.TxtSatisFiyati1.TabIndex = 159
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(270,10)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(120,21)
        Me.ComboBox5.TabIndex = 160
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(10,38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120,20)
        Me.Label40.TabIndex = 161
        Me.Label40.Text = "Satış Fiyatı 2"
        Me.Label40.AutoSize = True
        '
        'TxtSatisFiyati2
        '
        Me.TxtSatisFiyati2.Location = New System.Drawing.Point(140,38)
        Me.TxtSatisFiyati2.Name = "TxtSatisFiyati2"
        Me.TxtSatisFiyati2.Size = New System.Drawing.Size(120,20)
        Me.TxtSatisFiyati2.TabIndex = 162
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(270,38)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(120,21)
        Me.ComboBox6.TabIndex = 163
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(10,66)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120,20)
        Me.Label41.TabIndex = 164
        Me.Label41.Text = "Satış Fiyatı 3"
        Me.Label41.AutoSize = True
        '
        'TxtSatisFiyati3
        '
        Me.TxtSatisFiyati3.Location = New System.Drawing.Point(140,66)
        Me.TxtSatisFiyati3.Name = "TxtSatisFiyati3"
        Me.TxtSatisFiyati3.Size = New System.Drawing.Size(120,20)
        Me.TxtSatisFiyati3.TabIndex = 165
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(270,66)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(120,21)
        Me.ComboBox7.TabIndex = 166
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(10,94)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(120,20)
        Me.Label42.TabIndex = 167
        Me.Label42.Text = "Satış Fiyatı 4"
        Me.Label42.AutoSize = True
        '
        'TxtSatisFiyati4
        '
        Me.TxtSatisFiyati4.Location = New System.Drawing.Point(140,94)
        Me.TxtSatisFiyati4.Name = "TxtSatisFiyati4"
        Me.TxtSatisFiyati4.Size = New System.Drawing.Size(120,20)
        Me.TxtSatisFiyati4.TabIndex = 168
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(270,94)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(120,21)
        Me.ComboBox3.TabIndex = 169
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(10,122)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120,20)
        Me.Label43.TabIndex = 170
        Me.Label43.Text = "Alış Fiyatı"
        Me.Label43.AutoSize = True
        '
        'TxtAlisFiyati
        '
        Me.TxtAlisFiyati.Location = New System.Drawing.Point(140,122)
        Me.TxtAlisFiyati.Name = "TxtAlisFiyati"
        Me.TxtAlisFiyati.Size = New System.Drawing.Size(120,20)
        Me.TxtAlisFiyati.TabIndex = 171
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(270,122)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120,21)
        Me.ComboBox1.TabIndex = 172
        '
        'TabNot
        '
        Me.TabNot.Controls.Add(Me.Txtnotlar)
        Me.TabNot.Name = "TabNot"
        Me.TabNot.TabIndex = 5
        Me.TabNot.Text = "Notlar"
        Me.TabNot.UseVisualStyleBackColor = True
        '
        'Txtnotlar
        '
        Me.Txtnotlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txtnotlar.Name = "Txtnotlar"
        Me.Txtnotlar.TabIndex = 174
        Me.Txtnotlar.Multiline = True
        '
        'SContainerTerazi
        '
        Me.SContainerTerazi.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SContainerTerazi.Location = New System.Drawing.Point(10,38)
        Me.SContainerTerazi.Name = "SContainerTerazi"
        Me.SContainerTerazi.Size = New System.Drawing.Size(500,300)
        Me.SContainerTerazi.TabIndex = 175
        Me.SContainerTerazi.SplitterDistance = 40
        Me.SContainerTerazi.Visible = False
        '
        'SContainerTerazi.Panel1
        '
        Me.SContainerTerazi.Panel1.Controls.Add(Me.FlowPanelTSayfalar)
        Me.SContainerTerazi.Panel1.Controls.Add(Me.Label44)
        Me.SContainerTerazi.Panel1.Controls.Add(Me.TxtTeraziMiktar)
        Me.SContainerTerazi.Panel1.Controls.Add(Me.BtnTeraziMenuKapat)
        '
        'FlowPanelTSayfalar
        '
        Me.FlowPanelTSayfalar.Location = New System.Drawing.Point(0,0)
        Me.FlowPanelTSayfalar.Name = "FlowPanelTSayfalar"
        Me.FlowPanelTSayfalar.Size = New System.Drawing.Size(300,36)
        Me.FlowPanelTSayfalar.TabIndex = 176
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(140,10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120,20)
        Me.Label44.TabIndex = 177
        Me.Label44.Text = "Miktar"
        Me.Label44.AutoSize = True
        '
        'TxtTeraziMiktar
        '
        Me.TxtTeraziMiktar.Location = New System.Drawing.Point(270,10)
        Me.TxtTeraziMiktar.Name = "TxtTeraziMiktar"
        Me.TxtTeraziMiktar.Size = New System.Drawing.Size(120,20)
        Me.TxtTeraziMiktar.TabIndex = 178
        '
        'BtnTeraziMenuKapat
        '
        Me.BtnTeraziMenuKapat.Location = New System.Drawing.Point(400,10)
        Me.BtnTeraziMenuKapat.Name = "BtnTeraziMenuKapat"
        Me.BtnTeraziMenuKapat.Size = New System.Drawing.Size(100,26)
        Me.BtnTeraziMenuKapat.TabIndex = 179
        Me.BtnTeraziMenuKapat.Text = "Kapat"
        '
        'SContainerTerazi.Panel2
        '
        Me.SContainerTerazi.Panel2.Controls.Add(Me.FLayoutTeraziUrunleri)
        '
        'FLayoutTeraziUrunleri
        '
        Me.FLayoutTeraziUrunleri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FLayoutTeraziUrunleri.Name = "FLayoutTeraziUrunleri"
        Me.FLayoutTeraziUrunleri.TabIndex = 180
        Me.FLayoutTeraziUrunleri.AutoScroll = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Size = New System.Drawing.Size(1200,120)
        Me.SplitContainer3.TabIndex = 181
        Me.SplitContainer3.SplitterDistance = 700
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.TabIndex = 182
        Me.SplitContainer2.SplitterDistance = 420
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TxtBarkod)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdepokodu)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdepoadi)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10,10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120,20)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "Barkod"
        Me.Label1.AutoSize = True
        '
        'TxtBarkod
        '
        Me.TxtBarkod.Location = New System.Drawing.Point(140,10)
        Me.TxtBarkod.Name = "TxtBarkod"
        Me.TxtBarkod.Size = New System.Drawing.Size(250,26)
        Me.TxtBarkod.TabIndex = 184
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(270,10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50,26)
        Me.Button2.TabIndex = 185
        Me.Button2.Text = "1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10,38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120,20)
        Me.Label2.TabIndex = 186
        Me.Label2.Text = "Cari"
        Me.Label2.AutoSize = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(140,38)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(120,20)
        Me.TextBox4.TabIndex = 187
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(270,38)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(200,20)
        Me.TextBox3.TabIndex = 188
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10,66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120,20)
        Me.Label3.TabIndex = 189
        Me.Label3.Text = "Depo"
        Me.Label3.AutoSize = True
        '
        'txtdepokodu
        '
        Me.txtdepokodu.Location = New System.Drawing.Point(140,66)
        Me.txtdepokodu.Name = "txtdepokodu"
        Me.txtdepokodu.Size = New System.Drawing.Size(120,20)
        Me.txtdepokodu.TabIndex = 190
        '
        'txtdepoadi
        '
        Me.txtdepoadi.Location = New System.Drawing.Point(270,66)
        Me.txtdepoadi.Name = "txtdepoadi"
        Me.txtdepoadi.Size = New System.Drawing.Size(120,20)
        Me.txtdepoadi.TabIndex = 191
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox13)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.uprimary_Key)
        Me.GroupBox1.Controls.Add(Me.DataGridView6)
        Me.GroupBox1.Controls.Add(Me.DataGridView7)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 192
        Me.GroupBox1.Text = "Fiş"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10,10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120,20)
        Me.Label4.TabIndex = 193
        Me.Label4.Text = "Fiş No"
        Me.Label4.AutoSize = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(140,10)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(120,20)
        Me.TextBox7.TabIndex = 194
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270,10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120,20)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Mod"
        Me.Label5.AutoSize = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(400,10)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(120,20)
        Me.TextBox13.TabIndex = 196
        Me.TextBox13.Text = "S"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10,38)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120,20)
        Me.TextBox2.TabIndex = 197
        Me.TextBox2.Text = "1"
        Me.TextBox2.Visible = False
        '
        'uprimary_Key
        '
        Me.uprimary_Key.Location = New System.Drawing.Point(140,38)
        Me.uprimary_Key.Name = "uprimary_Key"
        Me.uprimary_Key.Size = New System.Drawing.Size(120,20)
        Me.uprimary_Key.TabIndex = 198
        Me.uprimary_Key.Visible = False
        '
        'DataGridView6
        '
        Me.DataGridView6.Location = New System.Drawing.Point(270,38)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.Size = New System.Drawing.Size(40,20)
        Me.DataGridView6.TabIndex = 199
        Me.DataGridView6.Visible = False
        Me.DataGridView6.AllowUserToAddRows = False
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer8)
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.TabIndex = 200
        Me.SplitContainer8.SplitterDistance = 300
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.GroupBox4)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.CboxDovizTuru)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 201
        Me.GroupBox4.Text = "Toplam"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10,10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120,20)
        Me.Label11.TabIndex = 202
        Me.Label11.Text = "0,00"
        Me.Label11.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(140,10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120,20)
        Me.Label6.TabIndex = 203
        Me.Label6.Text = "Döviz"
        Me.Label6.AutoSize = True
        '
        'CboxDovizTuru
        '
        Me.CboxDovizTuru.Location = New System.Drawing.Point(270,10)
        Me.CboxDovizTuru.Name = "CboxDovizTuru"
        Me.CboxDovizTuru.Size = New System.Drawing.Size(120,21)
        Me.CboxDovizTuru.TabIndex = 204
        Me.CboxDovizTuru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.SplitContainer9)
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Name = "SplitContainer9"
        Me.SplitContainer9.TabIndex = 205
        Me.SplitContainer9.SplitterDistance = 20
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer9.Panel1.Controls.Add(Me.Label21)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10,10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120,20)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "Kurlar"
        Me.Label7.AutoSize = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(140,10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120,20)
        Me.Label8.TabIndex = 207
        Me.Label8.Text = ""
        Me.Label8.AutoSize = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(270,10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120,20)
        Me.Label9.TabIndex = 208
        Me.Label9.Text = ""
        Me.Label9.AutoSize = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(400,10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120,20)
        Me.Label10.TabIndex = 209
        Me.Label10.Text = ""
        Me.Label10.AutoSize = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(530,10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120,20)
        Me.Label21.TabIndex = 210
        Me.Label21.Text = ""
        Me.Label21.AutoSize = True
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.DataGridKurlar)
        '
        'DataGridKurlar
        '
        Me.DataGridKurlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKurlar.Name = "DataGridKurlar"
        Me.DataGridKurlar.TabIndex = 211
        Me.DataGridKurlar.ReadOnly = True
        Me.DataGridKurlar.AllowUserToAddRows = False
        Me.DataGridKurlar.RowHeadersVisible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.toolfisno, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.toollblislemno, Me.ToolStripSeparator2, Me.ToolStripLabel4, Me.ToolStripLabel2, Me.ToolStripSeparator3, Me.ToolStripLabel5})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 212
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Fiş No :"
        '
        'toolfisno
        '
        Me.toolfisno.Name = "toolfisno"
        Me.toolfisno.Text = "0"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "İşlem No :"
        '
        'toollblislemno
        '
        Me.toollblislemno.Name = "toollblislemno"
        Me.toollblislemno.Text = "0"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "Mod :"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "S"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Text = "F1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SonFisKopyasiYazdirMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'SonFisKopyasiYazdirMenuItem
        '
        Me.SonFisKopyasiYazdirMenuItem.Name = "SonFisKopyasiYazdirMenuItem"
        Me.SonFisKopyasiYazdirMenuItem.Text = "Son Fiş Kopyası Yazdır"
        '
        'MenuOkc
        '
        Me.MenuOkc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemZRaporuAl, Me.MenuItemXRaporuAl, Me.MenuItemKisimBilgileri, Me.GiderPusulasiMenuItem})
        Me.MenuOkc.Name = "MenuOkc"
        '
        'MenuItemZRaporuAl
        '
        Me.MenuItemZRaporuAl.Name = "MenuItemZRaporuAl"
        Me.MenuItemZRaporuAl.Text = "Z Raporu Al"
        '
        'MenuItemXRaporuAl
        '
        Me.MenuItemXRaporuAl.Name = "MenuItemXRaporuAl"
        Me.MenuItemXRaporuAl.Text = "X Raporu Al"
        '
        'MenuItemKisimBilgileri
        '
        Me.MenuItemKisimBilgileri.Name = "MenuItemKisimBilgileri"
        Me.MenuItemKisimBilgileri.Text = "Kısım Bilgileri"
        '
        'GiderPusulasiMenuItem
        '
        Me.GiderPusulasiMenuItem.Name = "GiderPusulasiMenuItem"
        Me.GiderPusulasiMenuItem.Text = "Gider Pusulası"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'BackgroundWorker1
        '
        '
        'BWorkerTeraziGelen
        '
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        '
        'ımageList2
        '
        Me.ımageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        '
        'FrmSatisEkrani
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.KeyPreview = True
        Me.Text = "Hızlı Satış"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelOdeme)
        Me.Name = "FrmSatisEkrani"
        Me.MenuOkc.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        Me.SplitContainer8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SContainerTerazi.Panel1.ResumeLayout(False)
        Me.SContainerTerazi.Panel2.ResumeLayout(False)
        Me.SContainerTerazi.ResumeLayout(False)
        Me.TabNot.ResumeLayout(False)
        Me.TabUrunBilgisi.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.ResumeLayout(False)
        Me.TabUrunAramaListe.ResumeLayout(False)
        Me.TabBekleyenler.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.SContainerMenu.Panel1.ResumeLayout(False)
        Me.SContainerMenu.Panel2.ResumeLayout(False)
        Me.SContainerMenu.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GrpBoxMusteriBilgileri.ResumeLayout(False)
        Me.GrpboxEafturaBilgileri.ResumeLayout(False)
        Me.SplitOdemeler.Panel1.ResumeLayout(False)
        Me.SplitOdemeler.Panel2.ResumeLayout(False)
        Me.SplitOdemeler.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitOdemeForm.Panel1.ResumeLayout(False)
        Me.SplitOdemeForm.Panel2.ResumeLayout(False)
        Me.SplitOdemeForm.ResumeLayout(False)
        Me.PanelOdeme.ResumeLayout(False)
        CType(Me.SplitOdemeForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitOdemeler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridOdemeler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxYk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxYkDurum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridSatis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SContainerMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxStokAdiAra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridUrunArama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SContainerTerazi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridKurlar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Me.ComboBox1.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox3.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox4.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox5.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox6.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox7.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold)

    End Sub

End Class
