Partial Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVerilenIadeFaturasi))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Groupefatura = New System.Windows.Forms.GroupBox()
        Me.txtETTN = New System.Windows.Forms.TextBox()
        Me.ContextMenuNumara = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NumaraVerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lblettn = New System.Windows.Forms.Label()
        Me.ComboEtiket = New System.Windows.Forms.ComboBox()
        Me.CBoxSenaryo = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Checkirsaliyeyerinegecer = New System.Windows.Forms.CheckBox()
        Me.CBoxGonderimTipi = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtIrsaliyeTarihi = New System.Windows.Forms.DateTimePicker()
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
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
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
        Me.ReasonCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Fis_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Tarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan_Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Primary = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SplitContainerToplamlar = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.TabIadeFatura = New System.Windows.Forms.TabPage()
        Me.DataGridIadeFaturalar = New System.Windows.Forms.DataGridView()
        Me.IadeFaturaNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IadeFaturaTarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolButtonEkle = New System.Windows.Forms.ToolStripButton()
        Me.ToolButtonSil = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtNot4 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtNot3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtNot2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtNot1 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DataGridView13 = New System.Windows.Forms.DataGridView()
        Me.Ad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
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
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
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
        Me.PanelKolon = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.BtnKolonIptal = New System.Windows.Forms.Button()
        Me.BtnKolonKaydet = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LinkLblHepsinicikart = New System.Windows.Forms.LinkLabel()
        Me.LinkLblHepsiniEkle = New System.Windows.Forms.LinkLabel()
        Me.LinkLblCikart = New System.Windows.Forms.LinkLabel()
        Me.LinkLblEkle = New System.Windows.Forms.LinkLabel()
        Me.SecilenList = New System.Windows.Forms.ListBox()
        Me.KaldirilanList = New System.Windows.Forms.ListBox()
        Me.SplitContainer0 = New System.Windows.Forms.SplitContainer()
        Me.SfBtnKapat = New System.Windows.Forms.Button()
        Me.SfBtnKaydet = New System.Windows.Forms.Button()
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
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainerToplamlar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerToplamlar.Panel1.SuspendLayout()
        Me.SplitContainerToplamlar.Panel2.SuspendLayout()
        Me.SplitContainerToplamlar.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIadeFatura.SuspendLayout()
        CType(Me.DataGridIadeFaturalar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.TabOzelMatrah.SuspendLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.PanelKolon.SuspendLayout()
        CType(Me.SplitContainer0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer0.Panel1.SuspendLayout()
        Me.SplitContainer0.Panel2.SuspendLayout()
        Me.SplitContainer0.SuspendLayout()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1163, 707)
        Me.SplitContainer1.SplitterDistance = 531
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
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridKalemler)
        Me.SplitContainer2.Size = New System.Drawing.Size(1163, 531)
        Me.SplitContainer2.SplitterDistance = 190
        Me.SplitContainer2.TabIndex = 52
        '
        'Groupefatura
        '
        Me.Groupefatura.Controls.Add(Me.txtETTN)
        Me.Groupefatura.Controls.Add(Me.Lblettn)
        Me.Groupefatura.Controls.Add(Me.ComboEtiket)
        Me.Groupefatura.Controls.Add(Me.CBoxSenaryo)
        Me.Groupefatura.Controls.Add(Me.Label50)
        Me.Groupefatura.Controls.Add(Me.Label12)
        Me.Groupefatura.Controls.Add(Me.Checkirsaliyeyerinegecer)
        Me.Groupefatura.Controls.Add(Me.CBoxGonderimTipi)
        Me.Groupefatura.Controls.Add(Me.Label57)
        Me.Groupefatura.Location = New System.Drawing.Point(861, 6)
        Me.Groupefatura.Name = "Groupefatura"
        Me.Groupefatura.Size = New System.Drawing.Size(273, 162)
        Me.Groupefatura.TabIndex = 57
        Me.Groupefatura.TabStop = False
        Me.Groupefatura.Text = "E-Fatura/E-Arşiv Bilgileri"
        Me.Groupefatura.Visible = False
        '
        'txtETTN
        '
        Me.txtETTN.ContextMenuStrip = Me.ContextMenuNumara
        Me.txtETTN.Location = New System.Drawing.Point(79, 112)
        Me.txtETTN.Name = "txtETTN"
        Me.txtETTN.Size = New System.Drawing.Size(187, 20)
        Me.txtETTN.TabIndex = 40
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
        'Lblettn
        '
        Me.Lblettn.AutoSize = True
        Me.Lblettn.Location = New System.Drawing.Point(8, 116)
        Me.Lblettn.Name = "Lblettn"
        Me.Lblettn.Size = New System.Drawing.Size(36, 13)
        Me.Lblettn.TabIndex = 39
        Me.Lblettn.Text = "ETTN"
        '
        'ComboEtiket
        '
        Me.ComboEtiket.FormattingEnabled = True
        Me.ComboEtiket.Location = New System.Drawing.Point(79, 17)
        Me.ComboEtiket.Name = "ComboEtiket"
        Me.ComboEtiket.Size = New System.Drawing.Size(187, 21)
        Me.ComboEtiket.TabIndex = 36
        '
        'CBoxSenaryo
        '
        Me.CBoxSenaryo.FormattingEnabled = True
        Me.CBoxSenaryo.Location = New System.Drawing.Point(79, 41)
        Me.CBoxSenaryo.Name = "CBoxSenaryo"
        Me.CBoxSenaryo.Size = New System.Drawing.Size(187, 21)
        Me.CBoxSenaryo.TabIndex = 10
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(9, 43)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(46, 13)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "Senaryo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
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
        Me.Checkirsaliyeyerinegecer.Location = New System.Drawing.Point(79, 92)
        Me.Checkirsaliyeyerinegecer.Name = "Checkirsaliyeyerinegecer"
        Me.Checkirsaliyeyerinegecer.Size = New System.Drawing.Size(140, 17)
        Me.Checkirsaliyeyerinegecer.TabIndex = 34
        Me.Checkirsaliyeyerinegecer.Text = "Irsaliye Yerine Gecer Mi "
        Me.Checkirsaliyeyerinegecer.UseVisualStyleBackColor = True
        '
        'CBoxGonderimTipi
        '
        Me.CBoxGonderimTipi.FormattingEnabled = True
        Me.CBoxGonderimTipi.Items.AddRange(New Object() {"KAGIT", "ELEKTRONIK"})
        Me.CBoxGonderimTipi.Location = New System.Drawing.Point(79, 65)
        Me.CBoxGonderimTipi.Name = "CBoxGonderimTipi"
        Me.CBoxGonderimTipi.Size = New System.Drawing.Size(187, 21)
        Me.CBoxGonderimTipi.TabIndex = 12
        Me.CBoxGonderimTipi.Text = "KAGIT"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(9, 66)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(72, 13)
        Me.Label57.TabIndex = 11
        Me.Label57.Text = "Gonderim Tipi"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtIrsaliyeTarihi)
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
        Me.GroupBox1.Size = New System.Drawing.Size(244, 163)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fatura Bilgileri"
        '
        'DtIrsaliyeTarihi
        '
        Me.DtIrsaliyeTarihi.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DtIrsaliyeTarihi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtIrsaliyeTarihi.Location = New System.Drawing.Point(75, 63)
        Me.DtIrsaliyeTarihi.Name = "DtIrsaliyeTarihi"
        Me.DtIrsaliyeTarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtIrsaliyeTarihi.TabIndex = 65
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 67)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 13)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "Irsaliye Tarihi"
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(75, 132)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(156, 20)
        Me.TxtIslemNo.TabIndex = 56
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(7, 135)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(48, 13)
        Me.Label73.TabIndex = 55
        Me.Label73.Text = "Islem No"
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"IADE", "ISTISNA", "TEVKIFAT", "OZELMATRAH", "IHRACKAYITLI"})
        Me.ComboBox6.Location = New System.Drawing.Point(75, 109)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox6.TabIndex = 50
        Me.ComboBox6.Text = "IADE"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(7, 113)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(57, 13)
        Me.Label62.TabIndex = 49
        Me.Label62.Text = "Fatura Tipi"
        '
        'DtFaturaTarihi
        '
        Me.DtFaturaTarihi.Location = New System.Drawing.Point(75, 40)
        Me.DtFaturaTarihi.Name = "DtFaturaTarihi"
        Me.DtFaturaTarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtFaturaTarihi.TabIndex = 1
        '
        'TxtDuzSaati
        '
        Me.TxtDuzSaati.Location = New System.Drawing.Point(75, 86)
        Me.TxtDuzSaati.Name = "TxtDuzSaati"
        Me.TxtDuzSaati.Size = New System.Drawing.Size(156, 20)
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
        Me.txtfaturano.Location = New System.Drawing.Point(75, 17)
        Me.txtfaturano.Name = "txtfaturano"
        Me.txtfaturano.Size = New System.Drawing.Size(156, 20)
        Me.txtfaturano.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Düz. Saati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Düz. Tarihi"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fatura No"
        '
        'GroupBox3
        '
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
        Me.GroupBox3.Location = New System.Drawing.Point(575, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 163)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Diger Bilgiler"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView4.Location = New System.Drawing.Point(256, 131)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView4.Size = New System.Drawing.Size(28, 26)
        Me.DataGridView4.TabIndex = 39
        Me.DataGridView4.TabStop = False
        Me.DataGridView4.Visible = False
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button19.Location = New System.Drawing.Point(243, 38)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(26, 20)
        Me.Button19.TabIndex = 37
        Me.Button19.TabStop = False
        Me.Button19.Text = "..."
        Me.Button19.UseCompatibleTextRendering = True
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button6.Location = New System.Drawing.Point(243, 15)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 20)
        Me.Button6.TabIndex = 37
        Me.Button6.TabStop = False
        Me.Button6.Text = "..."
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
        Me.CBoxKasa.Location = New System.Drawing.Point(81, 58)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.Size = New System.Drawing.Size(124, 21)
        Me.CBoxKasa.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Para Birimi"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(81, 37)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(160, 20)
        Me.TextBox25.TabIndex = 36
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(81, 15)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(160, 20)
        Me.TextBox8.TabIndex = 36
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(10, 61)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(31, 13)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "Kasa"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 13)
        Me.Label65.TabIndex = 35
        Me.Label65.Text = "Otv Muafiyet "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "KDV Muafiyet "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView4)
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
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(253, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 163)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cari Hesap Bilgileri"
        '
        'TxtVdNo
        '
        Me.TxtVdNo.Location = New System.Drawing.Point(96, 137)
        Me.TxtVdNo.Name = "TxtVdNo"
        Me.TxtVdNo.Size = New System.Drawing.Size(74, 20)
        Me.TxtVdNo.TabIndex = 1
        Me.TxtVdNo.TabStop = False
        Me.TxtVdNo.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "VDNO"
        Me.Label32.Visible = False
        '
        'CBoxDepo
        '
        Me.CBoxDepo.FormattingEnabled = True
        Me.CBoxDepo.Location = New System.Drawing.Point(110, 104)
        Me.CBoxDepo.Name = "CBoxDepo"
        Me.CBoxDepo.Size = New System.Drawing.Size(187, 21)
        Me.CBoxDepo.TabIndex = 40
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 107)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(33, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Depo"
        '
        'Picturefatura
        '
        Me.Picturefatura.Image = My.Resources.Resources.efat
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.CboxPlasiyer.Location = New System.Drawing.Point(110, 81)
        Me.CboxPlasiyer.Name = "CboxPlasiyer"
        Me.CboxPlasiyer.Size = New System.Drawing.Size(187, 21)
        Me.CboxPlasiyer.TabIndex = 38
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle7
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
        Me.Button2.Location = New System.Drawing.Point(271, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 20)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "..."
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle9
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
        Me.Button1.Location = New System.Drawing.Point(271, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "..."
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtcariadi
        '
        Me.txtcariadi.Location = New System.Drawing.Point(110, 36)
        Me.txtcariadi.Name = "txtcariadi"
        Me.txtcariadi.Size = New System.Drawing.Size(156, 20)
        Me.txtcariadi.TabIndex = 6
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(110, 59)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(187, 20)
        Me.TextBox4.TabIndex = 10
        '
        'txtcarikod
        '
        Me.txtcarikod.Location = New System.Drawing.Point(110, 13)
        Me.txtcarikod.Name = "txtcarikod"
        Me.txtcarikod.Size = New System.Drawing.Size(156, 20)
        Me.txtcarikod.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Plasiyer Adı"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Ticari Işlem Grubu"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Cari Adı"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Cari Kodu"
        '
        'DataGridKalemler
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridKalemler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tur, Me.NetTutar, Me.Birim_Puan, Me.Birim_Deger, Me.Barkod_Kodu, Me.Stok_Kodu, Me.Stok_Adi, Me.Miktar, Me.Birim, Me.Birim_Fiyat, Me.Birim_Fiyat2, Me.Kdv_D_H, Me.Dovizli_Birim_Fiyat, Me.Doviz_Turu, Me.Indirim, Me.Kdv, Me.Vergi_Kodu, Me.Vergi_Orani, Me.ReasonCode, Me.Tutar, Me.Doviz_Tutari, Me.Kdv_Tutari, Me.Vergi_Tutari, Me.Siparis_Fis_No, Me.Siparis_Tarihi, Me.Puan, Me.Puan_Degeri, Me.Primary})
        For Each kolon As String In {"Ozel_Hareket_No", "Teslimat_No", "Cikis_Izleme_No", "Odeme_Sekli", "Depo_Kodu", "Depo_Adi"} : Me.DataGridKalemler.Columns.Add(kolon, kolon) : Next
        Me.DataGridKalemler.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        Me.DataGridKalemler.RowHeadersWidth = 23
        Me.DataGridKalemler.Size = New System.Drawing.Size(1163, 337)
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
        'NetTutar
        '
        DataGridViewCellStyle11.Format = "N2"
        Me.NetTutar.DefaultCellStyle = DataGridViewCellStyle11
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle12
        Me.Birim_Fiyat.HeaderText = "Birim Fiyat GİZLİ"
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Visible = False
        '
        'Birim_Fiyat2
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Birim_Fiyat2.DefaultCellStyle = DataGridViewCellStyle13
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Dovizli_Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle14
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tutar.DefaultCellStyle = DataGridViewCellStyle15
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'Doviz_Tutari
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Doviz_Tutari.DefaultCellStyle = DataGridViewCellStyle16
        Me.Doviz_Tutari.HeaderText = "Doviz Tutarı"
        Me.Doviz_Tutari.Name = "Doviz_Tutari"
        '
        'Kdv_Tutari
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kdv_Tutari.DefaultCellStyle = DataGridViewCellStyle17
        Me.Kdv_Tutari.HeaderText = "Kdv Tutarı"
        Me.Kdv_Tutari.Name = "Kdv_Tutari"
        '
        'Vergi_Tutari
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Vergi_Tutari.DefaultCellStyle = DataGridViewCellStyle18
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.CariKartaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator2, Me.StokKartınaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator3, Me.CariKartaAitTekliflerToolStripMenuItem, Me.ToolStripSeparator4, Me.StokKartınaAitTumTekliflerToolStripMenuItem, Me.ToolStripSeparator5, Me.BarkodGirisiToolStripMenuItem, Me.ToolStripSeparator6, Me.MenuItemStokKartiDuzenle})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 194)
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
        Me.MenuItemStokKartiDuzenle.Name = "MenuItemStokKartiDuzenle"
        Me.MenuItemStokKartiDuzenle.Size = New System.Drawing.Size(239, 22)
        Me.MenuItemStokKartiDuzenle.Text = "Stok Kartı Düzenle"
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
        Me.SplitContainerToplamlar.Size = New System.Drawing.Size(1163, 172)
        Me.SplitContainerToplamlar.SplitterDistance = 743
        Me.SplitContainerToplamlar.TabIndex = 38
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabIadeFatura)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabOzelMatrah)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(743, 172)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RadioButton1)
        Me.TabPage3.Controls.Add(Me.RadioButton2)
        Me.TabPage3.Controls.Add(Me.DataGridView12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(735, 143)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Hareketler"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(5, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(174, 17)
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
        Me.RadioButton2.Size = New System.Drawing.Size(138, 17)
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
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView12.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.RowHeadersWidth = 23
        Me.DataGridView12.Size = New System.Drawing.Size(729, 137)
        Me.DataGridView12.TabIndex = 0
        '
        'TabIadeFatura
        '
        Me.TabIadeFatura.Controls.Add(Me.DataGridIadeFaturalar)
        Me.TabIadeFatura.Controls.Add(Me.BindingNavigator2)
        Me.TabIadeFatura.Location = New System.Drawing.Point(4, 25)
        Me.TabIadeFatura.Name = "TabIadeFatura"
        Me.TabIadeFatura.Size = New System.Drawing.Size(735, 143)
        Me.TabIadeFatura.TabIndex = 9
        Me.TabIadeFatura.Text = "Iade Fatura Bilgileri"
        Me.TabIadeFatura.UseVisualStyleBackColor = True
        '
        'DataGridIadeFaturalar
        '
        Me.DataGridIadeFaturalar.AllowUserToAddRows = False
        Me.DataGridIadeFaturalar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridIadeFaturalar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IadeFaturaNo, Me.IadeFaturaTarihi})
        Me.DataGridIadeFaturalar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridIadeFaturalar.Location = New System.Drawing.Point(0, 25)
        Me.DataGridIadeFaturalar.Name = "DataGridIadeFaturalar"
        Me.DataGridIadeFaturalar.Size = New System.Drawing.Size(735, 118)
        Me.DataGridIadeFaturalar.TabIndex = 5
        '
        'IadeFaturaNo
        '
        Me.IadeFaturaNo.HeaderText = "Fatura No"
        Me.IadeFaturaNo.Name = "IadeFaturaNo"
        Me.IadeFaturaNo.Width = 250
        '
        'IadeFaturaTarihi
        '
        Me.IadeFaturaTarihi.HeaderText = "Tarih"
        Me.IadeFaturaTarihi.Name = "IadeFaturaTarihi"
        Me.IadeFaturaTarihi.Width = 300
        '
        'BindingNavigator2
        '
        Me.BindingNavigator2.AddNewItem = Nothing
        Me.BindingNavigator2.CountItem = Nothing
        Me.BindingNavigator2.DeleteItem = Nothing
        Me.BindingNavigator2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButtonEkle, Me.ToolButtonSil})
        Me.BindingNavigator2.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator2.MoveFirstItem = Nothing
        Me.BindingNavigator2.MoveLastItem = Nothing
        Me.BindingNavigator2.MoveNextItem = Nothing
        Me.BindingNavigator2.MovePreviousItem = Nothing
        Me.BindingNavigator2.Name = "BindingNavigator2"
        Me.BindingNavigator2.PositionItem = Nothing
        Me.BindingNavigator2.Size = New System.Drawing.Size(735, 25)
        Me.BindingNavigator2.TabIndex = 4
        Me.BindingNavigator2.Text = "BindingNavigator2"
        '
        'ToolButtonEkle
        '
        Me.ToolButtonEkle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonEkle.Image = CType(resources.GetObject("ToolButtonEkle.Image"), System.Drawing.Image)
        Me.ToolButtonEkle.Name = "ToolButtonEkle"
        Me.ToolButtonEkle.RightToLeftAutoMirrorImage = True
        Me.ToolButtonEkle.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonEkle.Text = "Resmi Bilgi Ekle"
        '
        'ToolButtonSil
        '
        Me.ToolButtonSil.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButtonSil.Image = CType(resources.GetObject("ToolButtonSil.Image"), System.Drawing.Image)
        Me.ToolButtonSil.Name = "ToolButtonSil"
        Me.ToolButtonSil.RightToLeftAutoMirrorImage = True
        Me.ToolButtonSil.Size = New System.Drawing.Size(23, 22)
        Me.ToolButtonSil.Text = "Resmi Bilgi Sil"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(735, 143)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diger Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox31)
        Me.GroupBox10.Location = New System.Drawing.Point(9, 78)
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
        Me.TextBox31.Size = New System.Drawing.Size(222, 20)
        Me.TextBox31.TabIndex = 3
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button11)
        Me.GroupBox8.Controls.Add(Me.TextBox28)
        Me.GroupBox8.Controls.Add(Me.TextBox27)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 6)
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
        Me.TextBox28.Size = New System.Drawing.Size(167, 20)
        Me.TextBox28.TabIndex = 4
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(59, 18)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(83, 20)
        Me.TextBox27.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Cari Adi"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Cari Kod"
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
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(735, 143)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Notlar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TxtNot4
        '
        Me.TxtNot4.Location = New System.Drawing.Point(45, 76)
        Me.TxtNot4.Name = "TxtNot4"
        Me.TxtNot4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot4.Size = New System.Drawing.Size(456, 20)
        Me.TxtNot4.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(33, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Not 4"
        '
        'TxtNot3
        '
        Me.TxtNot3.Location = New System.Drawing.Point(45, 53)
        Me.TxtNot3.Name = "TxtNot3"
        Me.TxtNot3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot3.Size = New System.Drawing.Size(456, 20)
        Me.TxtNot3.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 57)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Not 3"
        '
        'TxtNot2
        '
        Me.TxtNot2.Location = New System.Drawing.Point(45, 30)
        Me.TxtNot2.Name = "TxtNot2"
        Me.TxtNot2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot2.Size = New System.Drawing.Size(456, 20)
        Me.TxtNot2.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 34)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(33, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Not 2"
        '
        'TxtNot1
        '
        Me.TxtNot1.Location = New System.Drawing.Point(45, 7)
        Me.TxtNot1.Name = "TxtNot1"
        Me.TxtNot1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNot1.Size = New System.Drawing.Size(456, 20)
        Me.TxtNot1.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 11)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Not 1"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.DataGridView13)
        Me.TabPage6.Controls.Add(Me.BindingNavigator1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(735, 143)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Resmi Bilgiler"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DataGridView13
        '
        Me.DataGridView13.AllowUserToAddRows = False
        Me.DataGridView13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView13.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ad, Me.Degeri})
        Me.DataGridView13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView13.Location = New System.Drawing.Point(3, 28)
        Me.DataGridView13.Name = "DataGridView13"
        Me.DataGridView13.Size = New System.Drawing.Size(729, 112)
        Me.DataGridView13.TabIndex = 1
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
        Me.BindingNavigator1.Size = New System.Drawing.Size(729, 25)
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
        Me.TabOzelMatrah.Location = New System.Drawing.Point(4, 25)
        Me.TabOzelMatrah.Name = "TabOzelMatrah"
        Me.TabOzelMatrah.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOzelMatrah.Size = New System.Drawing.Size(735, 143)
        Me.TabOzelMatrah.TabIndex = 11
        Me.TabOzelMatrah.Text = "Özel Matrah"
        Me.TabOzelMatrah.UseVisualStyleBackColor = True
        '
        'txtomkodu
        '
        Me.txtomkodu.Location = New System.Drawing.Point(80, 82)
        Me.txtomkodu.Name = "txtomkodu"
        Me.txtomkodu.Size = New System.Drawing.Size(163, 20)
        Me.txtomkodu.TabIndex = 44
        '
        'txtvergitutari
        '
        Me.txtvergitutari.Location = New System.Drawing.Point(80, 59)
        Me.txtvergitutari.Name = "txtvergitutari"
        Me.txtvergitutari.Size = New System.Drawing.Size(121, 20)
        Me.txtvergitutari.TabIndex = 43
        Me.txtvergitutari.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Özel Matrah"
        '
        'txtyuzde
        '
        Me.txtyuzde.Location = New System.Drawing.Point(80, 36)
        Me.txtyuzde.Name = "txtyuzde"
        Me.txtyuzde.Size = New System.Drawing.Size(121, 20)
        Me.txtyuzde.TabIndex = 42
        Me.txtyuzde.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(9, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Yüzde"
        '
        'txtozelmatrah
        '
        Me.txtozelmatrah.Location = New System.Drawing.Point(80, 13)
        Me.txtozelmatrah.Name = "txtozelmatrah"
        Me.txtozelmatrah.Size = New System.Drawing.Size(121, 20)
        Me.txtozelmatrah.TabIndex = 41
        Me.txtozelmatrah.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "Vergi Tutarı"
        '
        'BtnOzelMatrah
        '
        Me.BtnOzelMatrah.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BtnOzelMatrah.ForeColor = System.Drawing.Color.DarkBlue
        Me.BtnOzelMatrah.Location = New System.Drawing.Point(249, 82)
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
        Me.Label34.Size = New System.Drawing.Size(76, 13)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Ö.M. Muafiyet "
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
        Me.Label66.Location = New System.Drawing.Point(5, 128)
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
        Me.Label14.Location = New System.Drawing.Point(4, 107)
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
        Me.Label17.Location = New System.Drawing.Point(5, 125)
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
        Me.Label22.Location = New System.Drawing.Point(4, 85)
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
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(818, 2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(50, 21)
        Me.RichTextBox1.TabIndex = 42
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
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
        'PanelKolon
        '
        Me.PanelKolon.Controls.Add(Me.Label49)
        Me.PanelKolon.Controls.Add(Me.Label48)
        Me.PanelKolon.Controls.Add(Me.BtnKolonIptal)
        Me.PanelKolon.Controls.Add(Me.BtnKolonKaydet)
        Me.PanelKolon.Controls.Add(Me.Label47)
        Me.PanelKolon.Controls.Add(Me.Label46)
        Me.PanelKolon.Controls.Add(Me.LinkLblHepsinicikart)
        Me.PanelKolon.Controls.Add(Me.LinkLblHepsiniEkle)
        Me.PanelKolon.Controls.Add(Me.LinkLblCikart)
        Me.PanelKolon.Controls.Add(Me.LinkLblEkle)
        Me.PanelKolon.Controls.Add(Me.SecilenList)
        Me.PanelKolon.Controls.Add(Me.KaldirilanList)
        Me.PanelKolon.Location = New System.Drawing.Point(472, 250)
        Me.PanelKolon.Name = "PanelKolon"
        Me.PanelKolon.Size = New System.Drawing.Size(393, 350)
        Me.PanelKolon.TabIndex = 9
        Me.PanelKolon.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(238, 55)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(83, 13)
        Me.Label49.TabIndex = 47
        Me.Label49.Text = "Seçilen Kolonlar"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(12, 55)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(90, 13)
        Me.Label48.TabIndex = 46
        Me.Label48.Text = "Kaldırılan Kolonlar"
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
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label47.Location = New System.Drawing.Point(153, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(87, 16)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Kolon Ayarları"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(83, 29)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(222, 13)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "Lütfen Listelemek İstediğiniz Kolonları Seçiniz."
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
        Me.SplitContainer0.Panel2.Controls.Add(Me.SfBtnKaydet)
        Me.SplitContainer0.Panel2.Controls.Add(Me.DataGridView9)
        Me.SplitContainer0.Panel2.Controls.Add(Me.TextBox32)
        Me.SplitContainer0.Panel2.Controls.Add(Me.Label30)
        Me.SplitContainer0.Panel2.Controls.Add(Me.DataGridView10)
        Me.SplitContainer0.Panel2.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer0.Size = New System.Drawing.Size(1163, 749)
        Me.SplitContainer0.SplitterDistance = 707
        Me.SplitContainer0.TabIndex = 55
        '
        'SfBtnKapat
        '
        Me.SfBtnKapat.AccessibleName = "Button"
        Me.SfBtnKapat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SfBtnKapat.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnKapat.Location = New System.Drawing.Point(666, 3)
        Me.SfBtnKapat.Name = "SfBtnKapat"
        Me.SfBtnKapat.Size = New System.Drawing.Size(96, 30)
        Me.SfBtnKapat.TabIndex = 51
        Me.SfBtnKapat.Text = "Kapat"
        '
        'SfBtnKaydet
        '
        Me.SfBtnKaydet.AccessibleName = "Button"
        Me.SfBtnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SfBtnKaydet.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnKaydet.Location = New System.Drawing.Point(564, 3)
        Me.SfBtnKaydet.Name = "SfBtnKaydet"
        Me.SfBtnKaydet.Size = New System.Drawing.Size(96, 30)
        Me.SfBtnKaydet.TabIndex = 49
        Me.SfBtnKaydet.Text = "Kaydet"
        '
        'FrmVerilenIadeFaturasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1163, 749)
        Me.Controls.Add(Me.PanelKolon)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.SplitContainer0)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmVerilenIadeFaturasi"
        Me.Text = "Verilen Iade Faturası"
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
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Picturefatura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainerToplamlar.Panel1.ResumeLayout(False)
        Me.SplitContainerToplamlar.Panel2.ResumeLayout(False)
        Me.SplitContainerToplamlar.Panel2.PerformLayout()
        CType(Me.SplitContainerToplamlar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerToplamlar.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIadeFatura.ResumeLayout(False)
        Me.TabIadeFatura.PerformLayout()
        CType(Me.DataGridIadeFaturalar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator2.ResumeLayout(False)
        Me.BindingNavigator2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.TabOzelMatrah.ResumeLayout(False)
        Me.TabOzelMatrah.PerformLayout()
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
        Me.PanelKolon.ResumeLayout(False)
        Me.PanelKolon.PerformLayout()
        Me.SplitContainer0.Panel1.ResumeLayout(False)
        Me.SplitContainer0.Panel2.ResumeLayout(False)
        Me.SplitContainer0.Panel2.PerformLayout()
        CType(Me.SplitContainer0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer0.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.DataGridKalemler.AllowUserToAddRows = True

    End Sub

End Class
