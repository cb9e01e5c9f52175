Partial Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSatisFaturasi))
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Groupefatura = New System.Windows.Forms.GroupBox()
        Me.txtETTN = New System.Windows.Forms.TextBox()
        Me.ContextMenuNumara = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NumaraVerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboEtiket = New System.Windows.Forms.ComboBox()
        Me.CBoxSenaryo = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Checkirsaliyeyerinegecer = New System.Windows.Forms.CheckBox()
        Me.CBoxGonderimTipi = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtIrsaliye = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtIslemNo = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.DtFaturaTarihi = New System.Windows.Forms.DateTimePicker()
        Me.TxtDuzSaati = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.txtfaturano = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CBoxKasa = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtVdNo = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CBoxDepo = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Picturefatura = New System.Windows.Forms.PictureBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.CboxPlasiyer = New System.Windows.Forms.ComboBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcariadi = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.txtcarikod = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridKalemler = New System.Windows.Forms.DataGridView()
        Me.Tur = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Takip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Deger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Barkod_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UreticiKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelKod15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Birim_Fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Fiyat2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_D_H = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Dovizli_Birim_Fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_Turu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Orani = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReasonCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Fis_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Tarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan_Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Primary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SplitContainerToplamlar = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.TabSeriLot = New System.Windows.Forms.TabPage()
        Me.DataGridSeriLotListesi = New System.Windows.Forms.DataGridView()
        Me.SL_Tur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Stok_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Stok_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Cari_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Cari_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_Not = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SL_IslemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator3 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.LblSeriLot = New System.Windows.Forms.ToolStripLabel()
        Me.BtnSeriLotEkle = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.TSTxtNo = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.DataGridTeklifler = New System.Windows.Forms.DataGridView()
        Me.TeklifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeklifTarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeklifIslemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator4 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.BtnTeklifEkle = New System.Windows.Forms.ToolStripButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.DataGridView14 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridIrsaliyeler = New System.Windows.Forms.DataGridView()
        Me.Irsaliye_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Irsaliye_Tarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Irs_IslemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TsBtnIrsaliyeEkle = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtteklifislemno = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtteklifno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtNot4 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtNot3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtNot2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtNot1 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.DtOdemeTarihi = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.DtTasimaTarihi = New System.Windows.Forms.DateTimePicker()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.DataGridSiparisler = New System.Windows.Forms.DataGridView()
        Me.SiparisNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiparisTarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SipIslemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator5 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.TBtnSiparisEkle = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtsiparisislemno = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.DtSiparisTarihi = New System.Windows.Forms.DateTimePicker()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.TxtSiparisNo = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DataGridResmiBilgiler = New System.Windows.Forms.DataGridView()
        Me.Ad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.TabSecenekler = New System.Windows.Forms.TabPage()
        Me.CheckSatisFiyatGuncelle = New System.Windows.Forms.CheckBox()
        Me.TabServis = New System.Windows.Forms.TabPage()
        Me.txtservisfisislemno = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TxtServisFisNo = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TabOzelMatrah = New System.Windows.Forms.TabPage()
        Me.txtomkodu = New System.Windows.Forms.TextBox()
        Me.txtvergitutari = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtyuzde = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtozelmatrah = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.BtnOzelMatrah = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabKamu = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BtnHarcamabirimicariliste = New System.Windows.Forms.Button()
        Me.txtharcamabirimicariad = New System.Windows.Forms.TextBox()
        Me.txtharcamabirimicarikod = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BtnIbanBilgileri = New System.Windows.Forms.Button()
        Me.txtParaBirimi = New System.Windows.Forms.TextBox()
        Me.txtSubeAdi = New System.Windows.Forms.TextBox()
        Me.txtBankaAdi = New System.Windows.Forms.TextBox()
        Me.txtIban = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DtSonOdemeTarihi = New System.Windows.Forms.DateTimePicker()
        Me.CBoxOdemeKanalKodu = New System.Windows.Forms.ComboBox()
        Me.CBoxOdemeSekliKanali = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtToplamTevkifat = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtToplamMasraf = New System.Windows.Forms.TextBox()
        Me.TxtToplamEkVergiler = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TxtToplamKdv = New System.Windows.Forms.TextBox()
        Me.TxtToplamIndirim = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtToplam = New System.Windows.Forms.TextBox()
        Me.TxtNetTutar = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SatırEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CariKartaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokKartınaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CariKartaAitTekliflerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokKartınaAitTumTekliflerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarkodGirisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemStokKartiDuzenle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.SplitContainer0 = New System.Windows.Forms.SplitContainer()
        Me.SfBtnKapat = New System.Windows.Forms.Button()
        Me.SfBtnKaydetYeni = New System.Windows.Forms.Button()
        Me.SfBtnKaydet = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Groupefatura.SuspendLayout()
        Me.ContextMenuNumara.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerToplamlar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerToplamlar.Panel1.SuspendLayout()
        Me.SplitContainerToplamlar.Panel2.SuspendLayout()
        Me.SplitContainerToplamlar.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSeriLot.SuspendLayout()
        CType(Me.DataGridSeriLotListesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.DataGridTeklifler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator4.SuspendLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridIrsaliyeler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator2.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.DataGridSiparisler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.DataGridResmiBilgiler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.TabSecenekler.SuspendLayout()
        Me.TabServis.SuspendLayout()
        Me.TabOzelMatrah.SuspendLayout()
        Me.TabKamu.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer0.Panel1.SuspendLayout()
        Me.SplitContainer0.Panel2.SuspendLayout()
        Me.SplitContainer0.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainerToplamlar)
        Me.SplitContainer1.Size = New System.Drawing.Size(1370, 692)
        Me.SplitContainer1.SplitterDistance = 516
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Groupefatura)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridKalemler)
        Me.SplitContainer2.Size = New System.Drawing.Size(1370, 516)
        Me.SplitContainer2.SplitterDistance = 190
        Me.SplitContainer2.TabIndex = 52
        '
        'Groupefatura
        '
        Me.Groupefatura.Controls.Add(Me.txtETTN)
        Me.Groupefatura.Controls.Add(Me.Label35)
        Me.Groupefatura.Controls.Add(Me.ComboEtiket)
        Me.Groupefatura.Controls.Add(Me.CBoxSenaryo)
        Me.Groupefatura.Controls.Add(Me.Label50)
        Me.Groupefatura.Controls.Add(Me.Label12)
        Me.Groupefatura.Controls.Add(Me.Checkirsaliyeyerinegecer)
        Me.Groupefatura.Controls.Add(Me.CBoxGonderimTipi)
        Me.Groupefatura.Controls.Add(Me.Label57)
        Me.Groupefatura.Location = New System.Drawing.Point(866, 6)
        Me.Groupefatura.Name = "Groupefatura"
        Me.Groupefatura.Size = New System.Drawing.Size(278, 162)
        Me.Groupefatura.TabIndex = 57
        Me.Groupefatura.TabStop = False
        Me.Groupefatura.Text = "E-Fatura/E-Arşiv Bilgileri"
        Me.Groupefatura.Visible = False
        '
        'txtETTN
        '
        Me.txtETTN.ContextMenuStrip = Me.ContextMenuNumara
        Me.txtETTN.Location = New System.Drawing.Point(86, 112)
        Me.txtETTN.Name = "txtETTN"
        Me.txtETTN.Size = New System.Drawing.Size(187, 21)
        Me.txtETTN.TabIndex = 38
        '
        'ContextMenuNumara
        '
        Me.ContextMenuNumara.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NumaraVerToolStripMenuItem})
        Me.ContextMenuNumara.Name = "ContextMenuNumara"
        Me.ContextMenuNumara.Size = New System.Drawing.Size(137, 26)
        '
        'NumaraVerToolStripMenuItem
        '
        Me.NumaraVerToolStripMenuItem.Name = "NumaraVerToolStripMenuItem"
        Me.NumaraVerToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.NumaraVerToolStripMenuItem.Text = "Numara Ver"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(2, 116)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "ETTN"
        '
        'ComboEtiket
        '
        Me.ComboEtiket.FormattingEnabled = True
        Me.ComboEtiket.Location = New System.Drawing.Point(86, 17)
        Me.ComboEtiket.Name = "ComboEtiket"
        Me.ComboEtiket.Size = New System.Drawing.Size(187, 21)
        Me.ComboEtiket.TabIndex = 36
        '
        'CBoxSenaryo
        '
        Me.CBoxSenaryo.FormattingEnabled = True
        Me.CBoxSenaryo.Location = New System.Drawing.Point(86, 41)
        Me.CBoxSenaryo.Name = "CBoxSenaryo"
        Me.CBoxSenaryo.Size = New System.Drawing.Size(187, 21)
        Me.CBoxSenaryo.TabIndex = 10
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(2, 43)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(54, 13)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "Senaryo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Etiket"
        '
        'Checkirsaliyeyerinegecer
        '
        Me.Checkirsaliyeyerinegecer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Checkirsaliyeyerinegecer.AutoSize = True
        Me.Checkirsaliyeyerinegecer.Checked = True
        Me.Checkirsaliyeyerinegecer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Checkirsaliyeyerinegecer.Location = New System.Drawing.Point(86, 92)
        Me.Checkirsaliyeyerinegecer.Name = "Checkirsaliyeyerinegecer"
        Me.Checkirsaliyeyerinegecer.Size = New System.Drawing.Size(163, 17)
        Me.Checkirsaliyeyerinegecer.TabIndex = 34
        Me.Checkirsaliyeyerinegecer.Text = "Irsaliye Yerine Gecer Mi "
        Me.Checkirsaliyeyerinegecer.UseVisualStyleBackColor = True
        '
        'CBoxGonderimTipi
        '
        Me.CBoxGonderimTipi.FormattingEnabled = True
        Me.CBoxGonderimTipi.Items.AddRange(New Object() {"KAGIT", "ELEKTRONIK"})
        Me.CBoxGonderimTipi.Location = New System.Drawing.Point(86, 65)
        Me.CBoxGonderimTipi.Name = "CBoxGonderimTipi"
        Me.CBoxGonderimTipi.Size = New System.Drawing.Size(187, 21)
        Me.CBoxGonderimTipi.TabIndex = 12
        Me.CBoxGonderimTipi.Text = "KAGIT"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(2, 66)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(85, 13)
        Me.Label57.TabIndex = 11
        Me.Label57.Text = "Gonderim Tipi"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtIrsaliye)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TxtIslemNo)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.DtFaturaTarihi)
        Me.GroupBox1.Controls.Add(Me.TxtDuzSaati)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.txtfaturano)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 163)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fatura Bilgileri"
        '
        'DtIrsaliye
        '
        Me.DtIrsaliye.Location = New System.Drawing.Point(89, 63)
        Me.DtIrsaliye.Name = "DtIrsaliye"
        Me.DtIrsaliye.Size = New System.Drawing.Size(156, 21)
        Me.DtIrsaliye.TabIndex = 59
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 67)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 13)
        Me.Label27.TabIndex = 60
        Me.Label27.Text = "Irsaliye Tarihi"
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(89, 132)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(156, 21)
        Me.TxtIslemNo.TabIndex = 56
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(7, 135)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(56, 13)
        Me.Label73.TabIndex = 55
        Me.Label73.Text = "Islem No"
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"SATIS", "ISTISNA", "TEVKIFAT", "OZELMATRAH", "IHRACKAYITLI"})
        Me.ComboBox6.Location = New System.Drawing.Point(89, 109)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox6.TabIndex = 50
        Me.ComboBox6.Text = "SATIS"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(7, 113)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(67, 13)
        Me.Label62.TabIndex = 49
        Me.Label62.Text = "Fatura Tipi"
        '
        'DtFaturaTarihi
        '
        Me.DtFaturaTarihi.Location = New System.Drawing.Point(89, 40)
        Me.DtFaturaTarihi.Name = "DtFaturaTarihi"
        Me.DtFaturaTarihi.Size = New System.Drawing.Size(156, 21)
        Me.DtFaturaTarihi.TabIndex = 1
        '
        'TxtDuzSaati
        '
        Me.TxtDuzSaati.Location = New System.Drawing.Point(89, 86)
        Me.TxtDuzSaati.Name = "TxtDuzSaati"
        Me.TxtDuzSaati.Size = New System.Drawing.Size(156, 21)
        Me.TxtDuzSaati.TabIndex = 3
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(390, 57)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(30, 49)
        Me.DataGridView1.TabIndex = 41
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        '
        'txtfaturano
        '
        Me.txtfaturano.Location = New System.Drawing.Point(89, 17)
        Me.txtfaturano.Name = "txtfaturano"
        Me.txtfaturano.Size = New System.Drawing.Size(156, 21)
        Me.txtfaturano.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Düz. Saati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Düz. Tarihi"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fatura No"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView4)
        Me.GroupBox3.Controls.Add(Me.Button19)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.CBoxKasa)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.TextBox25)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.Label82)
        Me.GroupBox3.Controls.Add(Me.Label65)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Location = New System.Drawing.Point(580, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 163)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Diger Bilgiler"
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(243, 38)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(26, 20)
        Me.Button19.TabIndex = 37
        Me.Button19.TabStop = False
        Me.Button19.UseCompatibleTextRendering = True
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(243, 15)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 20)
        Me.Button6.TabIndex = 37
        Me.Button6.TabStop = False
        Me.Button6.UseCompatibleTextRendering = True
        Me.Button6.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(81, 82)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox1.TabIndex = 22
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Text = "Yerel Para Birimi"
        '
        'CBoxKasa
        '
        Me.CBoxKasa.FormattingEnabled = True
        Me.CBoxKasa.Location = New System.Drawing.Point(81, 59)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.Size = New System.Drawing.Size(124, 21)
        Me.CBoxKasa.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(0, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Para Birimi"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(81, 37)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(160, 21)
        Me.TextBox25.TabIndex = 36
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(81, 15)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(160, 21)
        Me.TextBox8.TabIndex = 36
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(0, 62)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(34, 13)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "Kasa"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(0, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(83, 13)
        Me.Label65.TabIndex = 35
        Me.Label65.Text = "Otv Muafiyet "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(0, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "KDV Muafiyet "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtVdNo)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.CBoxDepo)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Picturefatura)
        Me.GroupBox2.Controls.Add(Me.DataGridView3)
        Me.GroupBox2.Controls.Add(Me.CboxPlasiyer)
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.DataGridView5)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtcariadi)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.txtcarikod)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(258, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 163)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cari Hesap Bilgileri"
        '
        'TxtVdNo
        '
        Me.TxtVdNo.Location = New System.Drawing.Point(96, 139)
        Me.TxtVdNo.Name = "TxtVdNo"
        Me.TxtVdNo.Size = New System.Drawing.Size(74, 21)
        Me.TxtVdNo.TabIndex = 1
        Me.TxtVdNo.TabStop = False
        Me.TxtVdNo.Text = "1234567801"
        Me.TxtVdNo.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 142)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "VDNO"
        Me.Label32.Visible = False
        '
        'CBoxDepo
        '
        Me.CBoxDepo.FormattingEnabled = True
        Me.CBoxDepo.Location = New System.Drawing.Point(118, 104)
        Me.CBoxDepo.Name = "CBoxDepo"
        Me.CBoxDepo.Size = New System.Drawing.Size(187, 21)
        Me.CBoxDepo.TabIndex = 40
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 107)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Depo"
        '
        'Picturefatura
        '
        Me.Picturefatura.Image = CType(resources.GetObject("Picturefatura.Image"), System.Drawing.Image)
        Me.Picturefatura.Location = New System.Drawing.Point(6, 13)
        Me.Picturefatura.Name = "Picturefatura"
        Me.Picturefatura.Size = New System.Drawing.Size(95, 38)
        Me.Picturefatura.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picturefatura.TabIndex = 35
        Me.Picturefatura.TabStop = False
        Me.Picturefatura.Visible = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(250, 1)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(28, 26)
        Me.DataGridView3.TabIndex = 33
        Me.DataGridView3.TabStop = False
        Me.DataGridView3.Visible = False
        '
        'CboxPlasiyer
        '
        Me.CboxPlasiyer.FormattingEnabled = True
        Me.CboxPlasiyer.Location = New System.Drawing.Point(118, 81)
        Me.CboxPlasiyer.Name = "CboxPlasiyer"
        Me.CboxPlasiyer.Size = New System.Drawing.Size(187, 21)
        Me.CboxPlasiyer.TabIndex = 38
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(216, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(28, 26)
        Me.DataGridView2.TabIndex = 33
        Me.DataGridView2.TabStop = False
        Me.DataGridView2.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(279, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 20)
        Me.Button2.TabIndex = 4
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(182, 0)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.Size = New System.Drawing.Size(28, 26)
        Me.DataGridView5.TabIndex = 33
        Me.DataGridView5.TabStop = False
        Me.DataGridView5.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(279, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 3
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtcariadi
        '
        Me.txtcariadi.Location = New System.Drawing.Point(118, 36)
        Me.txtcariadi.Name = "txtcariadi"
        Me.txtcariadi.Size = New System.Drawing.Size(156, 21)
        Me.txtcariadi.TabIndex = 6
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(118, 59)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(187, 21)
        Me.TextBox4.TabIndex = 10
        '
        'txtcarikod
        '
        Me.txtcarikod.Location = New System.Drawing.Point(118, 13)
        Me.txtcarikod.Name = "txtcarikod"
        Me.txtcarikod.Size = New System.Drawing.Size(156, 21)
        Me.txtcarikod.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Plasiyer Adı"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Ticari Işlem Grubu"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Cari Adı"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Cari Kodu"
        '
        'DataGridKalemler
        '
        Me.DataGridKalemler.AllowUserToOrderColumns = True
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridKalemler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKalemler.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tur, Me.Takip, Me.Birim_Puan, Me.Birim_Deger, Me.Barkod_Kodu, Me.Stok_Kodu, Me.Stok_Adi, Me.Aciklama, Me.Miktar, Me.UreticiKodu, Me.OzelKod, Me.OzelKod1, Me.OzelKod2, Me.OzelKod3, Me.OzelKod4, Me.OzelKod5, Me.OzelKod6, Me.OzelKod7, Me.OzelKod8, Me.OzelKod9, Me.OzelKod10, Me.OzelKod11, Me.OzelKod12, Me.OzelKod13, Me.OzelKod14, Me.OzelKod15, Me.Birim, Me.Birim_Fiyat, Me.Birim_Fiyat2, Me.Kdv_D_H, Me.Dovizli_Birim_Fiyat, Me.Doviz_Turu, Me.Indirim, Me.Kdv, Me.Vergi_Kodu, Me.Vergi_Orani, Me.ReasonCode, Me.Tutar, Me.NetTutar, Me.Doviz_Tutari, Me.Kdv_Tutari, Me.Vergi_Tutari, Me.Siparis_Fis_No, Me.Siparis_Tarihi, Me.Puan, Me.Puan_Degeri, Me.Primary})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridKalemler.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridKalemler.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridKalemler.RowHeadersWidth = 23
        Me.DataGridKalemler.Size = New System.Drawing.Size(1370, 322)
        Me.DataGridKalemler.TabIndex = 49
        '
        'Tur
        '
        Me.Tur.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Tur.HeaderText = "Tur"
        Me.Tur.Items.AddRange(New Object() {"Malzeme", "Hizmet", "Indirim", "Sabit Kıymet", "Promosyon", "Depozito", "Masraf"})
        Me.Tur.Name = "Tur"
        Me.Tur.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tur.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Takip
        '
        Me.Takip.HeaderText = "Takip"
        Me.Takip.Name = "Takip"
        Me.Takip.Visible = False
        '
        'Birim_Puan
        '
        Me.Birim_Puan.HeaderText = "Birim Puan"
        Me.Birim_Puan.Name = "Birim_Puan"
        Me.Birim_Puan.Visible = False
        '
        'Birim_Deger
        '
        Me.Birim_Deger.HeaderText = "Birim Deger"
        Me.Birim_Deger.Name = "Birim_Deger"
        Me.Birim_Deger.Visible = False
        '
        'Barkod_Kodu
        '
        Me.Barkod_Kodu.HeaderText = "Barkod Kodu"
        Me.Barkod_Kodu.Name = "Barkod_Kodu"
        '
        'Stok_Kodu
        '
        Me.Stok_Kodu.HeaderText = "Stok Kodu"
        Me.Stok_Kodu.Name = "Stok_Kodu"
        '
        'Stok_Adi
        '
        Me.Stok_Adi.HeaderText = "Stok Adı"
        Me.Stok_Adi.Name = "Stok_Adi"
        '
        'Aciklama
        '
        Me.Aciklama.HeaderText = "Açıklama"
        Me.Aciklama.Name = "Aciklama"
        '
        'Miktar
        '
        Me.Miktar.HeaderText = "Miktar"
        Me.Miktar.Name = "Miktar"
        '
        'UreticiKodu
        '
        Me.UreticiKodu.HeaderText = "Üretici Kodu"
        Me.UreticiKodu.Name = "UreticiKodu"
        Me.UreticiKodu.Visible = False
        '
        'OzelKod
        '
        Me.OzelKod.HeaderText = "Özel Kod"
        Me.OzelKod.Name = "OzelKod"
        Me.OzelKod.Visible = False
        '
        'OzelKod1
        '
        Me.OzelKod1.HeaderText = "Özel Kod 1"
        Me.OzelKod1.Name = "OzelKod1"
        Me.OzelKod1.Visible = False
        '
        'OzelKod2
        '
        Me.OzelKod2.HeaderText = "Özel Kod 2"
        Me.OzelKod2.Name = "OzelKod2"
        Me.OzelKod2.Visible = False
        '
        'OzelKod3
        '
        Me.OzelKod3.HeaderText = "Özel Kod 3"
        Me.OzelKod3.Name = "OzelKod3"
        Me.OzelKod3.Visible = False
        '
        'OzelKod4
        '
        Me.OzelKod4.HeaderText = "Özel Kod 4"
        Me.OzelKod4.Name = "OzelKod4"
        Me.OzelKod4.Visible = False
        '
        'OzelKod5
        '
        Me.OzelKod5.HeaderText = "Özel Kod 5"
        Me.OzelKod5.Name = "OzelKod5"
        Me.OzelKod5.Visible = False
        '
        'OzelKod6
        '
        Me.OzelKod6.HeaderText = "Özel Kod 6"
        Me.OzelKod6.Name = "OzelKod6"
        Me.OzelKod6.Visible = False
        '
        'OzelKod7
        '
        Me.OzelKod7.HeaderText = "Özel Kod 7"
        Me.OzelKod7.Name = "OzelKod7"
        Me.OzelKod7.Visible = False
        '
        'OzelKod8
        '
        Me.OzelKod8.HeaderText = "Özel Kod 8"
        Me.OzelKod8.Name = "OzelKod8"
        Me.OzelKod8.Visible = False
        '
        'OzelKod9
        '
        Me.OzelKod9.HeaderText = "Özel Kod 9"
        Me.OzelKod9.Name = "OzelKod9"
        Me.OzelKod9.Visible = False
        '
        'OzelKod10
        '
        Me.OzelKod10.HeaderText = "Özel Kod 10"
        Me.OzelKod10.Name = "OzelKod10"
        Me.OzelKod10.Visible = False
        '
        'OzelKod11
        '
        Me.OzelKod11.HeaderText = "Özel Kod 11"
        Me.OzelKod11.Name = "OzelKod11"
        Me.OzelKod11.Visible = False
        '
        'OzelKod12
        '
        Me.OzelKod12.HeaderText = "Özel Kod 12"
        Me.OzelKod12.Name = "OzelKod12"
        Me.OzelKod12.Visible = False
        '
        'OzelKod13
        '
        Me.OzelKod13.HeaderText = "Özel Kod 13"
        Me.OzelKod13.Name = "OzelKod13"
        Me.OzelKod13.Visible = False
        '
        'OzelKod14
        '
        Me.OzelKod14.HeaderText = "Özel Kod 14"
        Me.OzelKod14.Name = "OzelKod14"
        Me.OzelKod14.Visible = False
        '
        'OzelKod15
        '
        Me.OzelKod15.HeaderText = "Özel Kod 15"
        Me.OzelKod15.Name = "OzelKod15"
        Me.OzelKod15.Visible = False
        '
        'Birim
        '
        Me.Birim.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Birim.HeaderText = "Birim"
        Me.Birim.Name = "Birim"
        Me.Birim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Birim.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Birim_Fiyat
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle37
        Me.Birim_Fiyat.HeaderText = "Birim Fiyat GİZLİ"
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Visible = False
        '
        'Birim_Fiyat2
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Birim_Fiyat2.DefaultCellStyle = DataGridViewCellStyle38
        Me.Birim_Fiyat2.HeaderText = "Birim Fiyat"
        Me.Birim_Fiyat2.Name = "Birim_Fiyat2"
        '
        'Kdv_D_H
        '
        Me.Kdv_D_H.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Kdv_D_H.HeaderText = "Dahil \ Hariç"
        Me.Kdv_D_H.Items.AddRange(New Object() {"Dahil", "Hariç"})
        Me.Kdv_D_H.Name = "Kdv_D_H"
        '
        'Dovizli_Birim_Fiyat
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Dovizli_Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle39
        Me.Dovizli_Birim_Fiyat.HeaderText = "Dovizli Birim Fiyat"
        Me.Dovizli_Birim_Fiyat.Name = "Dovizli_Birim_Fiyat"
        '
        'Doviz_Turu
        '
        Me.Doviz_Turu.HeaderText = "Doviz Turu"
        Me.Doviz_Turu.Name = "Doviz_Turu"
        '
        'Indirim
        '
        Me.Indirim.HeaderText = "Indirim(%)"
        Me.Indirim.Name = "Indirim"
        '
        'Kdv
        '
        Me.Kdv.HeaderText = "Kdv"
        Me.Kdv.Name = "Kdv"
        '
        'Vergi_Kodu
        '
        Me.Vergi_Kodu.HeaderText = "Vergi Kodu"
        Me.Vergi_Kodu.Name = "Vergi_Kodu"
        '
        'Vergi_Orani
        '
        Me.Vergi_Orani.HeaderText = "Vergi Oranı"
        Me.Vergi_Orani.Name = "Vergi_Orani"
        '
        'ReasonCode
        '
        Me.ReasonCode.HeaderText = "ReasonCode"
        Me.ReasonCode.Name = "ReasonCode"
        '
        'Tutar
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        DataGridViewCellStyle40.NullValue = "0"
        Me.Tutar.DefaultCellStyle = DataGridViewCellStyle40
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'NetTutar
        '
        DataGridViewCellStyle50.Format = "N2"
        Me.NetTutar.DefaultCellStyle = DataGridViewCellStyle50
        Me.NetTutar.HeaderText = "Net Tutar"
        Me.NetTutar.Name = "NetTutar"
        '
        'Doviz_Tutari
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Doviz_Tutari.DefaultCellStyle = DataGridViewCellStyle51
        Me.Doviz_Tutari.HeaderText = "Doviz Tutarı"
        Me.Doviz_Tutari.Name = "Doviz_Tutari"
        '
        'Kdv_Tutari
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.Format = "N2"
        DataGridViewCellStyle52.NullValue = "0"
        Me.Kdv_Tutari.DefaultCellStyle = DataGridViewCellStyle52
        Me.Kdv_Tutari.HeaderText = "Kdv Tutarı"
        Me.Kdv_Tutari.Name = "Kdv_Tutari"
        '
        'Vergi_Tutari
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Vergi_Tutari.DefaultCellStyle = DataGridViewCellStyle53
        Me.Vergi_Tutari.HeaderText = "Vergi Tutarı"
        Me.Vergi_Tutari.Name = "Vergi_Tutari"
        '
        'Siparis_Fis_No
        '
        Me.Siparis_Fis_No.HeaderText = "Siparis Fis No"
        Me.Siparis_Fis_No.Name = "Siparis_Fis_No"
        '
        'Siparis_Tarihi
        '
        Me.Siparis_Tarihi.HeaderText = "Siparis Tarihi"
        Me.Siparis_Tarihi.Name = "Siparis_Tarihi"
        '
        'Puan
        '
        Me.Puan.HeaderText = "Puan"
        Me.Puan.Name = "Puan"
        '
        'Puan_Degeri
        '
        Me.Puan_Degeri.HeaderText = "Puan Degeri"
        Me.Puan_Degeri.Name = "Puan_Degeri"
        '
        'Primary
        '
        Me.Primary.HeaderText = "Primary"
        Me.Primary.Name = "Primary"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(865, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(0, 13)
        Me.Label24.TabIndex = 51
        Me.Label24.Visible = False
        '
        'SplitContainerToplamlar
        '
        Me.SplitContainerToplamlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerToplamlar.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainerToplamlar.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerToplamlar.Name = "SplitContainerToplamlar"
        '
        'SplitContainerToplamlar.Panel1
        '
        Me.SplitContainerToplamlar.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainerToplamlar.Panel2
        '
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox60)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplamTevkifat)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label66)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label13)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplamMasraf)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplamEkVergiler)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox19)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplamKdv)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplamIndirim)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox22)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label17)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtToplam)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TxtNetTutar)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label22)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox21)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label20)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox18)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox17)
        Me.SplitContainerToplamlar.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainerToplamlar.Size = New System.Drawing.Size(1370, 172)
        Me.SplitContainerToplamlar.SplitterDistance = 950
        Me.SplitContainerToplamlar.TabIndex = 38
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabSeriLot)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabSecenekler)
        Me.TabControl1.Controls.Add(Me.TabServis)
        Me.TabControl1.Controls.Add(Me.TabOzelMatrah)
        Me.TabControl1.Controls.Add(Me.TabKamu)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(950, 172)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RadioButton1)
        Me.TabPage3.Controls.Add(Me.RadioButton2)
        Me.TabPage3.Controls.Add(Me.DataGridView12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(942, 119)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Hareketler"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(5, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(206, 17)
        Me.RadioButton1.TabIndex = 46
        Me.RadioButton1.Text = "Stok Kartına Ait Tum Hareketler"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(185, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(164, 17)
        Me.RadioButton2.TabIndex = 47
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Cari Karta Ait Hareketler"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'DataGridView12
        '
        Me.DataGridView12.AllowUserToAddRows = False
        Me.DataGridView12.AllowUserToDeleteRows = False
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView12.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.RowHeadersWidth = 23
        Me.DataGridView12.Size = New System.Drawing.Size(936, 113)
        Me.DataGridView12.TabIndex = 0
        '
        'TabSeriLot
        '
        Me.TabSeriLot.Controls.Add(Me.DataGridSeriLotListesi)
        Me.TabSeriLot.Controls.Add(Me.BindingNavigator3)
        Me.TabSeriLot.Location = New System.Drawing.Point(4, 49)
        Me.TabSeriLot.Name = "TabSeriLot"
        Me.TabSeriLot.Size = New System.Drawing.Size(942, 119)
        Me.TabSeriLot.TabIndex = 11
        Me.TabSeriLot.Text = "Seri\Lot"
        Me.TabSeriLot.UseVisualStyleBackColor = True
        '
        'DataGridSeriLotListesi
        '
        Me.DataGridSeriLotListesi.AllowUserToAddRows = False
        Me.DataGridSeriLotListesi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridSeriLotListesi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SL_Tur, Me.SL_No, Me.SL_Stok_Kodu, Me.SL_Stok_Adi, Me.SL_Cari_Kodu, Me.SL_Cari_Adi, Me.SL_Birim, Me.SL_Miktar, Me.SL_Aciklama, Me.SL_Not, Me.SL_IslemNo})
        Me.DataGridSeriLotListesi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSeriLotListesi.Location = New System.Drawing.Point(0, 25)
        Me.DataGridSeriLotListesi.Name = "DataGridSeriLotListesi"
        Me.DataGridSeriLotListesi.Size = New System.Drawing.Size(942, 94)
        Me.DataGridSeriLotListesi.TabIndex = 5
        '
        'SL_Tur
        '
        Me.SL_Tur.HeaderText = "Tur"
        Me.SL_Tur.Name = "SL_Tur"
        Me.SL_Tur.Visible = False
        '
        'SL_No
        '
        Me.SL_No.HeaderText = "No"
        Me.SL_No.Name = "SL_No"
        '
        'SL_Stok_Kodu
        '
        Me.SL_Stok_Kodu.HeaderText = "Stok Kodu"
        Me.SL_Stok_Kodu.Name = "SL_Stok_Kodu"
        Me.SL_Stok_Kodu.Visible = False
        '
        'SL_Stok_Adi
        '
        Me.SL_Stok_Adi.HeaderText = "Stok Adı"
        Me.SL_Stok_Adi.Name = "SL_Stok_Adi"
        Me.SL_Stok_Adi.Visible = False
        '
        'SL_Cari_Kodu
        '
        Me.SL_Cari_Kodu.HeaderText = "Cari Kodu"
        Me.SL_Cari_Kodu.Name = "SL_Cari_Kodu"
        Me.SL_Cari_Kodu.Visible = False
        '
        'SL_Cari_Adi
        '
        Me.SL_Cari_Adi.HeaderText = "Cari Adı"
        Me.SL_Cari_Adi.Name = "SL_Cari_Adi"
        Me.SL_Cari_Adi.Visible = False
        '
        'SL_Birim
        '
        Me.SL_Birim.HeaderText = "Birim"
        Me.SL_Birim.Name = "SL_Birim"
        '
        'SL_Miktar
        '
        Me.SL_Miktar.HeaderText = "Miktar"
        Me.SL_Miktar.Name = "SL_Miktar"
        '
        'SL_Aciklama
        '
        Me.SL_Aciklama.HeaderText = "Açıklama"
        Me.SL_Aciklama.Name = "SL_Aciklama"
        Me.SL_Aciklama.Width = 200
        '
        'SL_Not
        '
        Me.SL_Not.HeaderText = "Not"
        Me.SL_Not.Name = "SL_Not"
        Me.SL_Not.Width = 200
        '
        'SL_IslemNo
        '
        Me.SL_IslemNo.HeaderText = "Islem No"
        Me.SL_IslemNo.Name = "SL_IslemNo"
        Me.SL_IslemNo.Visible = False
        '
        'BindingNavigator3
        '
        Me.BindingNavigator3.AddNewItem = Nothing
        Me.BindingNavigator3.CountItem = Nothing
        Me.BindingNavigator3.DeleteItem = Nothing
        Me.BindingNavigator3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BindingNavigator3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblSeriLot, Me.BtnSeriLotEkle, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.TSTxtNo, Me.ToolStripButton1})
        Me.BindingNavigator3.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator3.MoveFirstItem = Nothing
        Me.BindingNavigator3.MoveLastItem = Nothing
        Me.BindingNavigator3.MoveNextItem = Nothing
        Me.BindingNavigator3.MovePreviousItem = Nothing
        Me.BindingNavigator3.Name = "BindingNavigator3"
        Me.BindingNavigator3.PositionItem = Nothing
        Me.BindingNavigator3.Size = New System.Drawing.Size(942, 25)
        Me.BindingNavigator3.TabIndex = 4
        Me.BindingNavigator3.Text = "BindingNavigator3"
        '
        'LblSeriLot
        '
        Me.LblSeriLot.Name = "LblSeriLot"
        Me.LblSeriLot.Size = New System.Drawing.Size(115, 22)
        Me.LblSeriLot.Text = "Seri Lot Numaraları"
        '
        'BtnSeriLotEkle
        '
        Me.BtnSeriLotEkle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnSeriLotEkle.Image = CType(resources.GetObject("BtnSeriLotEkle.Image"), System.Drawing.Image)
        Me.BtnSeriLotEkle.Name = "BtnSeriLotEkle"
        Me.BtnSeriLotEkle.RightToLeftAutoMirrorImage = True
        Me.BtnSeriLotEkle.Size = New System.Drawing.Size(23, 22)
        Me.BtnSeriLotEkle.Text = "Resmi Bilgi Ekle"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(21, 22)
        Me.ToolStripLabel2.Text = "No"
        '
        'TSTxtNo
        '
        Me.TSTxtNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TSTxtNo.Name = "TSTxtNo"
        Me.TSTxtNo.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.SplitContainer4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 49)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(942, 119)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Teklifler"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.DataGridTeklifler)
        Me.SplitContainer4.Panel1.Controls.Add(Me.BindingNavigator4)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.RadioButton3)
        Me.SplitContainer4.Panel2.Controls.Add(Me.RadioButton4)
        Me.SplitContainer4.Panel2.Controls.Add(Me.DataGridView14)
        Me.SplitContainer4.Size = New System.Drawing.Size(942, 119)
        Me.SplitContainer4.SplitterDistance = 270
        Me.SplitContainer4.TabIndex = 51
        '
        'DataGridTeklifler
        '
        Me.DataGridTeklifler.AllowUserToAddRows = False
        Me.DataGridTeklifler.AllowUserToDeleteRows = False
        Me.DataGridTeklifler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridTeklifler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TeklifNo, Me.TeklifTarihi, Me.TeklifIslemNo})
        Me.DataGridTeklifler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridTeklifler.Location = New System.Drawing.Point(0, 25)
        Me.DataGridTeklifler.Name = "DataGridTeklifler"
        Me.DataGridTeklifler.ReadOnly = True
        Me.DataGridTeklifler.Size = New System.Drawing.Size(270, 94)
        Me.DataGridTeklifler.TabIndex = 5
        '
        'TeklifNo
        '
        Me.TeklifNo.HeaderText = "Teklif No"
        Me.TeklifNo.Name = "TeklifNo"
        Me.TeklifNo.ReadOnly = True
        '
        'TeklifTarihi
        '
        Me.TeklifTarihi.HeaderText = "Teklif Tarihi"
        Me.TeklifTarihi.Name = "TeklifTarihi"
        Me.TeklifTarihi.ReadOnly = True
        '
        'TeklifIslemNo
        '
        Me.TeklifIslemNo.HeaderText = "Teklif Islem No"
        Me.TeklifIslemNo.Name = "TeklifIslemNo"
        Me.TeklifIslemNo.ReadOnly = True
        Me.TeklifIslemNo.Visible = False
        '
        'BindingNavigator4
        '
        Me.BindingNavigator4.AddNewItem = Nothing
        Me.BindingNavigator4.CountItem = Nothing
        Me.BindingNavigator4.DeleteItem = Nothing
        Me.BindingNavigator4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.BtnTeklifEkle})
        Me.BindingNavigator4.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator4.MoveFirstItem = Nothing
        Me.BindingNavigator4.MoveLastItem = Nothing
        Me.BindingNavigator4.MoveNextItem = Nothing
        Me.BindingNavigator4.MovePreviousItem = Nothing
        Me.BindingNavigator4.Name = "BindingNavigator4"
        Me.BindingNavigator4.PositionItem = Nothing
        Me.BindingNavigator4.Size = New System.Drawing.Size(270, 25)
        Me.BindingNavigator4.TabIndex = 4
        Me.BindingNavigator4.Text = "BindingNavigator4"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel3.Text = "Teklifler"
        '
        'BtnTeklifEkle
        '
        Me.BtnTeklifEkle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnTeklifEkle.Image = CType(resources.GetObject("BtnTeklifEkle.Image"), System.Drawing.Image)
        Me.BtnTeklifEkle.Name = "BtnTeklifEkle"
        Me.BtnTeklifEkle.RightToLeftAutoMirrorImage = True
        Me.BtnTeklifEkle.Size = New System.Drawing.Size(23, 22)
        Me.BtnTeklifEkle.Text = "Resmi Bilgi Ekle"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(17, 7)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(191, 17)
        Me.RadioButton3.TabIndex = 49
        Me.RadioButton3.Text = "Stok Kartına Ait Tum Teklifler"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(197, 7)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(149, 17)
        Me.RadioButton4.TabIndex = 50
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Cari Karta Ait Teklifler"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'DataGridView14
        '
        Me.DataGridView14.AllowUserToAddRows = False
        Me.DataGridView14.AllowUserToDeleteRows = False
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView14.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView14.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView14.Name = "DataGridView14"
        Me.DataGridView14.ReadOnly = True
        Me.DataGridView14.RowHeadersWidth = 23
        Me.DataGridView14.Size = New System.Drawing.Size(668, 119)
        Me.DataGridView14.TabIndex = 48
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(942, 119)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diger Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridIrsaliyeler)
        Me.SplitContainer3.Panel1.Controls.Add(Me.BindingNavigator2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox14)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox8)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox10)
        Me.SplitContainer3.Size = New System.Drawing.Size(936, 113)
        Me.SplitContainer3.SplitterDistance = 244
        Me.SplitContainer3.TabIndex = 9
        '
        'DataGridIrsaliyeler
        '
        Me.DataGridIrsaliyeler.AllowUserToAddRows = False
        Me.DataGridIrsaliyeler.AllowUserToDeleteRows = False
        Me.DataGridIrsaliyeler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridIrsaliyeler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Irsaliye_No, Me.Irsaliye_Tarihi, Me.Irs_IslemNo})
        Me.DataGridIrsaliyeler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridIrsaliyeler.Location = New System.Drawing.Point(0, 25)
        Me.DataGridIrsaliyeler.Name = "DataGridIrsaliyeler"
        Me.DataGridIrsaliyeler.ReadOnly = True
        Me.DataGridIrsaliyeler.Size = New System.Drawing.Size(244, 88)
        Me.DataGridIrsaliyeler.TabIndex = 3
        '
        'Irsaliye_No
        '
        Me.Irsaliye_No.HeaderText = "Irsaliye No"
        Me.Irsaliye_No.Name = "Irsaliye_No"
        Me.Irsaliye_No.ReadOnly = True
        '
        'Irsaliye_Tarihi
        '
        Me.Irsaliye_Tarihi.HeaderText = "IrsaliyeTarihi"
        Me.Irsaliye_Tarihi.Name = "Irsaliye_Tarihi"
        Me.Irsaliye_Tarihi.ReadOnly = True
        '
        'Irs_IslemNo
        '
        Me.Irs_IslemNo.HeaderText = "Irs Islem No"
        Me.Irs_IslemNo.Name = "Irs_IslemNo"
        Me.Irs_IslemNo.ReadOnly = True
        Me.Irs_IslemNo.Visible = False
        '
        'BindingNavigator2
        '
        Me.BindingNavigator2.AddNewItem = Nothing
        Me.BindingNavigator2.CountItem = Nothing
        Me.BindingNavigator2.DeleteItem = Nothing
        Me.BindingNavigator2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.TsBtnIrsaliyeEkle})
        Me.BindingNavigator2.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator2.MoveFirstItem = Nothing
        Me.BindingNavigator2.MoveLastItem = Nothing
        Me.BindingNavigator2.MoveNextItem = Nothing
        Me.BindingNavigator2.MovePreviousItem = Nothing
        Me.BindingNavigator2.Name = "BindingNavigator2"
        Me.BindingNavigator2.PositionItem = Nothing
        Me.BindingNavigator2.Size = New System.Drawing.Size(244, 25)
        Me.BindingNavigator2.TabIndex = 2
        Me.BindingNavigator2.Text = "BindingNavigator2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripLabel1.Text = "Irsaliyeler"
        '
        'TsBtnIrsaliyeEkle
        '
        Me.TsBtnIrsaliyeEkle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnIrsaliyeEkle.Image = CType(resources.GetObject("TsBtnIrsaliyeEkle.Image"), System.Drawing.Image)
        Me.TsBtnIrsaliyeEkle.Name = "TsBtnIrsaliyeEkle"
        Me.TsBtnIrsaliyeEkle.RightToLeftAutoMirrorImage = True
        Me.TsBtnIrsaliyeEkle.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnIrsaliyeEkle.Text = "Resmi Bilgi Ekle"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtteklifislemno)
        Me.GroupBox14.Controls.Add(Me.Label76)
        Me.GroupBox14.Controls.Add(Me.txtteklifno)
        Me.GroupBox14.Controls.Add(Me.Label9)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(237, 95)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Teklif"
        '
        'txtteklifislemno
        '
        Me.txtteklifislemno.Location = New System.Drawing.Point(61, 42)
        Me.txtteklifislemno.Name = "txtteklifislemno"
        Me.txtteklifislemno.Size = New System.Drawing.Size(158, 21)
        Me.txtteklifislemno.TabIndex = 10
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Enabled = False
        Me.Label76.Location = New System.Drawing.Point(6, 45)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(56, 13)
        Me.Label76.TabIndex = 9
        Me.Label76.Text = "Islem No"
        '
        'txtteklifno
        '
        Me.txtteklifno.Location = New System.Drawing.Point(61, 18)
        Me.txtteklifno.Name = "txtteklifno"
        Me.txtteklifno.Size = New System.Drawing.Size(158, 21)
        Me.txtteklifno.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "No"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button11)
        Me.GroupBox8.Controls.Add(Me.TextBox28)
        Me.GroupBox8.Controls.Add(Me.TextBox27)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Location = New System.Drawing.Point(251, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(241, 68)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Sevkiyat"
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(149, 18)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(26, 20)
        Me.Button11.TabIndex = 3
        Me.Button11.UseCompatibleTextRendering = True
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(59, 41)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(167, 21)
        Me.TextBox28.TabIndex = 4
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(59, 18)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(83, 21)
        Me.TextBox27.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Cari Adi"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Cari Kod"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox31)
        Me.GroupBox10.Location = New System.Drawing.Point(252, 75)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(240, 47)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Acıklama"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(3, 16)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(222, 21)
        Me.TextBox31.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TxtNot4)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.TxtNot3)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.TxtNot2)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.TxtNot1)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(942, 119)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Notlar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TxtNot4
        '
        Me.TxtNot4.Location = New System.Drawing.Point(45, 76)
        Me.TxtNot4.Name = "TxtNot4"
        Me.TxtNot4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot4.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot4.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(36, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Not 4"
        '
        'TxtNot3
        '
        Me.TxtNot3.Location = New System.Drawing.Point(45, 53)
        Me.TxtNot3.Name = "TxtNot3"
        Me.TxtNot3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot3.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot3.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 57)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Not 3"
        '
        'TxtNot2
        '
        Me.TxtNot2.Location = New System.Drawing.Point(45, 30)
        Me.TxtNot2.Name = "TxtNot2"
        Me.TxtNot2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot2.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot2.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 34)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(36, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Not 2"
        '
        'TxtNot1
        '
        Me.TxtNot1.Location = New System.Drawing.Point(45, 7)
        Me.TxtNot1.Name = "TxtNot1"
        Me.TxtNot1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot1.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot1.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Not 1"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox5)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.CheckBox2)
        Me.TabPage4.Controls.Add(Me.DtOdemeTarihi)
        Me.TabPage4.Controls.Add(Me.ComboBox4)
        Me.TabPage4.Controls.Add(Me.TextBox53)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.Label52)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(942, 119)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Internet Satıs Detayları"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(106, 72)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(190, 21)
        Me.TextBox5.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Acıklama"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "Internet Satısı"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'DtOdemeTarihi
        '
        Me.DtOdemeTarihi.Location = New System.Drawing.Point(106, 95)
        Me.DtOdemeTarihi.Name = "DtOdemeTarihi"
        Me.DtOdemeTarihi.Size = New System.Drawing.Size(190, 21)
        Me.DtOdemeTarihi.TabIndex = 7
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"KREDIKARTI/BANKAKARTI", "EFT/HAVALE ", "KAPIDAODEME", "ODEMEARACISI", "DIGER"})
        Me.ComboBox4.Location = New System.Drawing.Point(106, 48)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(190, 21)
        Me.ComboBox4.TabIndex = 6
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(106, 25)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(190, 21)
        Me.TextBox53.TabIndex = 5
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextBox55)
        Me.GroupBox12.Controls.Add(Me.DtTasimaTarihi)
        Me.GroupBox12.Controls.Add(Me.Button13)
        Me.GroupBox12.Controls.Add(Me.TextBox54)
        Me.GroupBox12.Controls.Add(Me.Label56)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Controls.Add(Me.Label54)
        Me.GroupBox12.Location = New System.Drawing.Point(337, 7)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(300, 111)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tasıyıcı"
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(92, 60)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(156, 21)
        Me.TextBox55.TabIndex = 8
        '
        'DtTasimaTarihi
        '
        Me.DtTasimaTarihi.Location = New System.Drawing.Point(92, 14)
        Me.DtTasimaTarihi.Name = "DtTasimaTarihi"
        Me.DtTasimaTarihi.Size = New System.Drawing.Size(156, 21)
        Me.DtTasimaTarihi.TabIndex = 8
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(253, 37)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(26, 20)
        Me.Button13.TabIndex = 7
        Me.Button13.UseCompatibleTextRendering = True
        Me.Button13.UseVisualStyleBackColor = True
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(92, 37)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(156, 21)
        Me.TextBox54.TabIndex = 6
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(9, 64)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(62, 13)
        Me.Label56.TabIndex = 2
        Me.Label56.Text = "VKN/TCKN"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(9, 41)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(43, 13)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Unvan"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(9, 18)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(83, 13)
        Me.Label54.TabIndex = 3
        Me.Label54.Text = "Taşıma Tarihi"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 98)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(82, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Odeme Tarihi"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 52)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(97, 13)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "Odeme Yontemi"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 29)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Website"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.SplitContainer5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(942, 119)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Sipariş Bilgileri"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.DataGridSiparisler)
        Me.SplitContainer5.Panel1.Controls.Add(Me.BindingNavigator5)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.GroupBox7)
        Me.SplitContainer5.Size = New System.Drawing.Size(936, 113)
        Me.SplitContainer5.SplitterDistance = 312
        Me.SplitContainer5.TabIndex = 7
        '
        'DataGridSiparisler
        '
        Me.DataGridSiparisler.AllowUserToAddRows = False
        Me.DataGridSiparisler.AllowUserToDeleteRows = False
        Me.DataGridSiparisler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridSiparisler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiparisNo, Me.SiparisTarihi, Me.SipIslemNo})
        Me.DataGridSiparisler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSiparisler.Location = New System.Drawing.Point(0, 25)
        Me.DataGridSiparisler.Name = "DataGridSiparisler"
        Me.DataGridSiparisler.ReadOnly = True
        Me.DataGridSiparisler.Size = New System.Drawing.Size(312, 88)
        Me.DataGridSiparisler.TabIndex = 5
        '
        'SiparisNo
        '
        Me.SiparisNo.HeaderText = "Sipariş No"
        Me.SiparisNo.Name = "SiparisNo"
        Me.SiparisNo.ReadOnly = True
        '
        'SiparisTarihi
        '
        Me.SiparisTarihi.HeaderText = "Sipariş Tarihi"
        Me.SiparisTarihi.Name = "SiparisTarihi"
        Me.SiparisTarihi.ReadOnly = True
        Me.SiparisTarihi.Width = 150
        '
        'SipIslemNo
        '
        Me.SipIslemNo.HeaderText = "Sip Islem No"
        Me.SipIslemNo.Name = "SipIslemNo"
        Me.SipIslemNo.ReadOnly = True
        Me.SipIslemNo.Visible = False
        '
        'BindingNavigator5
        '
        Me.BindingNavigator5.AddNewItem = Nothing
        Me.BindingNavigator5.CountItem = Nothing
        Me.BindingNavigator5.DeleteItem = Nothing
        Me.BindingNavigator5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.TBtnSiparisEkle})
        Me.BindingNavigator5.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator5.MoveFirstItem = Nothing
        Me.BindingNavigator5.MoveLastItem = Nothing
        Me.BindingNavigator5.MoveNextItem = Nothing
        Me.BindingNavigator5.MovePreviousItem = Nothing
        Me.BindingNavigator5.Name = "BindingNavigator5"
        Me.BindingNavigator5.PositionItem = Nothing
        Me.BindingNavigator5.Size = New System.Drawing.Size(312, 25)
        Me.BindingNavigator5.TabIndex = 4
        Me.BindingNavigator5.Text = "BindingNavigator5"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripLabel4.Text = "Siparişler"
        '
        'TBtnSiparisEkle
        '
        Me.TBtnSiparisEkle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBtnSiparisEkle.Image = CType(resources.GetObject("TBtnSiparisEkle.Image"), System.Drawing.Image)
        Me.TBtnSiparisEkle.Name = "TBtnSiparisEkle"
        Me.TBtnSiparisEkle.RightToLeftAutoMirrorImage = True
        Me.TBtnSiparisEkle.Size = New System.Drawing.Size(23, 22)
        Me.TBtnSiparisEkle.Text = "Resmi Bilgi Ekle"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtsiparisislemno)
        Me.GroupBox7.Controls.Add(Me.Label77)
        Me.GroupBox7.Controls.Add(Me.DtSiparisTarihi)
        Me.GroupBox7.Controls.Add(Me.Button18)
        Me.GroupBox7.Controls.Add(Me.TxtSiparisNo)
        Me.GroupBox7.Controls.Add(Me.Label63)
        Me.GroupBox7.Controls.Add(Me.Label64)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(303, 89)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Sipariş"
        '
        'txtsiparisislemno
        '
        Me.txtsiparisislemno.Location = New System.Drawing.Point(59, 64)
        Me.txtsiparisislemno.Name = "txtsiparisislemno"
        Me.txtsiparisislemno.Size = New System.Drawing.Size(200, 21)
        Me.txtsiparisislemno.TabIndex = 10
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(6, 68)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(56, 13)
        Me.Label77.TabIndex = 9
        Me.Label77.Text = "Islem No"
        '
        'DtSiparisTarihi
        '
        Me.DtSiparisTarihi.Location = New System.Drawing.Point(59, 16)
        Me.DtSiparisTarihi.Name = "DtSiparisTarihi"
        Me.DtSiparisTarihi.Size = New System.Drawing.Size(164, 21)
        Me.DtSiparisTarihi.TabIndex = 5
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(228, 16)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(26, 20)
        Me.Button18.TabIndex = 3
        Me.Button18.UseCompatibleTextRendering = True
        Me.Button18.UseVisualStyleBackColor = True
        '
        'TxtSiparisNo
        '
        Me.TxtSiparisNo.Location = New System.Drawing.Point(59, 40)
        Me.TxtSiparisNo.Name = "TxtSiparisNo"
        Me.TxtSiparisNo.Size = New System.Drawing.Size(200, 21)
        Me.TxtSiparisNo.TabIndex = 4
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(6, 44)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(21, 13)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "No"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 20)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(36, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Tarih"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.DataGridResmiBilgiler)
        Me.TabPage6.Controls.Add(Me.BindingNavigator1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 49)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(942, 119)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Resmi Bilgiler"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DataGridResmiBilgiler
        '
        Me.DataGridResmiBilgiler.AllowUserToAddRows = False
        Me.DataGridResmiBilgiler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridResmiBilgiler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ad, Me.Degeri})
        Me.DataGridResmiBilgiler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridResmiBilgiler.Location = New System.Drawing.Point(3, 28)
        Me.DataGridResmiBilgiler.Name = "DataGridResmiBilgiler"
        Me.DataGridResmiBilgiler.Size = New System.Drawing.Size(936, 88)
        Me.DataGridResmiBilgiler.TabIndex = 1
        '
        'Ad
        '
        Me.Ad.HeaderText = "Resmi Bilgi Adı"
        Me.Ad.Name = "Ad"
        Me.Ad.Width = 250
        '
        'Degeri
        '
        Me.Degeri.HeaderText = "Resmi Bilgi Degeri"
        Me.Degeri.Name = "Degeri"
        Me.Degeri.Width = 300
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BindingNavigator1.Location = New System.Drawing.Point(3, 3)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(936, 25)
        Me.BindingNavigator1.TabIndex = 0
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Resmi Bilgi Ekle"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Resmi Bilgi Sil"
        '
        'TabSecenekler
        '
        Me.TabSecenekler.Controls.Add(Me.CheckSatisFiyatGuncelle)
        Me.TabSecenekler.Location = New System.Drawing.Point(4, 49)
        Me.TabSecenekler.Name = "TabSecenekler"
        Me.TabSecenekler.Size = New System.Drawing.Size(942, 119)
        Me.TabSecenekler.TabIndex = 8
        Me.TabSecenekler.Text = "Secenekler"
        Me.TabSecenekler.UseVisualStyleBackColor = True
        '
        'CheckSatisFiyatGuncelle
        '
        Me.CheckSatisFiyatGuncelle.AutoSize = True
        Me.CheckSatisFiyatGuncelle.Location = New System.Drawing.Point(11, 14)
        Me.CheckSatisFiyatGuncelle.Name = "CheckSatisFiyatGuncelle"
        Me.CheckSatisFiyatGuncelle.Size = New System.Drawing.Size(164, 17)
        Me.CheckSatisFiyatGuncelle.TabIndex = 0
        Me.CheckSatisFiyatGuncelle.Text = "Satış Fiyatlarını Güncelle"
        Me.CheckSatisFiyatGuncelle.UseVisualStyleBackColor = True
        '
        'TabServis
        '
        Me.TabServis.Controls.Add(Me.txtservisfisislemno)
        Me.TabServis.Controls.Add(Me.Label75)
        Me.TabServis.Controls.Add(Me.TxtServisFisNo)
        Me.TabServis.Controls.Add(Me.Label72)
        Me.TabServis.Location = New System.Drawing.Point(4, 49)
        Me.TabServis.Name = "TabServis"
        Me.TabServis.Padding = New System.Windows.Forms.Padding(3)
        Me.TabServis.Size = New System.Drawing.Size(942, 119)
        Me.TabServis.TabIndex = 9
        Me.TabServis.Text = "Servis Bilgileri"
        Me.TabServis.UseVisualStyleBackColor = True
        '
        'txtservisfisislemno
        '
        Me.txtservisfisislemno.Location = New System.Drawing.Point(92, 36)
        Me.txtservisfisislemno.Name = "txtservisfisislemno"
        Me.txtservisfisislemno.Size = New System.Drawing.Size(200, 21)
        Me.txtservisfisislemno.TabIndex = 8
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(11, 40)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(56, 13)
        Me.Label75.TabIndex = 7
        Me.Label75.Text = "Islem No"
        '
        'TxtServisFisNo
        '
        Me.TxtServisFisNo.Location = New System.Drawing.Point(92, 12)
        Me.TxtServisFisNo.Name = "TxtServisFisNo"
        Me.TxtServisFisNo.Size = New System.Drawing.Size(148, 21)
        Me.TxtServisFisNo.TabIndex = 1
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(11, 16)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(77, 13)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "Servis Fis No"
        '
        'TabOzelMatrah
        '
        Me.TabOzelMatrah.Controls.Add(Me.txtomkodu)
        Me.TabOzelMatrah.Controls.Add(Me.txtvergitutari)
        Me.TabOzelMatrah.Controls.Add(Me.Label23)
        Me.TabOzelMatrah.Controls.Add(Me.txtyuzde)
        Me.TabOzelMatrah.Controls.Add(Me.Label31)
        Me.TabOzelMatrah.Controls.Add(Me.txtozelmatrah)
        Me.TabOzelMatrah.Controls.Add(Me.Label33)
        Me.TabOzelMatrah.Controls.Add(Me.BtnOzelMatrah)
        Me.TabOzelMatrah.Controls.Add(Me.Label34)
        Me.TabOzelMatrah.Location = New System.Drawing.Point(4, 49)
        Me.TabOzelMatrah.Name = "TabOzelMatrah"
        Me.TabOzelMatrah.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOzelMatrah.Size = New System.Drawing.Size(942, 119)
        Me.TabOzelMatrah.TabIndex = 10
        Me.TabOzelMatrah.Text = "Özel Matrah"
        Me.TabOzelMatrah.UseVisualStyleBackColor = True
        '
        'txtomkodu
        '
        Me.txtomkodu.Location = New System.Drawing.Point(110, 84)
        Me.txtomkodu.Name = "txtomkodu"
        Me.txtomkodu.Size = New System.Drawing.Size(163, 21)
        Me.txtomkodu.TabIndex = 44
        '
        'txtvergitutari
        '
        Me.txtvergitutari.Location = New System.Drawing.Point(110, 61)
        Me.txtvergitutari.Name = "txtvergitutari"
        Me.txtvergitutari.Size = New System.Drawing.Size(121, 21)
        Me.txtvergitutari.TabIndex = 43
        Me.txtvergitutari.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Özel Matrah"
        '
        'txtyuzde
        '
        Me.txtyuzde.Location = New System.Drawing.Point(110, 38)
        Me.txtyuzde.Name = "txtyuzde"
        Me.txtyuzde.Size = New System.Drawing.Size(121, 21)
        Me.txtyuzde.TabIndex = 42
        Me.txtyuzde.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(9, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Yüzde"
        '
        'txtozelmatrah
        '
        Me.txtozelmatrah.Location = New System.Drawing.Point(110, 15)
        Me.txtozelmatrah.Name = "txtozelmatrah"
        Me.txtozelmatrah.Size = New System.Drawing.Size(121, 21)
        Me.txtozelmatrah.TabIndex = 41
        Me.txtozelmatrah.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 13)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "Vergi Tutarı"
        '
        'BtnOzelMatrah
        '
        Me.BtnOzelMatrah.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnOzelMatrah.ForeColor = System.Drawing.Color.DarkBlue
        Me.BtnOzelMatrah.Image = CType(resources.GetObject("BtnOzelMatrah.Image"), System.Drawing.Image)
        Me.BtnOzelMatrah.Location = New System.Drawing.Point(279, 84)
        Me.BtnOzelMatrah.Name = "BtnOzelMatrah"
        Me.BtnOzelMatrah.Size = New System.Drawing.Size(26, 20)
        Me.BtnOzelMatrah.TabIndex = 40
        Me.BtnOzelMatrah.TabStop = False
        Me.BtnOzelMatrah.UseCompatibleTextRendering = True
        Me.BtnOzelMatrah.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(9, 86)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(87, 13)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Ö.M. Muafiyet "
        '
        'TabKamu
        '
        Me.TabKamu.AutoScroll = True
        Me.TabKamu.Controls.Add(Me.GroupBox6)
        Me.TabKamu.Controls.Add(Me.GroupBox5)
        Me.TabKamu.Controls.Add(Me.GroupBox4)
        Me.TabKamu.Location = New System.Drawing.Point(4, 49)
        Me.TabKamu.Name = "TabKamu"
        Me.TabKamu.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKamu.Size = New System.Drawing.Size(942, 119)
        Me.TabKamu.TabIndex = 12
        Me.TabKamu.Text = "Kamu Bilgileri"
        Me.TabKamu.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.BtnHarcamabirimicariliste)
        Me.GroupBox6.Controls.Add(Me.txtharcamabirimicariad)
        Me.GroupBox6.Controls.Add(Me.txtharcamabirimicarikod)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Location = New System.Drawing.Point(643, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 137)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Harcama Birimi Bilgileri"
        '
        'BtnHarcamabirimicariliste
        '
        Me.BtnHarcamabirimicariliste.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnHarcamabirimicariliste.ForeColor = System.Drawing.Color.DarkBlue
        Me.BtnHarcamabirimicariliste.Image = CType(resources.GetObject("BtnHarcamabirimicariliste.Image"), System.Drawing.Image)
        Me.BtnHarcamabirimicariliste.Location = New System.Drawing.Point(163, 15)
        Me.BtnHarcamabirimicariliste.Name = "BtnHarcamabirimicariliste"
        Me.BtnHarcamabirimicariliste.Size = New System.Drawing.Size(26, 20)
        Me.BtnHarcamabirimicariliste.TabIndex = 6
        Me.BtnHarcamabirimicariliste.UseCompatibleTextRendering = True
        Me.BtnHarcamabirimicariliste.UseVisualStyleBackColor = True
        '
        'txtharcamabirimicariad
        '
        Me.txtharcamabirimicariad.Location = New System.Drawing.Point(57, 40)
        Me.txtharcamabirimicariad.Name = "txtharcamabirimicariad"
        Me.txtharcamabirimicariad.Size = New System.Drawing.Size(216, 21)
        Me.txtharcamabirimicariad.TabIndex = 5
        '
        'txtharcamabirimicarikod
        '
        Me.txtharcamabirimicarikod.Location = New System.Drawing.Point(57, 15)
        Me.txtharcamabirimicarikod.Name = "txtharcamabirimicarikod"
        Me.txtharcamabirimicarikod.Size = New System.Drawing.Size(104, 21)
        Me.txtharcamabirimicarikod.TabIndex = 4
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 44)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(47, 13)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Cari Ad"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 19)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "Cari Kod"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BtnIbanBilgileri)
        Me.GroupBox5.Controls.Add(Me.txtParaBirimi)
        Me.GroupBox5.Controls.Add(Me.txtSubeAdi)
        Me.GroupBox5.Controls.Add(Me.txtBankaAdi)
        Me.GroupBox5.Controls.Add(Me.txtIban)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Location = New System.Drawing.Point(324, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(313, 137)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Banka Bilgileri"
        '
        'BtnIbanBilgileri
        '
        Me.BtnIbanBilgileri.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnIbanBilgileri.ForeColor = System.Drawing.Color.DarkBlue
        Me.BtnIbanBilgileri.Image = CType(resources.GetObject("BtnIbanBilgileri.Image"), System.Drawing.Image)
        Me.BtnIbanBilgileri.Location = New System.Drawing.Point(282, 16)
        Me.BtnIbanBilgileri.Name = "BtnIbanBilgileri"
        Me.BtnIbanBilgileri.Size = New System.Drawing.Size(26, 20)
        Me.BtnIbanBilgileri.TabIndex = 38
        Me.BtnIbanBilgileri.TabStop = False
        Me.BtnIbanBilgileri.UseCompatibleTextRendering = True
        Me.BtnIbanBilgileri.UseVisualStyleBackColor = True
        '
        'txtParaBirimi
        '
        Me.txtParaBirimi.Location = New System.Drawing.Point(77, 91)
        Me.txtParaBirimi.Name = "txtParaBirimi"
        Me.txtParaBirimi.Size = New System.Drawing.Size(50, 21)
        Me.txtParaBirimi.TabIndex = 7
        '
        'txtSubeAdi
        '
        Me.txtSubeAdi.Location = New System.Drawing.Point(77, 66)
        Me.txtSubeAdi.Name = "txtSubeAdi"
        Me.txtSubeAdi.Size = New System.Drawing.Size(203, 21)
        Me.txtSubeAdi.TabIndex = 6
        '
        'txtBankaAdi
        '
        Me.txtBankaAdi.Location = New System.Drawing.Point(77, 41)
        Me.txtBankaAdi.Name = "txtBankaAdi"
        Me.txtBankaAdi.Size = New System.Drawing.Size(203, 21)
        Me.txtBankaAdi.TabIndex = 5
        '
        'txtIban
        '
        Me.txtIban.Location = New System.Drawing.Point(77, 16)
        Me.txtIban.Name = "txtIban"
        Me.txtIban.Size = New System.Drawing.Size(203, 21)
        Me.txtIban.TabIndex = 4
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 94)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Para Birimi"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 69)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Şube Adı"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 45)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 13)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Banka Adı"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "IBAN"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DtSonOdemeTarihi)
        Me.GroupBox4.Controls.Add(Me.CBoxOdemeKanalKodu)
        Me.GroupBox4.Controls.Add(Me.CBoxOdemeSekliKanali)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(313, 137)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ödeme Şekli Bilgileri"
        '
        'DtSonOdemeTarihi
        '
        Me.DtSonOdemeTarihi.Location = New System.Drawing.Point(118, 65)
        Me.DtSonOdemeTarihi.Name = "DtSonOdemeTarihi"
        Me.DtSonOdemeTarihi.Size = New System.Drawing.Size(185, 21)
        Me.DtSonOdemeTarihi.TabIndex = 4
        '
        'CBoxOdemeKanalKodu
        '
        Me.CBoxOdemeKanalKodu.FormattingEnabled = True
        Me.CBoxOdemeKanalKodu.Location = New System.Drawing.Point(118, 40)
        Me.CBoxOdemeKanalKodu.Name = "CBoxOdemeKanalKodu"
        Me.CBoxOdemeKanalKodu.Size = New System.Drawing.Size(185, 21)
        Me.CBoxOdemeKanalKodu.TabIndex = 3
        '
        'CBoxOdemeSekliKanali
        '
        Me.CBoxOdemeSekliKanali.FormattingEnabled = True
        Me.CBoxOdemeSekliKanali.Location = New System.Drawing.Point(118, 15)
        Me.CBoxOdemeSekliKanali.Name = "CBoxOdemeSekliKanali"
        Me.CBoxOdemeSekliKanali.Size = New System.Drawing.Size(185, 21)
        Me.CBoxOdemeSekliKanali.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(106, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Son Ödeme Tarihi"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Ödeme Kanal Kodu"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(108, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Ödeme Şekli Kodu"
        '
        'TextBox60
        '
        Me.TextBox60.Location = New System.Drawing.Point(245, 125)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.ReadOnly = True
        Me.TextBox60.Size = New System.Drawing.Size(121, 20)
        Me.TextBox60.TabIndex = 54
        Me.TextBox60.TabStop = False
        Me.TextBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox60.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Toplam Masraf"
        '
        'TxtToplamTevkifat
        '
        Me.TxtToplamTevkifat.Location = New System.Drawing.Point(107, 125)
        Me.TxtToplamTevkifat.Name = "TxtToplamTevkifat"
        Me.TxtToplamTevkifat.ReadOnly = True
        Me.TxtToplamTevkifat.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamTevkifat.TabIndex = 53
        Me.TxtToplamTevkifat.TabStop = False
        Me.TxtToplamTevkifat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtToplamTevkifat.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 129)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(84, 13)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Toplam Tevkifat"
        Me.Label66.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Toplam Indirim"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Toplam Kdv"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Toplam Ek Vergiler"
        '
        'TxtToplamMasraf
        '
        Me.TxtToplamMasraf.Location = New System.Drawing.Point(107, 20)
        Me.TxtToplamMasraf.Name = "TxtToplamMasraf"
        Me.TxtToplamMasraf.ReadOnly = True
        Me.TxtToplamMasraf.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamMasraf.TabIndex = 12
        Me.TxtToplamMasraf.TabStop = False
        Me.TxtToplamMasraf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamEkVergiler
        '
        Me.TxtToplamEkVergiler.Location = New System.Drawing.Point(107, 62)
        Me.TxtToplamEkVergiler.Name = "TxtToplamEkVergiler"
        Me.TxtToplamEkVergiler.ReadOnly = True
        Me.TxtToplamEkVergiler.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamEkVergiler.TabIndex = 13
        Me.TxtToplamEkVergiler.TabStop = False
        Me.TxtToplamEkVergiler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(245, 62)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(121, 20)
        Me.TextBox19.TabIndex = 28
        Me.TextBox19.TabStop = False
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamKdv
        '
        Me.TxtToplamKdv.Location = New System.Drawing.Point(107, 104)
        Me.TxtToplamKdv.Name = "TxtToplamKdv"
        Me.TxtToplamKdv.ReadOnly = True
        Me.TxtToplamKdv.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamKdv.TabIndex = 14
        Me.TxtToplamKdv.TabStop = False
        Me.TxtToplamKdv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamIndirim
        '
        Me.TxtToplamIndirim.Location = New System.Drawing.Point(107, 41)
        Me.TxtToplamIndirim.Name = "TxtToplamIndirim"
        Me.TxtToplamIndirim.ReadOnly = True
        Me.TxtToplamIndirim.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamIndirim.TabIndex = 15
        Me.TxtToplamIndirim.TabStop = False
        Me.TxtToplamIndirim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(245, 83)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(121, 20)
        Me.TextBox22.TabIndex = 36
        Me.TextBox22.TabStop = False
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 129)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Net"
        '
        'TxtToplam
        '
        Me.TxtToplam.Location = New System.Drawing.Point(107, 83)
        Me.TxtToplam.Name = "TxtToplam"
        Me.TxtToplam.ReadOnly = True
        Me.TxtToplam.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplam.TabIndex = 35
        Me.TxtToplam.TabStop = False
        Me.TxtToplam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNetTutar
        '
        Me.TxtNetTutar.Location = New System.Drawing.Point(107, 125)
        Me.TxtNetTutar.Name = "TxtNetTutar"
        Me.TxtNetTutar.ReadOnly = True
        Me.TxtNetTutar.Size = New System.Drawing.Size(121, 20)
        Me.TxtNetTutar.TabIndex = 17
        Me.TxtNetTutar.TabStop = False
        Me.TxtNetTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 85)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Toplam"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(245, 20)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(121, 20)
        Me.TextBox21.TabIndex = 27
        Me.TextBox21.TabStop = False
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(269, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Işlem Dövizi"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(245, 104)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(121, 20)
        Me.TextBox18.TabIndex = 29
        Me.TextBox18.TabStop = False
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Yerel Para Birimi"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(245, 41)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(121, 20)
        Me.TextBox17.TabIndex = 30
        Me.TextBox17.TabStop = False
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(245, 125)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(121, 20)
        Me.TextBox3.TabIndex = 31
        Me.TextBox3.TabStop = False
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.CariKartaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator2, Me.StokKartınaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator3, Me.CariKartaAitTekliflerToolStripMenuItem, Me.ToolStripSeparator4, Me.StokKartınaAitTumTekliflerToolStripMenuItem, Me.ToolStripSeparator5, Me.BarkodGirisiToolStripMenuItem, Me.ToolStripSeparator6, Me.MenuItemStokKartiDuzenle, Me.ToolStripSeparator8})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 200)
        '
        'SatırEkleToolStripMenuItem
        '
        Me.SatırEkleToolStripMenuItem.Image = CType(resources.GetObject("SatırEkleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SatırEkleToolStripMenuItem.Name = "SatırEkleToolStripMenuItem"
        Me.SatırEkleToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SatırEkleToolStripMenuItem.Text = "Satır Ekle"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(236, 6)
        '
        'CariKartaAitHareketlerToolStripMenuItem
        '
        Me.CariKartaAitHareketlerToolStripMenuItem.Image = CType(resources.GetObject("CariKartaAitHareketlerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CariKartaAitHareketlerToolStripMenuItem.Name = "CariKartaAitHareketlerToolStripMenuItem"
        Me.CariKartaAitHareketlerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CariKartaAitHareketlerToolStripMenuItem.Text = "Cari Karta Ait Hareketler"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'StokKartınaAitHareketlerToolStripMenuItem
        '
        Me.StokKartınaAitHareketlerToolStripMenuItem.Image = CType(resources.GetObject("StokKartınaAitHareketlerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StokKartınaAitHareketlerToolStripMenuItem.Name = "StokKartınaAitHareketlerToolStripMenuItem"
        Me.StokKartınaAitHareketlerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StokKartınaAitHareketlerToolStripMenuItem.Text = "Stok Kartına Ait Tum Hareketler"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'CariKartaAitTekliflerToolStripMenuItem
        '
        Me.CariKartaAitTekliflerToolStripMenuItem.Image = CType(resources.GetObject("CariKartaAitTekliflerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CariKartaAitTekliflerToolStripMenuItem.Name = "CariKartaAitTekliflerToolStripMenuItem"
        Me.CariKartaAitTekliflerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CariKartaAitTekliflerToolStripMenuItem.Text = "Cari Karta Ait Teklifler"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(236, 6)
        '
        'StokKartınaAitTumTekliflerToolStripMenuItem
        '
        Me.StokKartınaAitTumTekliflerToolStripMenuItem.Image = CType(resources.GetObject("StokKartınaAitTumTekliflerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StokKartınaAitTumTekliflerToolStripMenuItem.Name = "StokKartınaAitTumTekliflerToolStripMenuItem"
        Me.StokKartınaAitTumTekliflerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StokKartınaAitTumTekliflerToolStripMenuItem.Text = "Stok Kartına Ait Tum Teklifler"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        '
        'BarkodGirisiToolStripMenuItem
        '
        Me.BarkodGirisiToolStripMenuItem.Image = CType(resources.GetObject("BarkodGirisiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BarkodGirisiToolStripMenuItem.Name = "BarkodGirisiToolStripMenuItem"
        Me.BarkodGirisiToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.BarkodGirisiToolStripMenuItem.Text = "Barkod Girisi"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(236, 6)
        '
        'MenuItemStokKartiDuzenle
        '
        Me.MenuItemStokKartiDuzenle.Image = CType(resources.GetObject("MenuItemStokKartiDuzenle.Image"), System.Drawing.Image)
        Me.MenuItemStokKartiDuzenle.Name = "MenuItemStokKartiDuzenle"
        Me.MenuItemStokKartiDuzenle.Size = New System.Drawing.Size(239, 22)
        Me.MenuItemStokKartiDuzenle.Text = "Stok Kartı Düzenle"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(236, 6)
        '
        'DataGridView9
        '
        Me.DataGridView9.AllowUserToAddRows = False
        Me.DataGridView9.AllowUserToDeleteRows = False
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.Location = New System.Drawing.Point(895, 10)
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.ReadOnly = True
        Me.DataGridView9.Size = New System.Drawing.Size(25, 13)
        Me.DataGridView9.TabIndex = 45
        Me.DataGridView9.TabStop = False
        Me.DataGridView9.Visible = False
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(818, 29)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(50, 20)
        Me.TextBox32.TabIndex = 48
        Me.TextBox32.TabStop = False
        Me.TextBox32.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(876, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 13)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "0"
        Me.Label30.Visible = False
        '
        'DataGridView10
        '
        Me.DataGridView10.AllowUserToAddRows = False
        Me.DataGridView10.AllowUserToDeleteRows = False
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView10.Location = New System.Drawing.Point(874, 35)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.ReadOnly = True
        Me.DataGridView10.Size = New System.Drawing.Size(23, 17)
        Me.DataGridView10.TabIndex = 46
        Me.DataGridView10.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(800, 300)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 167)
        Me.Panel1.TabIndex = 3
        Me.Panel1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(186, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 6
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(165, 118)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 44)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Tamam"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(179, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(59, 77)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.Label67)
        Me.Panel2.Location = New System.Drawing.Point(885, 291)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 116)
        Me.Panel2.TabIndex = 4
        Me.Panel2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(31, 41)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(45, 38)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(98, 50)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(96, 13)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "Lütfen Bekleyiniz..."
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Label70)
        Me.Panel3.Controls.Add(Me.Label69)
        Me.Panel3.Controls.Add(Me.TextBox63)
        Me.Panel3.Controls.Add(Me.TextBox62)
        Me.Panel3.Controls.Add(Me.Label68)
        Me.Panel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel3.Location = New System.Drawing.Point(494, 296)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 104)
        Me.Panel3.TabIndex = 8
        Me.Panel3.Visible = False
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(158, 70)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(84, 30)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "   &Kapat"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(12, 51)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(44, 13)
        Me.Label70.TabIndex = 8
        Me.Label70.Text = "Miktar"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(12, 29)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(47, 13)
        Me.Label69.TabIndex = 8
        Me.Label69.Text = "Barkod"
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(73, 48)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(61, 21)
        Me.TextBox63.TabIndex = 7
        Me.TextBox63.Text = "1"
        Me.TextBox63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(73, 26)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(122, 21)
        Me.TextBox62.TabIndex = 7
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(69, 8)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(78, 13)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "Barkod Girisi"
        '
        'SplitContainer0
        '
        Me.SplitContainer0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer0.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer0.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer0.Name = "SplitContainer0"
        Me.SplitContainer0.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer0.Panel1
        '
        Me.SplitContainer0.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer0.Panel2
        '
        Me.SplitContainer0.Panel2.Controls.Add(Me.SfBtnKapat)
        Me.SplitContainer0.Panel2.Controls.Add(Me.SfBtnKaydetYeni)
        Me.SplitContainer0.Panel2.Controls.Add(Me.SfBtnKaydet)
        Me.SplitContainer0.Panel2.Controls.Add(Me.DataGridView9)
        Me.SplitContainer0.Panel2.Controls.Add(Me.TextBox32)
        Me.SplitContainer0.Panel2.Controls.Add(Me.Label30)
        Me.SplitContainer0.Panel2.Controls.Add(Me.DataGridView10)
        Me.SplitContainer0.Size = New System.Drawing.Size(1370, 749)
        Me.SplitContainer0.SplitterDistance = 692
        Me.SplitContainer0.TabIndex = 55
        '
        'SfBtnKapat
        '
        Me.SfBtnKapat.AccessibleName = "Button"
        Me.SfBtnKapat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SfBtnKapat.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnKapat.Location = New System.Drawing.Point(737, 11)
        Me.SfBtnKapat.Name = "SfBtnKapat"
        Me.SfBtnKapat.Size = New System.Drawing.Size(96, 30)
        Me.SfBtnKapat.TabIndex = 51
        Me.SfBtnKapat.Text = "F3 | Kapat"
        '
        'SfBtnKaydetYeni
        '
        Me.SfBtnKaydetYeni.AccessibleName = "Button"
        Me.SfBtnKaydetYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SfBtnKaydetYeni.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnKaydetYeni.Location = New System.Drawing.Point(575, 11)
        Me.SfBtnKaydetYeni.Name = "SfBtnKaydetYeni"
        Me.SfBtnKaydetYeni.Size = New System.Drawing.Size(156, 30)
        Me.SfBtnKaydetYeni.TabIndex = 50
        Me.SfBtnKaydetYeni.Text = "Shift + F2 | Kaydet & Yeni"
        '
        'SfBtnKaydet
        '
        Me.SfBtnKaydet.AccessibleName = "Button"
        Me.SfBtnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SfBtnKaydet.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnKaydet.Location = New System.Drawing.Point(473, 11)
        Me.SfBtnKaydet.Name = "SfBtnKaydet"
        Me.SfBtnKaydet.Size = New System.Drawing.Size(96, 30)
        Me.SfBtnKaydet.TabIndex = 49
        Me.SfBtnKaydet.Text = "F2 | Kaydet"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(55, 137)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.Size = New System.Drawing.Size(28, 26)
        Me.DataGridView4.TabIndex = 39
        Me.DataGridView4.TabStop = False
        Me.DataGridView4.Visible = False
        '
        'FrmSatisFaturasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 749)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.SplitContainer0)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmSatisFaturasi"
        Me.Text = "Satıs Faturası"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Groupefatura.ResumeLayout(False)
        Me.Groupefatura.PerformLayout()
        Me.ContextMenuNumara.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerToplamlar.Panel1.ResumeLayout(False)
        Me.SplitContainerToplamlar.Panel2.ResumeLayout(False)
        Me.SplitContainerToplamlar.Panel2.PerformLayout()
        CType(Me.SplitContainerToplamlar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerToplamlar.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSeriLot.ResumeLayout(False)
        Me.TabSeriLot.PerformLayout()
        CType(Me.DataGridSeriLotListesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator3.ResumeLayout(False)
        Me.BindingNavigator3.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.DataGridTeklifler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator4.ResumeLayout(False)
        Me.BindingNavigator4.PerformLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridIrsaliyeler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator2.ResumeLayout(False)
        Me.BindingNavigator2.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.DataGridSiparisler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator5.ResumeLayout(False)
        Me.BindingNavigator5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DataGridResmiBilgiler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.TabSecenekler.ResumeLayout(False)
        Me.TabSecenekler.PerformLayout()
        Me.TabServis.ResumeLayout(False)
        Me.TabServis.PerformLayout()
        Me.TabOzelMatrah.ResumeLayout(False)
        Me.TabOzelMatrah.PerformLayout()
        Me.TabKamu.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.SplitContainer0.Panel1.ResumeLayout(False)
        Me.SplitContainer0.Panel2.ResumeLayout(False)
        Me.SplitContainer0.Panel2.PerformLayout()
        CType(Me.SplitContainer0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer0.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.DataGridKalemler.AllowUserToAddRows = True

    End Sub

End Class
