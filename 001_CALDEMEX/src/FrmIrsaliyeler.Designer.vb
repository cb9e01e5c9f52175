Partial Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIrsaliyeler))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridAlimIrsaliyeler = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MatbuIrsaliyeOluşturMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MatbuirsaliyeolusturSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.EkleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EkleSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.InceleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InceleSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DetaylarıGetirMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetaylariGetirSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DurumGuncelleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DurumGuncelleSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.IrsaliyeNoAlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrsaliyeNoAlSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.IrsaliyeIndirMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrsaliyeIndirSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.IrsaliyeKopyalaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrsaliyeKopyalaSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FaturalandırMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatısFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridSatisIrsaliyeler = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtfiltre = New System.Windows.Forms.TextBox()
        Me.BtnYinele = New System.Windows.Forms.Button()
        Me.CBoxKayitSayisi = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BtnAc = New System.Windows.Forms.Button()
        Me.Btnshowdialog = New System.Windows.Forms.Button()
        Me.TxtIrsaliyeUUid = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TabAlimIrsaliyeleri = New System.Windows.Forms.TabPage()
        Me.TabSatisIrsaliyeleri = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabKaydedilecekler = New System.Windows.Forms.TabPage()
        Me.DataGridKaydedilecekler = New System.Windows.Forms.DataGridView()
        Me.Tip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fat_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uuid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tarih = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Zaman = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Irsaliye_Notu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gonderen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GonVKN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.DataGridAlimIrsaliyeler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DataGridSatisIrsaliyeler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAlimIrsaliyeleri.SuspendLayout()
        Me.TabSatisIrsaliyeleri.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabKaydedilecekler.SuspendLayout()
        CType(Me.DataGridKaydedilecekler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridAlimIrsaliyeler
        '
        Me.DataGridAlimIrsaliyeler.AllowUserToAddRows = False
        Me.DataGridAlimIrsaliyeler.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridAlimIrsaliyeler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridAlimIrsaliyeler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridAlimIrsaliyeler.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridAlimIrsaliyeler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridAlimIrsaliyeler.Location = New System.Drawing.Point(3, 3)
        Me.DataGridAlimIrsaliyeler.Name = "DataGridAlimIrsaliyeler"
        Me.DataGridAlimIrsaliyeler.Size = New System.Drawing.Size(883, 358)
        Me.DataGridAlimIrsaliyeler.TabIndex = 0
        Me.DataGridAlimIrsaliyeler.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.Name = "AlIrsSec", .HeaderText = ""})
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MatbuIrsaliyeOluşturMenuItem, Me.MatbuirsaliyeolusturSeparator, Me.EkleMenuItem, Me.EkleSeparator, Me.InceleMenuItem, Me.InceleSeparator, Me.DetaylarıGetirMenuItem, Me.DetaylariGetirSeparator, Me.DurumGuncelleMenuItem, Me.DurumGuncelleSeparator, Me.IrsaliyeNoAlMenuItem, Me.IrsaliyeNoAlSeparator, Me.IrsaliyeIndirMenuItem, Me.IrsaliyeIndirSeparator, Me.IrsaliyeKopyalaMenuItem, Me.IrsaliyeKopyalaSeparator, Me.FaturalandırMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(191, 250)
        '
        'MatbuIrsaliyeOluşturMenuItem
        '
        Me.MatbuIrsaliyeOluşturMenuItem.Image = CType(resources.GetObject("MatbuIrsaliyeOluşturMenuItem.Image"), System.Drawing.Image)
        Me.MatbuIrsaliyeOluşturMenuItem.Name = "MatbuIrsaliyeOluşturMenuItem"
        Me.MatbuIrsaliyeOluşturMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MatbuIrsaliyeOluşturMenuItem.Text = "Matbu Irsaliye Oluştur"
        '
        'MatbuirsaliyeolusturSeparator
        '
        Me.MatbuirsaliyeolusturSeparator.Name = "MatbuirsaliyeolusturSeparator"
        Me.MatbuirsaliyeolusturSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'EkleMenuItem
        '
        Me.EkleMenuItem.Image = CType(resources.GetObject("EkleMenuItem.Image"), System.Drawing.Image)
        Me.EkleMenuItem.Name = "EkleMenuItem"
        Me.EkleMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.EkleMenuItem.Text = "Ekle"
        '
        'EkleSeparator
        '
        Me.EkleSeparator.Name = "EkleSeparator"
        Me.EkleSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'InceleMenuItem
        '
        Me.InceleMenuItem.Image = CType(resources.GetObject("InceleMenuItem.Image"), System.Drawing.Image)
        Me.InceleMenuItem.Name = "InceleMenuItem"
        Me.InceleMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.InceleMenuItem.Text = "Incele"
        '
        'InceleSeparator
        '
        Me.InceleSeparator.Name = "InceleSeparator"
        Me.InceleSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'DetaylarıGetirMenuItem
        '
        Me.DetaylarıGetirMenuItem.Image = CType(resources.GetObject("DetaylarıGetirMenuItem.Image"), System.Drawing.Image)
        Me.DetaylarıGetirMenuItem.Name = "DetaylarıGetirMenuItem"
        Me.DetaylarıGetirMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DetaylarıGetirMenuItem.Text = "Detayları Getir"
        '
        'DetaylariGetirSeparator
        '
        Me.DetaylariGetirSeparator.Name = "DetaylariGetirSeparator"
        Me.DetaylariGetirSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'DurumGuncelleMenuItem
        '
        Me.DurumGuncelleMenuItem.Image = CType(resources.GetObject("DurumGuncelleMenuItem.Image"), System.Drawing.Image)
        Me.DurumGuncelleMenuItem.Name = "DurumGuncelleMenuItem"
        Me.DurumGuncelleMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DurumGuncelleMenuItem.Text = "Durum Güncelle"
        '
        'DurumGuncelleSeparator
        '
        Me.DurumGuncelleSeparator.Name = "DurumGuncelleSeparator"
        Me.DurumGuncelleSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'IrsaliyeNoAlMenuItem
        '
        Me.IrsaliyeNoAlMenuItem.Image = CType(resources.GetObject("IrsaliyeNoAlMenuItem.Image"), System.Drawing.Image)
        Me.IrsaliyeNoAlMenuItem.Name = "IrsaliyeNoAlMenuItem"
        Me.IrsaliyeNoAlMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.IrsaliyeNoAlMenuItem.Text = "Irsaliye No Al"
        '
        'IrsaliyeNoAlSeparator
        '
        Me.IrsaliyeNoAlSeparator.Name = "IrsaliyeNoAlSeparator"
        Me.IrsaliyeNoAlSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'IrsaliyeIndirMenuItem
        '
        Me.IrsaliyeIndirMenuItem.Image = CType(resources.GetObject("IrsaliyeIndirMenuItem.Image"), System.Drawing.Image)
        Me.IrsaliyeIndirMenuItem.Name = "IrsaliyeIndirMenuItem"
        Me.IrsaliyeIndirMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.IrsaliyeIndirMenuItem.Text = "Irsaliye Indir"
        '
        'IrsaliyeIndirSeparator
        '
        Me.IrsaliyeIndirSeparator.Name = "IrsaliyeIndirSeparator"
        Me.IrsaliyeIndirSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'IrsaliyeKopyalaMenuItem
        '
        Me.IrsaliyeKopyalaMenuItem.Image = CType(resources.GetObject("IrsaliyeKopyalaMenuItem.Image"), System.Drawing.Image)
        Me.IrsaliyeKopyalaMenuItem.Name = "IrsaliyeKopyalaMenuItem"
        Me.IrsaliyeKopyalaMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.IrsaliyeKopyalaMenuItem.Text = "Irsaliye Kopyala"
        '
        'IrsaliyeKopyalaSeparator
        '
        Me.IrsaliyeKopyalaSeparator.Name = "IrsaliyeKopyalaSeparator"
        Me.IrsaliyeKopyalaSeparator.Size = New System.Drawing.Size(187, 6)
        '
        'FaturalandırMenuItem
        '
        Me.FaturalandırMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatısFaturasıToolStripMenuItem, Me.VerToolStripMenuItem})
        Me.FaturalandırMenuItem.Image = CType(resources.GetObject("FaturalandırMenuItem.Image"), System.Drawing.Image)
        Me.FaturalandırMenuItem.Name = "FaturalandırMenuItem"
        Me.FaturalandırMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.FaturalandırMenuItem.Text = "Faturalandır   "
        '
        'SatısFaturasıToolStripMenuItem
        '
        Me.SatısFaturasıToolStripMenuItem.Image = CType(resources.GetObject("SatısFaturasıToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SatısFaturasıToolStripMenuItem.Name = "SatısFaturasıToolStripMenuItem"
        Me.SatısFaturasıToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SatısFaturasıToolStripMenuItem.Text = "Satıs Faturası"
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.Image = CType(resources.GetObject("VerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        Me.VerToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.VerToolStripMenuItem.Text = "Verilen Iade Faturası"
        '
        'DataGridSatisIrsaliyeler
        '
        Me.DataGridSatisIrsaliyeler.AllowUserToAddRows = False
        Me.DataGridSatisIrsaliyeler.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridSatisIrsaliyeler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridSatisIrsaliyeler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridSatisIrsaliyeler.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridSatisIrsaliyeler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSatisIrsaliyeler.Location = New System.Drawing.Point(3, 3)
        Me.DataGridSatisIrsaliyeler.Name = "DataGridSatisIrsaliyeler"
        Me.DataGridSatisIrsaliyeler.Size = New System.Drawing.Size(883, 358)
        Me.DataGridSatisIrsaliyeler.TabIndex = 0
        Me.DataGridSatisIrsaliyeler.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.Name = "StIrsSec", .HeaderText = ""})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtfiltre)
        Me.GroupBox1.Controls.Add(Me.BtnYinele)
        Me.GroupBox1.Controls.Add(Me.CBoxKayitSayisi)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.BtnAc)
        Me.GroupBox1.Controls.Add(Me.Btnshowdialog)
        Me.GroupBox1.Controls.Add(Me.TxtIrsaliyeUUid)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(897, 67)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(492, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 13)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "Ara"
        '
        'txtfiltre
        '
        Me.txtfiltre.Location = New System.Drawing.Point(394, 19)
        Me.txtfiltre.Name = "txtfiltre"
        Me.txtfiltre.Size = New System.Drawing.Size(219, 20)
        Me.txtfiltre.TabIndex = 58
        '
        'BtnYinele
        '
        Me.BtnYinele.FlatAppearance.BorderSize = 0
        Me.BtnYinele.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnYinele.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYinele.Image = CType(resources.GetObject("BtnYinele.Image"), System.Drawing.Image)
        Me.BtnYinele.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYinele.Location = New System.Drawing.Point(320, 8)
        Me.BtnYinele.Name = "BtnYinele"
        Me.BtnYinele.Size = New System.Drawing.Size(68, 56)
        Me.BtnYinele.TabIndex = 57
        Me.BtnYinele.Text = "Yinele"
        Me.BtnYinele.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYinele.UseVisualStyleBackColor = True
        '
        'CBoxKayitSayisi
        '
        Me.CBoxKayitSayisi.FormattingEnabled = True
        Me.CBoxKayitSayisi.Items.AddRange(New Object() {"60", "100", "200", "400"})
        Me.CBoxKayitSayisi.Location = New System.Drawing.Point(126, 47)
        Me.CBoxKayitSayisi.Name = "CBoxKayitSayisi"
        Me.CBoxKayitSayisi.Size = New System.Drawing.Size(42, 21)
        Me.CBoxKayitSayisi.TabIndex = 56
        Me.CBoxKayitSayisi.Text = "60"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "Listelenen Kayıt Sayısı"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(529, 40)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(38, 24)
        Me.DataGridView1.TabIndex = 51
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        '
        'BtnAc
        '
        Me.BtnAc.FlatAppearance.BorderSize = 0
        Me.BtnAc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAc.Image = CType(resources.GetObject("BtnAc.Image"), System.Drawing.Image)
        Me.BtnAc.Location = New System.Drawing.Point(807, 6)
        Me.BtnAc.Name = "BtnAc"
        Me.BtnAc.Size = New System.Drawing.Size(62, 49)
        Me.BtnAc.TabIndex = 54
        Me.BtnAc.Text = "Aç"
        Me.BtnAc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAc.UseVisualStyleBackColor = True
        Me.BtnAc.Visible = False
        '
        'Btnshowdialog
        '
        Me.Btnshowdialog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btnshowdialog.ForeColor = System.Drawing.Color.DarkBlue
        Me.Btnshowdialog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btnshowdialog.Location = New System.Drawing.Point(754, 19)
        Me.Btnshowdialog.Name = "Btnshowdialog"
        Me.Btnshowdialog.Size = New System.Drawing.Size(26, 20)
        Me.Btnshowdialog.TabIndex = 53
        Me.Btnshowdialog.Text = "..."
        Me.Btnshowdialog.UseCompatibleTextRendering = True
        Me.Btnshowdialog.UseVisualStyleBackColor = True
        Me.Btnshowdialog.Visible = False
        '
        'TxtIrsaliyeUUid
        '
        Me.TxtIrsaliyeUUid.Location = New System.Drawing.Point(529, 19)
        Me.TxtIrsaliyeUUid.Name = "TxtIrsaliyeUUid"
        Me.TxtIrsaliyeUUid.Size = New System.Drawing.Size(219, 20)
        Me.TxtIrsaliyeUUid.TabIndex = 52
        Me.TxtIrsaliyeUUid.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"[16] SATIS IRSALIYESI", "[17] ALIM IRSALIYESI", "[22] ALINAN IADE IRSALIYESI", "[23] VERILEN IADE IRSALIYESI"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(292, 21)
        Me.ComboBox1.TabIndex = 13
        '
        'TabAlimIrsaliyeleri
        '
        Me.TabAlimIrsaliyeleri.Controls.Add(Me.DataGridAlimIrsaliyeler)
        Me.TabAlimIrsaliyeleri.Location = New System.Drawing.Point(4, 22)
        Me.TabAlimIrsaliyeleri.Name = "TabAlimIrsaliyeleri"
        Me.TabAlimIrsaliyeleri.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAlimIrsaliyeleri.Size = New System.Drawing.Size(889, 364)
        Me.TabAlimIrsaliyeleri.TabIndex = 1
        Me.TabAlimIrsaliyeleri.Text = "Alım Irsaliyesi"
        Me.TabAlimIrsaliyeleri.UseVisualStyleBackColor = True
        '
        'TabSatisIrsaliyeleri
        '
        Me.TabSatisIrsaliyeleri.Controls.Add(Me.DataGridSatisIrsaliyeler)
        Me.TabSatisIrsaliyeleri.Location = New System.Drawing.Point(4, 22)
        Me.TabSatisIrsaliyeleri.Name = "TabSatisIrsaliyeleri"
        Me.TabSatisIrsaliyeleri.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSatisIrsaliyeleri.Size = New System.Drawing.Size(889, 364)
        Me.TabSatisIrsaliyeleri.TabIndex = 0
        Me.TabSatisIrsaliyeleri.Text = "Satıs Irsaliyesi"
        Me.TabSatisIrsaliyeleri.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabAlimIrsaliyeleri)
        Me.TabControl1.Controls.Add(Me.TabSatisIrsaliyeleri)
        Me.TabControl1.Controls.Add(Me.TabKaydedilecekler)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(897, 390)
        Me.TabControl1.TabIndex = 53
        '
        'TabKaydedilecekler
        '
        Me.TabKaydedilecekler.Controls.Add(Me.DataGridKaydedilecekler)
        Me.TabKaydedilecekler.Location = New System.Drawing.Point(4, 22)
        Me.TabKaydedilecekler.Name = "TabKaydedilecekler"
        Me.TabKaydedilecekler.Size = New System.Drawing.Size(889, 364)
        Me.TabKaydedilecekler.TabIndex = 2
        Me.TabKaydedilecekler.Text = "Kaydedilecekler"
        Me.TabKaydedilecekler.UseVisualStyleBackColor = True
        '
        'DataGridKaydedilecekler
        '
        Me.DataGridKaydedilecekler.AllowUserToAddRows = False
        Me.DataGridKaydedilecekler.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridKaydedilecekler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridKaydedilecekler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKaydedilecekler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tip, Me.Fat_no, Me.uuid, Me.Tarih, Me.Zaman, Me.Irsaliye_Notu, Me.Gonderen, Me.GonVKN})
        Me.DataGridKaydedilecekler.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridKaydedilecekler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKaydedilecekler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKaydedilecekler.Name = "DataGridKaydedilecekler"
        Me.DataGridKaydedilecekler.ReadOnly = True
        Me.DataGridKaydedilecekler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKaydedilecekler.Size = New System.Drawing.Size(889, 364)
        Me.DataGridKaydedilecekler.TabIndex = 2
        '
        'Tip
        '
        Me.Tip.HeaderText = "Tip"
        Me.Tip.Name = "Tip"
        Me.Tip.ReadOnly = True
        '
        'Fat_no
        '
        Me.Fat_no.HeaderText = "Fatura No"
        Me.Fat_no.Name = "Fat_no"
        Me.Fat_no.ReadOnly = True
        '
        'uuid
        '
        Me.uuid.HeaderText = "ETTN"
        Me.uuid.Name = "uuid"
        Me.uuid.ReadOnly = True
        '
        'Tarih
        '
        Me.Tarih.HeaderText = "Tarih"
        Me.Tarih.Name = "Tarih"
        Me.Tarih.ReadOnly = True
        '
        'Zaman
        '
        Me.Zaman.HeaderText = "Zaman"
        Me.Zaman.Name = "Zaman"
        Me.Zaman.ReadOnly = True
        '
        'Irsaliye_Notu
        '
        Me.Irsaliye_Notu.HeaderText = "Not"
        Me.Irsaliye_Notu.Name = "Irsaliye_Notu"
        Me.Irsaliye_Notu.ReadOnly = True
        '
        'Gonderen
        '
        Me.Gonderen.HeaderText = "Gonderen"
        Me.Gonderen.Name = "Gonderen"
        Me.Gonderen.ReadOnly = True
        '
        'GonVKN
        '
        Me.GonVKN.HeaderText = "Vergi No"
        Me.GonVKN.Name = "GonVKN"
        Me.GonVKN.ReadOnly = True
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(897, 461)
        Me.SplitContainer1.SplitterDistance = 390
        Me.SplitContainer1.TabIndex = 55
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmIrsaliyeler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(897, 461)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIrsaliyeler"
        Me.Text = "Irsaliyeler"
        CType(Me.DataGridAlimIrsaliyeler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DataGridSatisIrsaliyeler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAlimIrsaliyeleri.ResumeLayout(False)
        Me.TabSatisIrsaliyeleri.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabKaydedilecekler.ResumeLayout(False)
        CType(Me.DataGridKaydedilecekler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridAlimIrsaliyeler As DataGridView
    Friend WithEvents DataGridSatisIrsaliyeler As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TabAlimIrsaliyeleri As TabPage
End Class
