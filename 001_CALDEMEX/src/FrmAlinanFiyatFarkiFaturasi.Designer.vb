Partial Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlinanFiyatFarkiFaturasi))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.CariKartaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatırEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StokKartınaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarkodGirisiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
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
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.txtIrsaliyeno = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.DtIrsaliyeTarihi = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DtFaturaTarihi = New System.Windows.Forms.DateTimePicker()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TxtFaturaNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcariadi = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.txtcarikod = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtIslemNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboxPlasiyer = New System.Windows.Forms.ComboBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridkalemler = New System.Windows.Forms.DataGridView()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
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
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridkalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelKolon.SuspendLayout()
        Me.SuspendLayout()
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
        'CariKartaAitHareketlerToolStripMenuItem
        '
        Me.CariKartaAitHareketlerToolStripMenuItem.Image = CType(resources.GetObject("CariKartaAitHareketlerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CariKartaAitHareketlerToolStripMenuItem.Name = "CariKartaAitHareketlerToolStripMenuItem"
        Me.CariKartaAitHareketlerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CariKartaAitHareketlerToolStripMenuItem.Text = "Cari Karta Ait Hareketler"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(236, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'SatırEkleToolStripMenuItem
        '
        Me.SatırEkleToolStripMenuItem.Image = CType(resources.GetObject("SatırEkleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SatırEkleToolStripMenuItem.Name = "SatırEkleToolStripMenuItem"
        Me.SatırEkleToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SatırEkleToolStripMenuItem.Text = "Satır Ekle"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.CariKartaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator2, Me.StokKartınaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator5, Me.BarkodGirisiToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 110)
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
        'BarkodGirisiToolStripMenuItem
        '
        Me.BarkodGirisiToolStripMenuItem.Image = CType(resources.GetObject("BarkodGirisiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BarkodGirisiToolStripMenuItem.Name = "BarkodGirisiToolStripMenuItem"
        Me.BarkodGirisiToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.BarkodGirisiToolStripMenuItem.Text = "Barkod Girisi"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox60)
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
        Me.GroupBox4.Controls.Add(Me.DataGridView8)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1101, 191)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        '
        'TextBox60
        '
        Me.TextBox60.Location = New System.Drawing.Point(749, 147)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.ReadOnly = True
        Me.TextBox60.Size = New System.Drawing.Size(121, 20)
        Me.TextBox60.TabIndex = 60
        Me.TextBox60.TabStop = False
        Me.TextBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox60.Visible = False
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
        Me.GroupBox6.Controls.Add(Me.ComboBox1)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(244, 45)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Genel"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Yerel Para Birimi", "Euro"})
        Me.ComboBox1.Location = New System.Drawing.Point(107, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox1.TabIndex = 22
        Me.ComboBox1.Text = "Yerel Para Birimi"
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
        'DataGridView8
        '
        Me.DataGridView8.AllowUserToAddRows = False
        Me.DataGridView8.AllowUserToDeleteRows = False
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Location = New System.Drawing.Point(880, 27)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.ReadOnly = True
        Me.DataGridView8.Size = New System.Drawing.Size(11, 97)
        Me.DataGridView8.TabIndex = 43
        Me.DataGridView8.TabStop = False
        Me.DataGridView8.Visible = False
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
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(174, 17)
        Me.RadioButton1.TabIndex = 54
        Me.RadioButton1.Text = "Stok Kartına Ait Tum Hareketler"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(180, 0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(138, 17)
        Me.RadioButton2.TabIndex = 55
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Cari Karta Ait Hareketler"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RadioButton1)
        Me.TabPage3.Controls.Add(Me.RadioButton2)
        Me.TabPage3.Controls.Add(Me.DataGridView12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1093, 91)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Hareketler"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView12
        '
        Me.DataGridView12.AllowUserToAddRows = False
        Me.DataGridView12.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView12.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.Size = New System.Drawing.Size(1087, 85)
        Me.DataGridView12.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1101, 120)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1093, 91)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diger Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button12)
        Me.GroupBox9.Controls.Add(Me.txtIrsaliyeno)
        Me.GroupBox9.Controls.Add(Me.TextBox30)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Location = New System.Drawing.Point(2, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(268, 92)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Irsaliye"
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button12.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button12.Location = New System.Drawing.Point(228, 14)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(26, 20)
        Me.Button12.TabIndex = 3
        Me.Button12.Text = "..."
        Me.Button12.UseCompatibleTextRendering = True
        Me.Button12.UseVisualStyleBackColor = True
        '
        'txtIrsaliyeno
        '
        Me.txtIrsaliyeno.Location = New System.Drawing.Point(59, 41)
        Me.txtIrsaliyeno.Name = "txtIrsaliyeno"
        Me.txtIrsaliyeno.Size = New System.Drawing.Size(200, 20)
        Me.txtIrsaliyeno.TabIndex = 4
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(59, 15)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(163, 20)
        Me.TextBox30.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "No"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Türü"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox31)
        Me.GroupBox10.Location = New System.Drawing.Point(275, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(293, 92)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Acıklama"
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(3, 16)
        Me.TextBox31.Multiline = True
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(287, 73)
        Me.TextBox31.TabIndex = 3
        '
        'Timer4
        '
        '
        'Timer2
        '
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(186, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(20, 230)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 167)
        Me.Panel1.TabIndex = 54
        Me.Panel1.Visible = False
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
        'Timer3
        '
        '
        'Timer1
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.DtIrsaliyeTarihi)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.DtFaturaTarihi)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TxtFaturaNo)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 142)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"ALIM", "ISTISNA", "TEVKIFAT", "IHRACKAYITLI"})
        Me.ComboBox6.Location = New System.Drawing.Point(75, 106)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox6.TabIndex = 35
        Me.ComboBox6.Text = "ALIM"
        '
        'DtIrsaliyeTarihi
        '
        Me.DtIrsaliyeTarihi.Location = New System.Drawing.Point(75, 62)
        Me.DtIrsaliyeTarihi.Name = "DtIrsaliyeTarihi"
        Me.DtIrsaliyeTarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtIrsaliyeTarihi.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Irsaliye Tarihi"
        '
        'DtFaturaTarihi
        '
        Me.DtFaturaTarihi.Location = New System.Drawing.Point(75, 40)
        Me.DtFaturaTarihi.Name = "DtFaturaTarihi"
        Me.DtFaturaTarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtFaturaTarihi.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(75, 84)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(156, 20)
        Me.TextBox2.TabIndex = 3
        '
        'TxtFaturaNo
        '
        Me.TxtFaturaNo.Location = New System.Drawing.Point(75, 17)
        Me.TxtFaturaNo.Name = "TxtFaturaNo"
        Me.TxtFaturaNo.Size = New System.Drawing.Size(156, 20)
        Me.TxtFaturaNo.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Fatura Tipi"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Düz. Saati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Düz. Tarihi"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fatura No"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(1101, 503)
        Me.SplitContainer2.SplitterDistance = 145
        Me.SplitContainer2.TabIndex = 54
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtcariadi)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.txtcarikod)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.DataGridView6)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(253, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 142)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.Location = New System.Drawing.Point(271, 62)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 20)
        Me.Button4.TabIndex = 5
        Me.Button4.TabStop = False
        Me.Button4.Text = "..."
        Me.Button4.UseCompatibleTextRendering = True
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.Location = New System.Drawing.Point(271, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 20)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "..."
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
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
        Me.txtcariadi.Location = New System.Drawing.Point(110, 37)
        Me.txtcariadi.Name = "txtcariadi"
        Me.txtcariadi.Size = New System.Drawing.Size(156, 20)
        Me.txtcariadi.TabIndex = 6
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(110, 61)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(156, 20)
        Me.TextBox4.TabIndex = 10
        '
        'txtcarikod
        '
        Me.txtcarikod.Location = New System.Drawing.Point(110, 13)
        Me.txtcarikod.Name = "txtcarikod"
        Me.txtcarikod.Size = New System.Drawing.Size(156, 20)
        Me.txtcarikod.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Ticari Işlem Grubu"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 40)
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
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView6.Location = New System.Drawing.Point(131, 125)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView6.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView6.Size = New System.Drawing.Size(142, 29)
        Me.DataGridView6.TabIndex = 34
        Me.DataGridView6.TabStop = False
        Me.DataGridView6.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtIslemNo)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.CboxPlasiyer)
        Me.GroupBox3.Controls.Add(Me.Button19)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.TextBox25)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.Label65)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(575, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 142)
        Me.GroupBox3.TabIndex = 57
        Me.GroupBox3.TabStop = False
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(81, 83)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(187, 20)
        Me.TxtIslemNo.TabIndex = 56
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Islem No"
        '
        'CboxPlasiyer
        '
        Me.CboxPlasiyer.FormattingEnabled = True
        Me.CboxPlasiyer.Location = New System.Drawing.Point(81, 14)
        Me.CboxPlasiyer.Name = "CboxPlasiyer"
        Me.CboxPlasiyer.Size = New System.Drawing.Size(187, 21)
        Me.CboxPlasiyer.TabIndex = 50
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button19.Location = New System.Drawing.Point(243, 62)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(26, 20)
        Me.Button19.TabIndex = 48
        Me.Button19.TabStop = False
        Me.Button19.Text = "..."
        Me.Button19.UseCompatibleTextRendering = True
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.Location = New System.Drawing.Point(243, 39)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 20)
        Me.Button6.TabIndex = 49
        Me.Button6.TabStop = False
        Me.Button6.Text = "..."
        Me.Button6.UseCompatibleTextRendering = True
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(81, 61)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(156, 20)
        Me.TextBox25.TabIndex = 46
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(81, 39)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(156, 20)
        Me.TextBox8.TabIndex = 47
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 65)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 13)
        Me.Label65.TabIndex = 44
        Me.Label65.Text = "Otv Muafiyet "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "KDV Muafiyet "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Plasiyer Adı"
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridView5.Location = New System.Drawing.Point(946, 3)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridView5.Size = New System.Drawing.Size(23, 20)
        Me.DataGridView5.TabIndex = 53
        Me.DataGridView5.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.Location = New System.Drawing.Point(889, 3)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.Size = New System.Drawing.Size(23, 20)
        Me.DataGridView2.TabIndex = 43
        Me.DataGridView2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView1.Location = New System.Drawing.Point(918, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView1.Size = New System.Drawing.Size(22, 20)
        Me.DataGridView1.TabIndex = 41
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridkalemler)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer3.Panel2MinSize = 200
        Me.SplitContainer3.Size = New System.Drawing.Size(1101, 354)
        Me.SplitContainer3.SplitterDistance = 159
        Me.SplitContainer3.TabIndex = 0
        '
        'DataGridkalemler
        '
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridkalemler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridkalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridkalemler.AllowUserToAddRows = False
        Me.DataGridkalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tur, Me.NetTutar, Me.Birim_Puan, Me.Birim_Deger, Me.Barkod_Kodu, Me.Stok_Kodu, Me.Stok_Adi, Me.Miktar, Me.Birim, Me.Birim_Fiyat, Me.Birim_Fiyat2, Me.Kdv_D_H, Me.Dovizli_Birim_Fiyat, Me.Doviz_Turu, Me.Indirim, Me.Kdv, Me.Vergi_Kodu, Me.Vergi_Orani, Me.Tutar, Me.ReasonCode, Me.Doviz_Tutari, Me.Kdv_Tutari, Me.Vergi_Tutari, Me.Ozel_Hareket_No, Me.Teslimat_No, Me.Cikis_Izleme_No, Me.Siparis_Fis_No, Me.Siparis_Tarihi, Me.Odeme_Sekli, Me.Depo_Kodu, Me.Depo_Adi, Me.Puan, Me.Puan_Degeri, Me.Primary})
        Me.DataGridkalemler.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridkalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridkalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridkalemler.Name = "DataGridkalemler"
        Me.DataGridkalemler.Size = New System.Drawing.Size(1101, 159)
        Me.DataGridkalemler.TabIndex = 51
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.NetTutar.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.NullValue = "0"
        Me.Miktar.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = "0"
        Me.Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle6
        Me.Birim_Fiyat.HeaderText = "Birim Fiyat"
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Visible = False
        '
        'Birim_Fiyat2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Birim_Fiyat2.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = "0"
        Me.Dovizli_Birim_Fiyat.DefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle9.NullValue = "0"
        Me.Indirim.DefaultCellStyle = DataGridViewCellStyle9
        Me.Indirim.HeaderText = "Indirim(%)"
        Me.Indirim.Name = "Indirim"
        '
        'Kdv
        '
        DataGridViewCellStyle10.NullValue = "0"
        Me.Kdv.DefaultCellStyle = DataGridViewCellStyle10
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
        DataGridViewCellStyle12.NullValue = "0"
        Me.Tutar.DefaultCellStyle = DataGridViewCellStyle12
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = "0"
        Me.Doviz_Tutari.DefaultCellStyle = DataGridViewCellStyle13
        Me.Doviz_Tutari.HeaderText = "Doviz Tutarı"
        Me.Doviz_Tutari.Name = "Doviz_Tutari"
        '
        'Kdv_Tutari
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = "0"
        Me.Kdv_Tutari.DefaultCellStyle = DataGridViewCellStyle14
        Me.Kdv_Tutari.HeaderText = "Kdv Tutarı"
        Me.Kdv_Tutari.Name = "Kdv_Tutari"
        '
        'Vergi_Tutari
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Vergi_Tutari.DefaultCellStyle = DataGridViewCellStyle15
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
        DataGridViewCellStyle20.NullValue = "0"
        Me.Puan.DefaultCellStyle = DataGridViewCellStyle20
        Me.Puan.HeaderText = "Puan"
        Me.Puan.Name = "Puan"
        '
        'Puan_Degeri
        '
        DataGridViewCellStyle21.NullValue = "0"
        Me.Puan_Degeri.DefaultCellStyle = DataGridViewCellStyle21
        Me.Puan_Degeri.HeaderText = "Puan Degeri"
        Me.Puan_Degeri.Name = "Puan_Degeri"
        '
        'Primary
        '
        Me.Primary.HeaderText = "Primary"
        Me.Primary.Name = "Primary"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1101, 627)
        Me.SplitContainer1.SplitterDistance = 503
        Me.SplitContainer1.TabIndex = 53
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.TextBox26)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label71)
        Me.Panel3.Controls.Add(Me.TextBox64)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Label70)
        Me.Panel3.Controls.Add(Me.Label69)
        Me.Panel3.Controls.Add(Me.TextBox63)
        Me.Panel3.Controls.Add(Me.TextBox62)
        Me.Panel3.Controls.Add(Me.Label68)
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
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(73, 70)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(122, 20)
        Me.TextBox26.TabIndex = 23
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 95)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 13)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "Depo Adı"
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
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(158, 113)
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
        Me.PanelKolon.Location = New System.Drawing.Point(54, 138)
        Me.PanelKolon.Name = "PanelKolon"
        Me.PanelKolon.Size = New System.Drawing.Size(393, 350)
        Me.PanelKolon.TabIndex = 61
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
        'FrmAlinanFiyatFarkiFaturasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1101, 627)
        Me.Controls.Add(Me.PanelKolon)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAlinanFiyatFarkiFaturasi"
        Me.Text = "Alınan Fiyat Farkı Faturası"
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridkalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelKolon.ResumeLayout(False)
        Me.PanelKolon.PerformLayout()
        Me.ResumeLayout(False)

        Me.DataGridkalemler.AllowUserToAddRows = True
    End Sub

End Class
