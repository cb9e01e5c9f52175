Partial Class FrmVerilenIadeIrsaliyesi

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVerilenIadeIrsaliyesi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.CBoxSenaryo = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtIslemNo = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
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
        Me.TxtNot3 = New System.Windows.Forms.TextBox()
        Me.TxtNot2 = New System.Windows.Forms.TextBox()
        Me.TxtNot1 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SatırEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CariKartaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StokKartınaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.PanelKolon = New System.Windows.Forms.Panel()
        Me.BtnKolonIptal = New System.Windows.Forms.Button()
        Me.BtnKolonKaydet = New System.Windows.Forms.Button()
        Me.LinkLblHepsinicikart = New System.Windows.Forms.LinkLabel()
        Me.LinkLblHepsiniEkle = New System.Windows.Forms.LinkLabel()
        Me.LinkLblCikart = New System.Windows.Forms.LinkLabel()
        Me.LinkLblEkle = New System.Windows.Forms.LinkLabel()
        Me.SecilenList = New System.Windows.Forms.ListBox()
        Me.KaldirilanList = New System.Windows.Forms.ListBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.YazdirmaPaneli = New System.Windows.Forms.GroupBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtVergiDairesi = New System.Windows.Forms.TextBox()
        Me.TxtWebsite = New System.Windows.Forms.TextBox()
        Me.TxtEPosta = New System.Windows.Forms.TextBox()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.CheckSahisSirketi = New System.Windows.Forms.CheckBox()
        Me.TxtAdres = New System.Windows.Forms.TextBox()
        Me.TxtUnvan = New System.Windows.Forms.TextBox()
        Me.TxtTelefon = New System.Windows.Forms.TextBox()
        Me.TxtPostaKodu = New System.Windows.Forms.TextBox()
        Me.TxtUlke = New System.Windows.Forms.TextBox()
        Me.TxtIlce = New System.Windows.Forms.TextBox()
        Me.TxtIl = New System.Windows.Forms.TextBox()
        Me.TxtSoyad = New System.Windows.Forms.TextBox()
        Me.TxtAd = New System.Windows.Forms.TextBox()
        Me.PanelMatbu = New System.Windows.Forms.Panel()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TxtIrsaliyeDuzenleyen = New System.Windows.Forms.TextBox()
        Me.BtnAracBilgileri = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CBoxAracPlaka = New System.Windows.Forms.ComboBox()
        Me.TxtTasiyiciSoyad = New System.Windows.Forms.TextBox()
        Me.TxtTasiyiciPersonelTCKN = New System.Windows.Forms.TextBox()
        Me.TxtTasiyiciAd = New System.Windows.Forms.TextBox()
        Me.TxtTasiyiciVKNTCKN = New System.Windows.Forms.TextBox()
        Me.TxtTasiyiciUnvan = New System.Windows.Forms.TextBox()
        Me.eirsaliyetimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.TabTeslimBilgileri = New System.Windows.Forms.TabPage()
        Me.TxtTeslialanadsoyad = New System.Windows.Forms.TextBox()
        Me.DtDTarih = New System.Windows.Forms.DateTimePicker()
        Me.CBoxEtiket = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtirsaliyeno = New System.Windows.Forms.TextBox()
        Me.DtFSTarih = New System.Windows.Forms.DateTimePicker()
        Me.CboxParaBirimi = New System.Windows.Forms.ComboBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtToplamTevkifat = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TxtToplam = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtNetTutar = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtToplamIndirim = New System.Windows.Forms.TextBox()
        Me.TxtToplamKdv = New System.Windows.Forms.TextBox()
        Me.TxtToplamEkVergiler = New System.Windows.Forms.TextBox()
        Me.TxtToplamMasraf = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridKalemler = New System.Windows.Forms.DataGridView()
        Me.Tur = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NetTutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Deger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Barkod_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReasonCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ozel_Hareket_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Teslimat_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cikis_Izleme_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Fis_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Tarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odeme_Sekli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Depo_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Depo_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan_Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Primary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.DtTasimaTarihi = New System.Windows.Forms.DateTimePicker()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtVdNo = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKolon.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = "0"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = "0"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.NullValue = "0"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.NullValue = "0"
        DataGridViewCellStyle22.NullValue = "0"
        DataGridViewCellStyle23.NullValue = "0"
        DataGridViewCellStyle24.NullValue = "0"
        DataGridViewCellStyle25.NullValue = "0"
        DataGridViewCellStyle26.NullValue = "0"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Size = New System.Drawing.Size(1370, 692)
        Me.SplitContainer1.SplitterDistance = 516
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CBoxSenaryo)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label27)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TxtIslemNo)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ComboBox6)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label62)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CboxPlasiyer)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtcariadi)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtcarikod)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtirsaliyeno)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DtDTarih)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DtFSTarih)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CBoxEtiket)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label72)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label73)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PanelMatbu)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TxtIrsaliyeDuzenleyen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label76)
        Me.SplitContainer2.Panel1.Controls.Add(Me.BtnAracBilgileri)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SplitContainer2.Size = New System.Drawing.Size(1370, 516)
        Me.SplitContainer2.SplitterDistance = 190
        Me.SplitContainer2.TabIndex = 52
        '
        'CBoxSenaryo
        '
        Me.CBoxSenaryo.FormattingEnabled = True
        Me.CBoxSenaryo.Location = New System.Drawing.Point(952, 47)
        Me.CBoxSenaryo.Name = "CBoxSenaryo"
        Me.CBoxSenaryo.Size = New System.Drawing.Size(187, 21)
        Me.CBoxSenaryo.TabIndex = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 13)
        Me.Label27.TabIndex = 60
        Me.Label27.Text = "Irsaliye Tarihi"
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(92, 137)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(156, 21)
        Me.TxtIslemNo.TabIndex = 56
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(92, 114)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox6.TabIndex = 50
        Me.ComboBox6.Items.AddRange(New Object() {"SEVK", "MATBUDAN"})
        Me.ComboBox6.Text = "SEVK"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 118)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(67, 13)
        Me.Label62.TabIndex = 49
        Me.Label62.Text = "Fatura Tipi"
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Düz. Saati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Düz. Tarihi"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Irsaliye No"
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
        Me.CboxPlasiyer.Location = New System.Drawing.Point(376, 86)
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
        Me.Button2.Location = New System.Drawing.Point(537, 40)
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
        Me.Button1.Location = New System.Drawing.Point(537, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 3
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtcariadi
        '
        Me.txtcariadi.Location = New System.Drawing.Point(376, 41)
        Me.txtcariadi.Name = "txtcariadi"
        Me.txtcariadi.Size = New System.Drawing.Size(156, 21)
        Me.txtcariadi.TabIndex = 6
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(376, 64)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(187, 21)
        Me.TextBox4.TabIndex = 10
        '
        'txtcarikod
        '
        Me.txtcarikod.Location = New System.Drawing.Point(376, 18)
        Me.txtcarikod.Name = "txtcarikod"
        Me.txtcarikod.Size = New System.Drawing.Size(156, 21)
        Me.txtcarikod.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(264, 89)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Plasiyer Adı"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(264, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Ticari Işlem Grubu"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(264, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Cari Adı"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(264, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Cari Kodu"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabTeslimBilgileri)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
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
        Me.DataGridView12.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.RowHeadersWidth = 23
        Me.DataGridView12.Size = New System.Drawing.Size(936, 113)
        Me.DataGridView12.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(942, 119)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diger Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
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
        Me.TabPage1.Controls.Add(Me.TxtTasiyiciVKNTCKN)
        Me.TabPage1.Controls.Add(Me.DtTasimaTarihi)
        Me.TabPage1.Controls.Add(Me.Label84)
        Me.TabPage1.Controls.Add(Me.Button19)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.TxtTasiyiciUnvan)
        Me.TabPage1.Controls.Add(Me.Label82)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(942, 119)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Text = "Taşıyıcı Bilgileri"
        '
        'TxtNot4
        '
        Me.TxtNot4.Location = New System.Drawing.Point(45, 76)
        Me.TxtNot4.Name = "TxtNot4"
        Me.TxtNot4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot4.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot4.TabIndex = 7
        '
        'TxtNot3
        '
        Me.TxtNot3.Location = New System.Drawing.Point(45, 53)
        Me.TxtNot3.Name = "TxtNot3"
        Me.TxtNot3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot3.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot3.TabIndex = 5
        '
        'TxtNot2
        '
        Me.TxtNot2.Location = New System.Drawing.Point(45, 30)
        Me.TxtNot2.Name = "TxtNot2"
        Me.TxtNot2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot2.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot2.TabIndex = 3
        '
        'TxtNot1
        '
        Me.TxtNot1.Location = New System.Drawing.Point(45, 7)
        Me.TxtNot1.Name = "TxtNot1"
        Me.TxtNot1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot1.Size = New System.Drawing.Size(456, 21)
        Me.TxtNot1.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridView6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(942, 119)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Text = "Depo Bilgileri"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TxtNot4)
        Me.TabPage5.Controls.Add(Me.TxtNot3)
        Me.TabPage5.Controls.Add(Me.TxtNot2)
        Me.TabPage5.Controls.Add(Me.TxtNot1)
        Me.TabPage5.Controls.Add(Me.Label87)
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Location = New System.Drawing.Point(4, 49)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(942, 119)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Text = "Notlar"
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.CariKartaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator2, Me.StokKartınaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItem1})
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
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
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(31, 41)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(45, 38)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(8, 97)
        Me.Label87.Name = "Label87"
        Me.Label87.Text = "EPosta"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(8, 121)
        Me.Label86.Name = "Label86"
        Me.Label86.Text = "Fax"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(3, 6)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(55, 13)
        Me.Label88.Text = "Matbu No"
        '
        'PanelKolon
        '
        Me.PanelKolon.Controls.Add(Me.BtnKolonIptal)
        Me.PanelKolon.Controls.Add(Me.BtnKolonKaydet)
        Me.PanelKolon.Controls.Add(Me.LinkLblHepsinicikart)
        Me.PanelKolon.Controls.Add(Me.LinkLblHepsiniEkle)
        Me.PanelKolon.Controls.Add(Me.LinkLblCikart)
        Me.PanelKolon.Controls.Add(Me.LinkLblEkle)
        Me.PanelKolon.Controls.Add(Me.SecilenList)
        Me.PanelKolon.Controls.Add(Me.KaldirilanList)
        Me.PanelKolon.Controls.Add(Me.Label32)
        Me.PanelKolon.Controls.Add(Me.Label33)
        Me.PanelKolon.Controls.Add(Me.Label34)
        Me.PanelKolon.Controls.Add(Me.Label35)
        Me.PanelKolon.Location = New System.Drawing.Point(472, 250)
        Me.PanelKolon.Name = "PanelKolon"
        Me.PanelKolon.Size = New System.Drawing.Size(393, 350)
        Me.PanelKolon.TabIndex = 9
        Me.PanelKolon.Visible = False
        '
        'BtnKolonIptal
        '
        Me.BtnKolonIptal.Image = CType(resources.GetObject("BtnKolonIptal.Image"), System.Drawing.Image)
        Me.BtnKolonIptal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKolonIptal.Location = New System.Drawing.Point(205, 303)
        Me.BtnKolonIptal.Name = "BtnKolonIptal"
        Me.BtnKolonIptal.Size = New System.Drawing.Size(93, 35)
        Me.BtnKolonIptal.TabIndex = 45
        Me.BtnKolonIptal.Text = "Iptal"
        Me.BtnKolonIptal.UseVisualStyleBackColor = True
        '
        'BtnKolonKaydet
        '
        Me.BtnKolonKaydet.Image = CType(resources.GetObject("BtnKolonKaydet.Image"), System.Drawing.Image)
        Me.BtnKolonKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKolonKaydet.Location = New System.Drawing.Point(92, 303)
        Me.BtnKolonKaydet.Name = "BtnKolonKaydet"
        Me.BtnKolonKaydet.Size = New System.Drawing.Size(93, 35)
        Me.BtnKolonKaydet.TabIndex = 44
        Me.BtnKolonKaydet.Text = "Kaydet"
        Me.BtnKolonKaydet.UseVisualStyleBackColor = True
        '
        'LinkLblHepsinicikart
        '
        Me.LinkLblHepsinicikart.AutoSize = True
        Me.LinkLblHepsinicikart.Location = New System.Drawing.Point(172, 234)
        Me.LinkLblHepsinicikart.Name = "LinkLblHepsinicikart"
        Me.LinkLblHepsinicikart.Size = New System.Drawing.Size(57, 13)
        Me.LinkLblHepsinicikart.TabIndex = 4
        Me.LinkLblHepsinicikart.TabStop = True
        Me.LinkLblHepsinicikart.Text = "<< Hepsini"
        '
        'LinkLblHepsiniEkle
        '
        Me.LinkLblHepsiniEkle.AutoSize = True
        Me.LinkLblHepsiniEkle.Location = New System.Drawing.Point(172, 118)
        Me.LinkLblHepsiniEkle.Name = "LinkLblHepsiniEkle"
        Me.LinkLblHepsiniEkle.Size = New System.Drawing.Size(57, 13)
        Me.LinkLblHepsiniEkle.TabIndex = 3
        Me.LinkLblHepsiniEkle.TabStop = True
        Me.LinkLblHepsiniEkle.Text = "Hepsini >>"
        '
        'LinkLblCikart
        '
        Me.LinkLblCikart.AutoSize = True
        Me.LinkLblCikart.Location = New System.Drawing.Point(172, 256)
        Me.LinkLblCikart.Name = "LinkLblCikart"
        Me.LinkLblCikart.Size = New System.Drawing.Size(46, 13)
        Me.LinkLblCikart.TabIndex = 2
        Me.LinkLblCikart.TabStop = True
        Me.LinkLblCikart.Text = "<<Çıkart"
        '
        'LinkLblEkle
        '
        Me.LinkLblEkle.AutoSize = True
        Me.LinkLblEkle.Location = New System.Drawing.Point(172, 94)
        Me.LinkLblEkle.Name = "LinkLblEkle"
        Me.LinkLblEkle.Size = New System.Drawing.Size(43, 13)
        Me.LinkLblEkle.TabIndex = 2
        Me.LinkLblEkle.TabStop = True
        Me.LinkLblEkle.Text = "Ekle >>"
        '
        'SecilenList
        '
        Me.SecilenList.FormattingEnabled = True
        Me.SecilenList.Location = New System.Drawing.Point(241, 72)
        Me.SecilenList.Name = "SecilenList"
        Me.SecilenList.Size = New System.Drawing.Size(137, 225)
        Me.SecilenList.TabIndex = 1
        '
        'KaldirilanList
        '
        Me.KaldirilanList.FormattingEnabled = True
        Me.KaldirilanList.Location = New System.Drawing.Point(14, 72)
        Me.KaldirilanList.Name = "KaldirilanList"
        Me.KaldirilanList.Size = New System.Drawing.Size(137, 225)
        Me.KaldirilanList.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.Location = New System.Drawing.Point(524, 65)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 20)
        Me.Button4.TabIndex = 5
        Me.Button4.TabStop = False
        Me.Button4.Text = "..."
        Me.Button4.UseCompatibleTextRendering = True
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView6.Location = New System.Drawing.Point(131, 125)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView6.Size = New System.Drawing.Size(142, 29)
        Me.DataGridView6.TabIndex = 34
        Me.DataGridView6.TabStop = False
        Me.DataGridView6.Visible = False
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(78, 87)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(156, 20)
        Me.TextBox2.TabIndex = 3
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView7.Location = New System.Drawing.Point(870, 12)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.ReadOnly = True
        Me.DataGridView7.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView7.Size = New System.Drawing.Size(30, 20)
        Me.DataGridView7.TabIndex = 42
        Me.DataGridView7.TabStop = False
        Me.DataGridView7.Visible = False
        '
        'YazdirmaPaneli
        '
        Me.YazdirmaPaneli.Controls.Add(Me.Button12)
        Me.YazdirmaPaneli.Controls.Add(Me.Button16)
        Me.YazdirmaPaneli.Controls.Add(Me.Button15)
        Me.YazdirmaPaneli.Controls.Add(Me.Button14)
        Me.YazdirmaPaneli.Controls.Add(Me.ListView1)
        Me.YazdirmaPaneli.Location = New System.Drawing.Point(300, 150)
        Me.YazdirmaPaneli.Name = "YazdirmaPaneli"
        Me.YazdirmaPaneli.Size = New System.Drawing.Size(420, 300)
        Me.YazdirmaPaneli.Text = "Dizayn Seçimi"
        Me.YazdirmaPaneli.TabStop = False
        Me.YazdirmaPaneli.Visible = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(108, 268)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(96, 25)
        Me.Button16.Text = "Dizayn"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(6, 268)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(96, 25)
        Me.Button15.Text = "Önizle"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(318, 268)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(96, 25)
        Me.Button14.Text = "Kapat"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(6, 20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(408, 240)
        Me.ListView1.LargeImageList = Me.ımageList1
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ımageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PrintDocument1
        '
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Depo Seç"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(1270, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'TxtVergiDairesi
        '
        Me.TxtVergiDairesi.Location = New System.Drawing.Point(8, 20)
        Me.TxtVergiDairesi.Name = "TxtVergiDairesi"
        Me.TxtVergiDairesi.Size = New System.Drawing.Size(150, 20)
        '
        'TxtWebsite
        '
        Me.TxtWebsite.Location = New System.Drawing.Point(90, 46)
        Me.TxtWebsite.Name = "TxtWebsite"
        Me.TxtWebsite.Size = New System.Drawing.Size(150, 20)
        '
        'TxtEPosta
        '
        Me.TxtEPosta.Location = New System.Drawing.Point(90, 70)
        Me.TxtEPosta.Name = "TxtEPosta"
        Me.TxtEPosta.Size = New System.Drawing.Size(150, 20)
        '
        'TxtFax
        '
        Me.TxtFax.Location = New System.Drawing.Point(90, 94)
        Me.TxtFax.Name = "TxtFax"
        Me.TxtFax.Size = New System.Drawing.Size(150, 20)
        '
        'CheckSahisSirketi
        '
        Me.CheckSahisSirketi.Location = New System.Drawing.Point(90, 142)
        Me.CheckSahisSirketi.Name = "CheckSahisSirketi"
        Me.CheckSahisSirketi.Size = New System.Drawing.Size(150, 20)
        Me.CheckSahisSirketi.Text = "CheckSahisSirketi"
        '
        'TxtAdres
        '
        Me.TxtAdres.Location = New System.Drawing.Point(8, 166)
        Me.TxtAdres.Name = "TxtAdres"
        Me.TxtAdres.Size = New System.Drawing.Size(150, 20)
        '
        'TxtUnvan
        '
        Me.TxtUnvan.Location = New System.Drawing.Point(90, 192)
        Me.TxtUnvan.Name = "TxtUnvan"
        Me.TxtUnvan.Size = New System.Drawing.Size(150, 20)
        '
        'TxtTelefon
        '
        Me.TxtTelefon.Location = New System.Drawing.Point(90, 216)
        Me.TxtTelefon.Name = "TxtTelefon"
        Me.TxtTelefon.Size = New System.Drawing.Size(150, 20)
        '
        'TxtPostaKodu
        '
        Me.TxtPostaKodu.Location = New System.Drawing.Point(90, 240)
        Me.TxtPostaKodu.Name = "TxtPostaKodu"
        Me.TxtPostaKodu.Size = New System.Drawing.Size(150, 20)
        '
        'TxtUlke
        '
        Me.TxtUlke.Location = New System.Drawing.Point(90, 264)
        Me.TxtUlke.Name = "TxtUlke"
        Me.TxtUlke.Size = New System.Drawing.Size(150, 20)
        '
        'TxtIlce
        '
        Me.TxtIlce.Location = New System.Drawing.Point(90, 288)
        Me.TxtIlce.Name = "TxtIlce"
        Me.TxtIlce.Size = New System.Drawing.Size(150, 20)
        '
        'TxtIl
        '
        Me.TxtIl.Location = New System.Drawing.Point(90, 312)
        Me.TxtIl.Name = "TxtIl"
        Me.TxtIl.Size = New System.Drawing.Size(150, 20)
        '
        'TxtSoyad
        '
        Me.TxtSoyad.Location = New System.Drawing.Point(90, 336)
        Me.TxtSoyad.Name = "TxtSoyad"
        Me.TxtSoyad.Size = New System.Drawing.Size(150, 20)
        '
        'TxtAd
        '
        Me.TxtAd.Location = New System.Drawing.Point(340, 20)
        Me.TxtAd.Name = "TxtAd"
        Me.TxtAd.Size = New System.Drawing.Size(150, 20)
        '
        'PanelMatbu
        '
        Me.PanelMatbu.Controls.Add(Me.DateTimePicker3)
        Me.PanelMatbu.Controls.Add(Me.Label67)
        Me.PanelMatbu.Controls.Add(Me.Label74)
        Me.PanelMatbu.Controls.Add(Me.TextBox33)
        Me.PanelMatbu.Location = New System.Drawing.Point(1150, 5)
        Me.PanelMatbu.Name = "PanelMatbu"
        Me.PanelMatbu.Size = New System.Drawing.Size(215, 58)
        Me.PanelMatbu.Visible = False
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(70, 30)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(140, 21)
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(70, 3)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(140, 21)
        '
        'TxtIrsaliyeDuzenleyen
        '
        Me.TxtIrsaliyeDuzenleyen.Location = New System.Drawing.Point(1150, 86)
        Me.TxtIrsaliyeDuzenleyen.Name = "TxtIrsaliyeDuzenleyen"
        Me.TxtIrsaliyeDuzenleyen.Size = New System.Drawing.Size(215, 21)
        Me.TxtIrsaliyeDuzenleyen.Visible = False
        '
        'BtnAracBilgileri
        '
        Me.BtnAracBilgileri.Location = New System.Drawing.Point(1150, 112)
        Me.BtnAracBilgileri.Name = "BtnAracBilgileri"
        Me.BtnAracBilgileri.Size = New System.Drawing.Size(110, 40)
        Me.BtnAracBilgileri.Text = "Araç Bilgileri"
        Me.BtnAracBilgileri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.CBoxAracPlaka)
        Me.Panel4.Controls.Add(Me.Button17)
        Me.Panel4.Controls.Add(Me.TxtTasiyiciSoyad)
        Me.Panel4.Controls.Add(Me.Label75)
        Me.Panel4.Controls.Add(Me.Label77)
        Me.Panel4.Controls.Add(Me.TxtTasiyiciPersonelTCKN)
        Me.Panel4.Controls.Add(Me.Button18)
        Me.Panel4.Controls.Add(Me.Label78)
        Me.Panel4.Controls.Add(Me.Label79)
        Me.Panel4.Controls.Add(Me.TxtTasiyiciAd)
        Me.Panel4.Controls.Add(Me.Label80)
        Me.Panel4.Location = New System.Drawing.Point(450, 200)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(400, 190)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Visible = False
        '
        'CBoxAracPlaka
        '
        Me.CBoxAracPlaka.Location = New System.Drawing.Point(120, 8)
        Me.CBoxAracPlaka.Name = "CBoxAracPlaka"
        Me.CBoxAracPlaka.Size = New System.Drawing.Size(200, 21)
        '
        'TxtTasiyiciSoyad
        '
        Me.TxtTasiyiciSoyad.Location = New System.Drawing.Point(120, 92)
        Me.TxtTasiyiciSoyad.Name = "TxtTasiyiciSoyad"
        Me.TxtTasiyiciSoyad.Size = New System.Drawing.Size(200, 21)
        '
        'TxtTasiyiciPersonelTCKN
        '
        Me.TxtTasiyiciPersonelTCKN.Location = New System.Drawing.Point(120, 36)
        Me.TxtTasiyiciPersonelTCKN.Name = "TxtTasiyiciPersonelTCKN"
        Me.TxtTasiyiciPersonelTCKN.Size = New System.Drawing.Size(200, 21)
        '
        'TxtTasiyiciAd
        '
        Me.TxtTasiyiciAd.Location = New System.Drawing.Point(120, 64)
        Me.TxtTasiyiciAd.Name = "TxtTasiyiciAd"
        Me.TxtTasiyiciAd.Size = New System.Drawing.Size(200, 21)
        '
        'TxtTasiyiciVKNTCKN
        '
        Me.TxtTasiyiciVKNTCKN.Location = New System.Drawing.Point(120, 6)
        Me.TxtTasiyiciVKNTCKN.Name = "TxtTasiyiciVKNTCKN"
        Me.TxtTasiyiciVKNTCKN.Size = New System.Drawing.Size(200, 21)
        '
        'TxtTasiyiciUnvan
        '
        Me.TxtTasiyiciUnvan.Location = New System.Drawing.Point(120, 34)
        Me.TxtTasiyiciUnvan.Name = "TxtTasiyiciUnvan"
        Me.TxtTasiyiciUnvan.Size = New System.Drawing.Size(300, 21)
        '
        'eirsaliyetimer
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'TabTeslimBilgileri
        '
        Me.TabTeslimBilgileri.Controls.Add(Me.Label9)
        Me.TabTeslimBilgileri.Controls.Add(Me.TxtTeslialanadsoyad)
        Me.TabTeslimBilgileri.Location = New System.Drawing.Point(8, 20)
        Me.TabTeslimBilgileri.Name = "TabTeslimBilgileri"
        Me.TabTeslimBilgileri.Text = "Teslim Bilgileri"
        Me.TabTeslimBilgileri.UseVisualStyleBackColor = True
        '
        'TxtTeslialanadsoyad
        '
        Me.TxtTeslialanadsoyad.Location = New System.Drawing.Point(130, 6)
        Me.TxtTeslialanadsoyad.Name = "TxtTeslialanadsoyad"
        Me.TxtTeslialanadsoyad.Size = New System.Drawing.Size(250, 21)
        '
        'DtDTarih
        '
        Me.DtDTarih.Location = New System.Drawing.Point(78, 45)
        Me.DtDTarih.Name = "DtDTarih"
        Me.DtDTarih.Size = New System.Drawing.Size(156, 20)
        Me.DtDTarih.TabIndex = 1
        Me.DtDTarih.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DtDTarih.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'CBoxEtiket
        '
        Me.CBoxEtiket.FormattingEnabled = True
        Me.CBoxEtiket.Location = New System.Drawing.Point(940, 23)
        Me.CBoxEtiket.Name = "CBoxEtiket"
        Me.CBoxEtiket.Size = New System.Drawing.Size(187, 21)
        Me.CBoxEtiket.TabIndex = 36
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(10, 57)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(33, 13)
        Me.Label85.TabIndex = 4
        Me.Label85.Text = "Not 3"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(10, 80)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(33, 13)
        Me.Label81.TabIndex = 6
        Me.Label81.Text = "Not 4"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PictureBox3)
        Me.Panel5.Controls.Add(Me.Label88)
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Location = New System.Drawing.Point(885, 291)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(245, 116)
        Me.Panel5.TabIndex = 4
        Me.Panel5.Visible = False
        '
        'txtirsaliyeno
        '
        Me.txtirsaliyeno.Location = New System.Drawing.Point(92, 22)
        Me.txtirsaliyeno.Name = "txtirsaliyeno"
        Me.txtirsaliyeno.Size = New System.Drawing.Size(156, 21)
        Me.txtirsaliyeno.TabIndex = 0
        '
        'DtFSTarih
        '
        Me.DtFSTarih.Location = New System.Drawing.Point(92, 68)
        Me.DtFSTarih.Name = "DtFSTarih"
        Me.DtFSTarih.Size = New System.Drawing.Size(156, 21)
        Me.DtFSTarih.TabIndex = 59
        Me.DtFSTarih.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DtFSTarih.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'CboxParaBirimi
        '
        Me.CboxParaBirimi.FormattingEnabled = True
        Me.CboxParaBirimi.Items.AddRange(New Object() {"Yerel Para Birimi", "Euro"})
        Me.CboxParaBirimi.Location = New System.Drawing.Point(107, 16)
        Me.CboxParaBirimi.Name = "CboxParaBirimi"
        Me.CboxParaBirimi.Size = New System.Drawing.Size(124, 21)
        Me.CboxParaBirimi.TabIndex = 22
        Me.CboxParaBirimi.Text = "Yerel Para Birimi"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(372, 103)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.Size = New System.Drawing.Size(26, 37)
        Me.DataGridView4.TabIndex = 44
        Me.DataGridView4.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtToplamTevkifat)
        Me.GroupBox4.Controls.Add(Me.TextBox32)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.DataGridView10)
        Me.GroupBox4.Controls.Add(Me.DataGridView4)
        Me.GroupBox4.Controls.Add(Me.BtnIptal)
        Me.GroupBox4.Controls.Add(Me.BtnKaydet)
        Me.GroupBox4.Controls.Add(Me.RichTextBox1)
        Me.GroupBox4.Controls.Add(Me.TextBox24)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.TextBox22)
        Me.GroupBox4.Controls.Add(Me.TxtToplam)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox17)
        Me.GroupBox4.Controls.Add(Me.TextBox18)
        Me.GroupBox4.Controls.Add(Me.TextBox19)
        Me.GroupBox4.Controls.Add(Me.TextBox21)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.TextBox20)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.TxtNetTutar)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.TxtToplamIndirim)
        Me.GroupBox4.Controls.Add(Me.TxtToplamKdv)
        Me.GroupBox4.Controls.Add(Me.TxtToplamEkVergiler)
        Me.GroupBox4.Controls.Add(Me.TxtToplamMasraf)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.DataGridView9)
        Me.GroupBox4.Controls.Add(Me.TextBox26)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1101, 191)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        '
        'TxtToplamTevkifat
        '
        Me.TxtToplamTevkifat.Location = New System.Drawing.Point(611, 147)
        Me.TxtToplamTevkifat.Name = "TxtToplamTevkifat"
        Me.TxtToplamTevkifat.ReadOnly = True
        Me.TxtToplamTevkifat.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamTevkifat.TabIndex = 59
        Me.TxtToplamTevkifat.TabStop = False
        Me.TxtToplamTevkifat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtToplamTevkifat.Visible = False
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(273, 83)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(50, 20)
        Me.TextBox32.TabIndex = 48
        Me.TextBox32.TabStop = False
        Me.TextBox32.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(286, 104)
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
        Me.DataGridView10.Location = New System.Drawing.Point(404, 102)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.ReadOnly = True
        Me.DataGridView10.Size = New System.Drawing.Size(26, 37)
        Me.DataGridView10.TabIndex = 46
        Me.DataGridView10.Visible = False
        '
        'BtnIptal
        '
        Me.BtnIptal.Image = CType(resources.GetObject("BtnIptal.Image"), System.Drawing.Image)
        Me.BtnIptal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnIptal.Location = New System.Drawing.Point(119, 139)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(93, 35)
        Me.BtnIptal.TabIndex = 43
        Me.BtnIptal.Text = "Iptal"
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKaydet.Location = New System.Drawing.Point(6, 139)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(93, 35)
        Me.BtnKaydet.TabIndex = 41
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(273, 118)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(50, 21)
        Me.RichTextBox1.TabIndex = 42
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(372, 57)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(122, 20)
        Me.TextBox24.TabIndex = 38
        Me.TextBox24.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(268, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 13)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "Toplam Puan Degeri"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(749, 100)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(121, 20)
        Me.TextBox22.TabIndex = 36
        Me.TextBox22.TabStop = False
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplam
        '
        Me.TxtToplam.Location = New System.Drawing.Point(611, 100)
        Me.TxtToplam.Name = "TxtToplam"
        Me.TxtToplam.ReadOnly = True
        Me.TxtToplam.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplam.TabIndex = 35
        Me.TxtToplam.TabStop = False
        Me.TxtToplam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(508, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Toplam"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(773, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Işlem Dövizi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(627, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Yerel Para Birimi"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(749, 147)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(121, 20)
        Me.TextBox3.TabIndex = 31
        Me.TextBox3.TabStop = False
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(749, 54)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(121, 20)
        Me.TextBox17.TabIndex = 30
        Me.TextBox17.TabStop = False
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(749, 123)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(121, 20)
        Me.TextBox18.TabIndex = 29
        Me.TextBox18.TabStop = False
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(749, 77)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(121, 20)
        Me.TextBox19.TabIndex = 28
        Me.TextBox19.TabStop = False
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(749, 30)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(121, 20)
        Me.TextBox21.TabIndex = 27
        Me.TextBox21.TabStop = False
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(261, 75)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Para Birimi"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.CboxParaBirimi)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(244, 45)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Genel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Para Birimi"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(372, 34)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Size = New System.Drawing.Size(122, 20)
        Me.TextBox20.TabIndex = 23
        Me.TextBox20.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(268, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Toplam Puan Miktarı"
        '
        'TxtNetTutar
        '
        Me.TxtNetTutar.Location = New System.Drawing.Point(611, 147)
        Me.TxtNetTutar.Name = "TxtNetTutar"
        Me.TxtNetTutar.ReadOnly = True
        Me.TxtNetTutar.Size = New System.Drawing.Size(121, 20)
        Me.TxtNetTutar.TabIndex = 17
        Me.TxtNetTutar.TabStop = False
        Me.TxtNetTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(509, 150)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Net"
        '
        'TxtToplamIndirim
        '
        Me.TxtToplamIndirim.Location = New System.Drawing.Point(611, 54)
        Me.TxtToplamIndirim.Name = "TxtToplamIndirim"
        Me.TxtToplamIndirim.ReadOnly = True
        Me.TxtToplamIndirim.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamIndirim.TabIndex = 15
        Me.TxtToplamIndirim.TabStop = False
        Me.TxtToplamIndirim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamKdv
        '
        Me.TxtToplamKdv.Location = New System.Drawing.Point(611, 123)
        Me.TxtToplamKdv.Name = "TxtToplamKdv"
        Me.TxtToplamKdv.ReadOnly = True
        Me.TxtToplamKdv.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamKdv.TabIndex = 14
        Me.TxtToplamKdv.TabStop = False
        Me.TxtToplamKdv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamEkVergiler
        '
        Me.TxtToplamEkVergiler.Location = New System.Drawing.Point(611, 77)
        Me.TxtToplamEkVergiler.Name = "TxtToplamEkVergiler"
        Me.TxtToplamEkVergiler.ReadOnly = True
        Me.TxtToplamEkVergiler.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamEkVergiler.TabIndex = 13
        Me.TxtToplamEkVergiler.TabStop = False
        Me.TxtToplamEkVergiler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtToplamMasraf
        '
        Me.TxtToplamMasraf.Location = New System.Drawing.Point(611, 30)
        Me.TxtToplamMasraf.Name = "TxtToplamMasraf"
        Me.TxtToplamMasraf.ReadOnly = True
        Me.TxtToplamMasraf.Size = New System.Drawing.Size(121, 20)
        Me.TxtToplamMasraf.TabIndex = 12
        Me.TxtToplamMasraf.TabStop = False
        Me.TxtToplamMasraf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(507, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Toplam Ek Vergiler"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(508, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Toplam Kdv"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(507, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Toplam Indirim"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(507, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Toplam Masraf"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(509, 150)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(84, 13)
        Me.Label66.TabIndex = 58
        Me.Label66.Text = "Toplam Tevkifat"
        Me.Label66.Visible = False
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(158, 113)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 30)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "   &Kapat"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridKalemler)
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Panel2MinSize = 200
        Me.SplitContainer3.Size = New System.Drawing.Size(1101, 354)
        Me.SplitContainer3.SplitterDistance = 159
        Me.SplitContainer3.TabIndex = 0
        '
        'DataGridKalemler
        '
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tur, Me.NetTutar, Me.Birim_Puan, Me.Birim_Deger, Me.Barkod_Kodu, Me.Stok_Kodu, Me.Stok_Adi, Me.Miktar, Me.Birim, Me.Birim_Fiyat, Me.Birim_Fiyat2, Me.Kdv_D_H, Me.Dovizli_Birim_Fiyat, Me.Doviz_Turu, Me.Indirim, Me.Kdv, Me.Vergi_Kodu, Me.Vergi_Orani, Me.Tutar, Me.ReasonCode, Me.Doviz_Tutari, Me.Kdv_Tutari, Me.Vergi_Tutari, Me.Ozel_Hareket_No, Me.Teslimat_No, Me.Cikis_Izleme_No, Me.Siparis_Fis_No, Me.Siparis_Tarihi, Me.Odeme_Sekli, Me.Depo_Kodu, Me.Depo_Adi, Me.Puan, Me.Puan_Degeri, Me.Primary})
        Me.DataGridKalemler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        Me.DataGridKalemler.Size = New System.Drawing.Size(1101, 159)
        Me.DataGridKalemler.TabIndex = 51
        '
        'Tur
        '
        Me.Tur.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Tur.HeaderText = "Tur"
        Me.Tur.Items.AddRange(New Object() {"Malzeme", "Indirim", "Hizmet", "Sabit Kıymet", "Depozito", "Masraf"})
        Me.Tur.Name = "Tur"
        Me.Tur.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tur.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NetTutar
        '
        Me.NetTutar.DefaultCellStyle = DataGridViewCellStyle17
        Me.NetTutar.HeaderText = "Net Tutar"
        Me.NetTutar.Name = "NetTutar"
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
        'Miktar
        '
        Me.Miktar.DefaultCellStyle = DataGridViewCellStyle18
        Me.Miktar.HeaderText = "Miktar"
        Me.Miktar.Name = "Miktar"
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
        Me.Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle19
        Me.Birim_Fiyat.HeaderText = "Birim Fiyat"
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Visible = False
        '
        'Birim_Fiyat2
        '
        Me.Birim_Fiyat2.DefaultCellStyle = DataGridViewCellStyle20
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
        Me.Dovizli_Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle21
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
        Me.Indirim.DefaultCellStyle = DataGridViewCellStyle22
        Me.Indirim.HeaderText = "Indirim(%)"
        Me.Indirim.Name = "Indirim"
        '
        'Kdv
        '
        Me.Kdv.DefaultCellStyle = DataGridViewCellStyle23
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
        'Tutar
        '
        Me.Tutar.DefaultCellStyle = DataGridViewCellStyle24
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'ReasonCode
        '
        Me.ReasonCode.HeaderText = "ReasonCode"
        Me.ReasonCode.Name = "ReasonCode"
        '
        'Doviz_Tutari
        '
        Me.Doviz_Tutari.DefaultCellStyle = DataGridViewCellStyle16
        Me.Doviz_Tutari.HeaderText = "Doviz Tutarı"
        Me.Doviz_Tutari.Name = "Doviz_Tutari"
        '
        'Kdv_Tutari
        '
        Me.Kdv_Tutari.DefaultCellStyle = DataGridViewCellStyle16
        Me.Kdv_Tutari.HeaderText = "Kdv Tutarı"
        Me.Kdv_Tutari.Name = "Kdv_Tutari"
        '
        'Vergi_Tutari
        '
        Me.Vergi_Tutari.DefaultCellStyle = DataGridViewCellStyle16
        Me.Vergi_Tutari.HeaderText = "Vergi Tutarı"
        Me.Vergi_Tutari.Name = "Vergi_Tutari"
        '
        'Ozel_Hareket_No
        '
        Me.Ozel_Hareket_No.HeaderText = "Ozel Hareket No"
        Me.Ozel_Hareket_No.Name = "Ozel_Hareket_No"
        '
        'Teslimat_No
        '
        Me.Teslimat_No.HeaderText = "Teslimat No"
        Me.Teslimat_No.Name = "Teslimat_No"
        '
        'Cikis_Izleme_No
        '
        Me.Cikis_Izleme_No.HeaderText = "Cıkıs Izleme No"
        Me.Cikis_Izleme_No.Name = "Cikis_Izleme_No"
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
        'Odeme_Sekli
        '
        Me.Odeme_Sekli.HeaderText = "Odeme Sekli"
        Me.Odeme_Sekli.Name = "Odeme_Sekli"
        '
        'Depo_Kodu
        '
        Me.Depo_Kodu.HeaderText = "Depo Kodu"
        Me.Depo_Kodu.Name = "Depo_Kodu"
        '
        'Depo_Adi
        '
        Me.Depo_Adi.HeaderText = "Depo Adı"
        Me.Depo_Adi.Name = "Depo_Adi"
        '
        'Puan
        '
        Me.Puan.DefaultCellStyle = DataGridViewCellStyle25
        Me.Puan.HeaderText = "Puan"
        Me.Puan.Name = "Puan"
        '
        'Puan_Degeri
        '
        Me.Puan_Degeri.DefaultCellStyle = DataGridViewCellStyle26
        Me.Puan_Degeri.HeaderText = "Puan Degeri"
        Me.Puan_Degeri.Name = "Puan_Degeri"
        '
        'Primary
        '
        Me.Primary.HeaderText = "Primary"
        Me.Primary.Name = "Primary"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Label71)
        Me.Panel3.Controls.Add(Me.TextBox64)
        Me.Panel3.Controls.Add(Me.Label70)
        Me.Panel3.Controls.Add(Me.Label69)
        Me.Panel3.Controls.Add(Me.TextBox63)
        Me.Panel3.Controls.Add(Me.TextBox62)
        Me.Panel3.Controls.Add(Me.Label68)
        Me.Panel3.Controls.Add(Me.TextBox5)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(228, 238)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 150)
        Me.Panel3.TabIndex = 60
        Me.Panel3.Visible = False
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button20.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button20.Location = New System.Drawing.Point(201, 92)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(26, 20)
        Me.Button20.TabIndex = 26
        Me.Button20.Text = "..."
        Me.Button20.UseCompatibleTextRendering = True
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(12, 72)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 13)
        Me.Label71.TabIndex = 22
        Me.Label71.Text = "Depo Kodu"
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(73, 92)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(122, 20)
        Me.TextBox64.TabIndex = 25
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(12, 51)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(36, 13)
        Me.Label70.TabIndex = 8
        Me.Label70.Text = "Miktar"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(12, 29)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 13)
        Me.Label69.TabIndex = 8
        Me.Label69.Text = "Barkod"
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(73, 48)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(61, 20)
        Me.TextBox63.TabIndex = 7
        Me.TextBox63.Text = "1"
        Me.TextBox63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(73, 26)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(122, 20)
        Me.TextBox62.TabIndex = 7
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(69, 8)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(66, 13)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "Barkod Girisi"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(73, 70)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(122, 20)
        Me.TextBox5.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Depo Adı"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(238, 55)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 13)
        Me.Label32.TabIndex = 47
        Me.Label32.Text = "Seçilen Kolonlar"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(12, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 13)
        Me.Label33.TabIndex = 46
        Me.Label33.Text = "Kaldırılan Kolonlar"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label34.Location = New System.Drawing.Point(153, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(87, 16)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Kolon Ayarları"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(83, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(222, 13)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "Lütfen Listelemek İstediğiniz Kolonları Seçiniz."
        '
        'DtTasimaTarihi
        '
        Me.DtTasimaTarihi.Location = New System.Drawing.Point(120, 62)
        Me.DtTasimaTarihi.Name = "DtTasimaTarihi"
        Me.DtTasimaTarihi.Size = New System.Drawing.Size(200, 21)
        Me.DtTasimaTarihi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(8, 10)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(90, 13)
        Me.Label84.Text = "Taşıyıcı VKN/TCKN"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(326, 5)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(30, 23)
        Me.Button19.Text = "..."
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(8, 38)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(90, 13)
        Me.Label83.Text = "Taşıyıcı Ünvanı"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(8, 66)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(90, 13)
        Me.Label82.Text = "Taşıma Tarihi"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(1150, 70)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(70, 13)
        Me.Label76.Text = "Düzenleyen"
        Me.Label76.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(3, 6)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(55, 13)
        Me.Label67.Text = "Matbu No"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(3, 33)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(60, 13)
        Me.Label74.Text = "Matbu Tarihi"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(868, 23)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(40, 13)
        Me.Label72.Text = "Etiket"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(868, 47)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 13)
        Me.Label73.Text = "Senaryo"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtVergiDairesi)
        Me.GroupBox1.Controls.Add(Me.TxtWebsite)
        Me.GroupBox1.Controls.Add(Me.TxtEPosta)
        Me.GroupBox1.Controls.Add(Me.TxtFax)
        Me.GroupBox1.Controls.Add(Me.CheckSahisSirketi)
        Me.GroupBox1.Controls.Add(Me.TxtAdres)
        Me.GroupBox1.Controls.Add(Me.TxtUnvan)
        Me.GroupBox1.Controls.Add(Me.TxtTelefon)
        Me.GroupBox1.Controls.Add(Me.TxtPostaKodu)
        Me.GroupBox1.Controls.Add(Me.TxtUlke)
        Me.GroupBox1.Controls.Add(Me.TxtIlce)
        Me.GroupBox1.Controls.Add(Me.TxtIl)
        Me.GroupBox1.Controls.Add(Me.TxtSoyad)
        Me.GroupBox1.Controls.Add(Me.TxtAd)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.TxtVdNo)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Controls.Add(Me.Label64)
        Me.GroupBox1.Controls.Add(Me.Label65)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 200)
        Me.GroupBox1.Text = "Cari Bilgileri"
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "VergiDairesi"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Website"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 23)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "EPosta"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Fax"
        '
        'TxtVdNo
        '
        Me.TxtVdNo.Location = New System.Drawing.Point(90, 20)
        Me.TxtVdNo.Name = "TxtVdNo"
        Me.TxtVdNo.Size = New System.Drawing.Size(150, 20)
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 47)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "VdNo"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 47)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Adres"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 47)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Unvan"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(8, 47)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Telefon"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(8, 47)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "PostaKodu"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 47)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Ulke"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(8, 47)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "Ilce"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(8, 47)
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Il"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 47)
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "Soyad"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 47)
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Ad"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(6, 125)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(95, 20)
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 110)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.Text = "Tevkifat"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(300, 150)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(90, 28)
        Me.Button18.Text = "Tamam"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(8, 68)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(40, 13)
        Me.Label78.Text = "Şoför Adı"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(8, 40)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(80, 13)
        Me.Label79.Text = "Şoför TCKN"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(8, 124)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(200, 13)
        Me.Label75.Text = ""
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(8, 96)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(50, 13)
        Me.Label77.Text = "Şoför Soyadı"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(326, 35)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(30, 23)
        Me.Button17.Text = "..."
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(8, 12)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(40, 13)
        Me.Label80.Text = "Plaka"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(210, 268)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(96, 25)
        Me.Button12.Text = "Yazdır"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.Text = "Teslim Alan Ad Soyad"
        '
        'FrmVerilenIadeIrsaliyesi
        '
        Me.Controls.Add(Me.YazdirmaPaneli)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.PanelKolon)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKolon.ResumeLayout(False)
        Me.PanelKolon.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

        Me.DataGridKalemler.AllowUserToAddRows = True
    End Sub

End Class
