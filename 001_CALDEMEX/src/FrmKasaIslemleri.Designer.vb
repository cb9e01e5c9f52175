<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKasaIslemleri
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaIslemleri))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cari Hesap Tahsilatı")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cari Hesap Odemesi")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cari Hesap Islemleri", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mal Alım Faturası")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Satıs Iade Faturası")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alım Iade Faturası")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Satıs Faturası")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Faturalar", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gelir Ekle")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gider Ekle")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Acılıs (Borc)")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Acılıs (Alacak)")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Virman (Borc)")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Virman (Alacak)")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gider Pusulası")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kur Farkı (Borc)")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kur Farkı (Alacak)")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kasa Islemleri", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17})
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tediye Makbuzu")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tahsilat Makbuzu")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Muhasebe Islemleri", New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20})
        Me.DataGridKasaIslemler = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariHesapIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariHesapTahsilarıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CariHesapOdemesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.FaturalarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatısFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MalAlımFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlımIadeFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatısIadeFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.KasaIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GelirEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.GiderEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcılısBorcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcılısAlacakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.VirmanBorcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.VirmanAlacakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.GiderPusulasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.KurFarkıBorcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.KurFarkıAlacakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankayaYatirilanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankadanCekilenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MuhasebeIslemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TahsilatMakbuzuMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TediyeMakbuzuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CBoxKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.DtTarih2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtTarih1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridKasaIslemler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridKasaIslemler
        '
        Me.DataGridKasaIslemler.AllowUserToAddRows = False
        Me.DataGridKasaIslemler.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridKasaIslemler.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridKasaIslemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKasaIslemler.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridKasaIslemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKasaIslemler.Location = New System.Drawing.Point(0, 60)
        Me.DataGridKasaIslemler.Name = "DataGridKasaIslemler"
        Me.DataGridKasaIslemler.ReadOnly = True
        Me.DataGridKasaIslemler.Size = New System.Drawing.Size(947, 567)
        Me.DataGridKasaIslemler.TabIndex = 64
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EkleToolStripMenuItem, Me.IncelToolStripMenuItem, Me.SilToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(106, 70)
        '
        'EkleToolStripMenuItem
        '
        Me.EkleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CariHesapIslemleriToolStripMenuItem, Me.ToolStripSeparator14, Me.FaturalarToolStripMenuItem, Me.ToolStripSeparator15, Me.KasaIslemleriToolStripMenuItem, Me.ToolStripSeparator19, Me.MuhasebeIslemleriToolStripMenuItem})
        Me.EkleToolStripMenuItem.Image = CType(resources.GetObject("EkleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EkleToolStripMenuItem.Name = "EkleToolStripMenuItem"
        Me.EkleToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.EkleToolStripMenuItem.Text = "Ekle"
        '
        'CariHesapIslemleriToolStripMenuItem
        '
        Me.CariHesapIslemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CariHesapTahsilarıToolStripMenuItem, Me.ToolStripSeparator1, Me.CariHesapOdemesiToolStripMenuItem})
        Me.CariHesapIslemleriToolStripMenuItem.Name = "CariHesapIslemleriToolStripMenuItem"
        Me.CariHesapIslemleriToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CariHesapIslemleriToolStripMenuItem.Text = "Cari Hesap Islemleri"
        '
        'CariHesapTahsilarıToolStripMenuItem
        '
        Me.CariHesapTahsilarıToolStripMenuItem.Name = "CariHesapTahsilarıToolStripMenuItem"
        Me.CariHesapTahsilarıToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CariHesapTahsilarıToolStripMenuItem.Text = "Cari Hesap Tahsilatı"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'CariHesapOdemesiToolStripMenuItem
        '
        Me.CariHesapOdemesiToolStripMenuItem.Name = "CariHesapOdemesiToolStripMenuItem"
        Me.CariHesapOdemesiToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CariHesapOdemesiToolStripMenuItem.Text = "Cari Hesap Odemesi"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(175, 6)
        '
        'FaturalarToolStripMenuItem
        '
        Me.FaturalarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatısFaturasıToolStripMenuItem, Me.ToolStripSeparator2, Me.MalAlımFaturasıToolStripMenuItem, Me.ToolStripSeparator3, Me.AlımIadeFaturasıToolStripMenuItem, Me.ToolStripSeparator4, Me.SatısIadeFaturasıToolStripMenuItem})
        Me.FaturalarToolStripMenuItem.Name = "FaturalarToolStripMenuItem"
        Me.FaturalarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.FaturalarToolStripMenuItem.Text = "Faturalar"
        '
        'SatısFaturasıToolStripMenuItem
        '
        Me.SatısFaturasıToolStripMenuItem.Name = "SatısFaturasıToolStripMenuItem"
        Me.SatısFaturasıToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SatısFaturasıToolStripMenuItem.Text = "Satıs Faturası"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        '
        'MalAlımFaturasıToolStripMenuItem
        '
        Me.MalAlımFaturasıToolStripMenuItem.Name = "MalAlımFaturasıToolStripMenuItem"
        Me.MalAlımFaturasıToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MalAlımFaturasıToolStripMenuItem.Text = "Alım Faturası"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'AlımIadeFaturasıToolStripMenuItem
        '
        Me.AlımIadeFaturasıToolStripMenuItem.Name = "AlımIadeFaturasıToolStripMenuItem"
        Me.AlımIadeFaturasıToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AlımIadeFaturasıToolStripMenuItem.Text = "Verilen Iade Faturası"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(175, 6)
        '
        'SatısIadeFaturasıToolStripMenuItem
        '
        Me.SatısIadeFaturasıToolStripMenuItem.Name = "SatısIadeFaturasıToolStripMenuItem"
        Me.SatısIadeFaturasıToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SatısIadeFaturasıToolStripMenuItem.Text = "Alınan Iade Faturası"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(175, 6)
        '
        'KasaIslemleriToolStripMenuItem
        '
        Me.KasaIslemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GelirEkleToolStripMenuItem, Me.ToolStripSeparator21, Me.GiderEkleToolStripMenuItem, Me.ToolStripSeparator22, Me.AcılısBorcToolStripMenuItem, Me.ToolStripSeparator8, Me.AcılısAlacakToolStripMenuItem, Me.ToolStripSeparator9, Me.VirmanBorcToolStripMenuItem, Me.ToolStripSeparator10, Me.VirmanAlacakToolStripMenuItem, Me.ToolStripSeparator11, Me.GiderPusulasıToolStripMenuItem, Me.ToolStripSeparator12, Me.KurFarkıBorcToolStripMenuItem, Me.ToolStripSeparator13, Me.KurFarkıAlacakToolStripMenuItem, Me.BankayaYatirilanToolStripMenuItem, Me.BankadanCekilenToolStripMenuItem})
        Me.KasaIslemleriToolStripMenuItem.Name = "KasaIslemleriToolStripMenuItem"
        Me.KasaIslemleriToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.KasaIslemleriToolStripMenuItem.Text = "Kasa Islemleri"
        '
        'GelirEkleToolStripMenuItem
        '
        Me.GelirEkleToolStripMenuItem.Name = "GelirEkleToolStripMenuItem"
        Me.GelirEkleToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GelirEkleToolStripMenuItem.Text = "Gelir"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(163, 6)
        '
        'GiderEkleToolStripMenuItem
        '
        Me.GiderEkleToolStripMenuItem.Name = "GiderEkleToolStripMenuItem"
        Me.GiderEkleToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GiderEkleToolStripMenuItem.Text = "Gider"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(163, 6)
        '
        'AcılısBorcToolStripMenuItem
        '
        Me.AcılısBorcToolStripMenuItem.Name = "AcılısBorcToolStripMenuItem"
        Me.AcılısBorcToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AcılısBorcToolStripMenuItem.Text = "Acılıs (Borc)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(163, 6)
        '
        'AcılısAlacakToolStripMenuItem
        '
        Me.AcılısAlacakToolStripMenuItem.Name = "AcılısAlacakToolStripMenuItem"
        Me.AcılısAlacakToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AcılısAlacakToolStripMenuItem.Text = "Acılıs (Alacak)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(163, 6)
        '
        'VirmanBorcToolStripMenuItem
        '
        Me.VirmanBorcToolStripMenuItem.Name = "VirmanBorcToolStripMenuItem"
        Me.VirmanBorcToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.VirmanBorcToolStripMenuItem.Text = "Virman (Borc)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(163, 6)
        '
        'VirmanAlacakToolStripMenuItem
        '
        Me.VirmanAlacakToolStripMenuItem.Name = "VirmanAlacakToolStripMenuItem"
        Me.VirmanAlacakToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.VirmanAlacakToolStripMenuItem.Text = "Virman (Alacak)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(163, 6)
        '
        'GiderPusulasıToolStripMenuItem
        '
        Me.GiderPusulasıToolStripMenuItem.Name = "GiderPusulasıToolStripMenuItem"
        Me.GiderPusulasıToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GiderPusulasıToolStripMenuItem.Text = "Gider Pusulası"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(163, 6)
        '
        'KurFarkıBorcToolStripMenuItem
        '
        Me.KurFarkıBorcToolStripMenuItem.Name = "KurFarkıBorcToolStripMenuItem"
        Me.KurFarkıBorcToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.KurFarkıBorcToolStripMenuItem.Text = "Kur Farkı (Borc)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(163, 6)
        '
        'KurFarkıAlacakToolStripMenuItem
        '
        Me.KurFarkıAlacakToolStripMenuItem.Name = "KurFarkıAlacakToolStripMenuItem"
        Me.KurFarkıAlacakToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.KurFarkıAlacakToolStripMenuItem.Text = "Kur Farkı (Alacak)"
        Me.BankayaYatirilanToolStripMenuItem.Text = "Bankaya Yatırılan"
        Me.BankadanCekilenToolStripMenuItem.Text = "Bankadan Çekilen"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(175, 6)
        '
        'MuhasebeIslemleriToolStripMenuItem
        '
        Me.MuhasebeIslemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TahsilatMakbuzuMenuItem, Me.ToolStripSeparator17, Me.TediyeMakbuzuToolStripMenuItem})
        Me.MuhasebeIslemleriToolStripMenuItem.Name = "MuhasebeIslemleriToolStripMenuItem"
        Me.MuhasebeIslemleriToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MuhasebeIslemleriToolStripMenuItem.Text = "Muhasebe Islemleri"
        '
        'TahsilatMakbuzuMenuItem
        '
        Me.TahsilatMakbuzuMenuItem.Name = "TahsilatMakbuzuMenuItem"
        Me.TahsilatMakbuzuMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TahsilatMakbuzuMenuItem.Text = "Tahsilat Makbuzu"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(162, 6)
        '
        'TediyeMakbuzuToolStripMenuItem
        '
        Me.TediyeMakbuzuToolStripMenuItem.Name = "TediyeMakbuzuToolStripMenuItem"
        Me.TediyeMakbuzuToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TediyeMakbuzuToolStripMenuItem.Text = "Tediye Makbuzu"
        '
        'IncelToolStripMenuItem
        '
        Me.IncelToolStripMenuItem.Image = CType(resources.GetObject("IncelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IncelToolStripMenuItem.Name = "IncelToolStripMenuItem"
        Me.IncelToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.IncelToolStripMenuItem.Text = "Incele"
        '
        'SilToolStripMenuItem
        '
        Me.SilToolStripMenuItem.Image = CType(resources.GetObject("SilToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SilToolStripMenuItem.Name = "SilToolStripMenuItem"
        Me.SilToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.SilToolStripMenuItem.Text = "Sil"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "Node1"
        TreeNode1.Text = "Cari Hesap Tahsilatı"
        TreeNode2.Name = "Node3"
        TreeNode2.Text = "Cari Hesap Odemesi"
        TreeNode3.Name = "Node0"
        TreeNode3.Text = "Cari Hesap Islemleri"
        TreeNode4.Name = "Node5"
        TreeNode4.Text = "Mal Alım Faturası"
        TreeNode5.Name = "Node7"
        TreeNode5.Text = "Satıs Iade Faturası"
        TreeNode6.Name = "Node9"
        TreeNode6.Text = "Alım Iade Faturası"
        TreeNode7.Name = "Node10"
        TreeNode7.Text = "Satıs Faturası"
        TreeNode8.Name = "Node4"
        TreeNode8.Text = "Faturalar"
        TreeNode9.Name = "GelirEkle"
        TreeNode9.Text = "Gelir Ekle"
        TreeNode10.Name = "GiderEkle"
        TreeNode10.Text = "Gider Ekle"
        TreeNode11.Name = "Node17"
        TreeNode11.Text = "Acılıs (Borc)"
        TreeNode12.Name = "Node18"
        TreeNode12.Text = "Acılıs (Alacak)"
        TreeNode13.Name = "Node19"
        TreeNode13.Text = "Virman (Borc)"
        TreeNode14.Name = "Node20"
        TreeNode14.Text = "Virman (Alacak)"
        TreeNode15.Name = "Node21"
        TreeNode15.Text = "Gider Pusulası"
        TreeNode16.Name = "Node22"
        TreeNode16.Text = "Kur Farkı (Borc)"
        TreeNode17.Name = "Node23"
        TreeNode17.Text = "Kur Farkı (Alacak)"
        TreeNode18.Name = "Node16"
        TreeNode18.Text = "Kasa Islemleri"
        TreeNode19.Name = "Node6"
        TreeNode19.Text = "Tediye Makbuzu"
        TreeNode20.Name = "Node4"
        TreeNode20.Text = "Tahsilat Makbuzu"
        TreeNode21.Name = "Node4"
        TreeNode21.Text = "Muhasebe Islemleri"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode8, TreeNode18, TreeNode21})
        Me.TreeView1.Size = New System.Drawing.Size(150, 627)
        Me.TreeView1.TabIndex = 61
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridKasaIslemler)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1101, 627)
        Me.SplitContainer1.SplitterDistance = 150
        Me.SplitContainer1.TabIndex = 64
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBoxKasa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.DtTarih2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtTarih1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(947, 60)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        '
        'CBoxKasa
        '
        Me.CBoxKasa.FormattingEnabled = True
        Me.CBoxKasa.Location = New System.Drawing.Point(77, 9)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.Size = New System.Drawing.Size(338, 21)
        Me.CBoxKasa.TabIndex = 68
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Kasa :"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(421, 35)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox2.TabIndex = 66
        Me.PictureBox2.TabStop = False
        '
        'DtTarih2
        '
        Me.DtTarih2.Location = New System.Drawing.Point(260, 33)
        Me.DtTarih2.Name = "DtTarih2"
        Me.DtTarih2.Size = New System.Drawing.Size(155, 20)
        Me.DtTarih2.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(244, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "-"
        '
        'DtTarih1
        '
        Me.DtTarih1.Location = New System.Drawing.Point(77, 33)
        Me.DtTarih1.Name = "DtTarih1"
        Me.DtTarih1.Size = New System.Drawing.Size(160, 20)
        Me.DtTarih1.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Tarih Aralıgı :"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(421, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 61
        Me.PictureBox1.TabStop = False
        '
        'FrmKasaIslemleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1101, 627)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmKasaIslemleri"
        Me.Text = "Kasa Islemleri"
        CType(Me.DataGridKasaIslemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridKasaIslemler As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents EkleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariHesapIslemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariHesapTahsilarıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CariHesapOdemesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents FaturalarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MalAlımFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SatısIadeFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents AlımIadeFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents SatısFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents KasaIslemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AcılısBorcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents AcılısAlacakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents VirmanBorcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents VirmanAlacakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents GiderPusulasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents KurFarkıBorcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents KurFarkıAlacakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankayaYatirilanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankadanCekilenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents MuhasebeIslemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TediyeMakbuzuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents GelirEkleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents GiderEkleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents DtTarih2 As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DtTarih1 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents SilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CBoxKasa As ComboBox
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents TahsilatMakbuzuMenuItem As ToolStripMenuItem
End Class
