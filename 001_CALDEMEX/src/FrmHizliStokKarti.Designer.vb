Partial Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHizliStokKarti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBoxDepo = New System.Windows.Forms.ComboBox()
        Me.CboxGrupKodu = New System.Windows.Forms.ComboBox()
        Me.CBoxBirim = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.BtnUrunEtiketiYazdir = New System.Windows.Forms.Button()
        Me.BtnRafEtiketiYazdir = New System.Windows.Forms.Button()
        Me.PanelDovizliRafEtiketi = New System.Windows.Forms.Panel()
        Me.CBoxPrinter = New System.Windows.Forms.ComboBox()
        Me.BtnRafOnizleme = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.CboxMuafiyetSebebi = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CBoxOkcKisim = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnResimFarklıKaydet = New System.Windows.Forms.Button()
        Me.BtnResimYapistir = New System.Windows.Forms.Button()
        Me.BtnResimBuyut = New System.Windows.Forms.Button()
        Me.SfBtnResimSil = New System.Windows.Forms.Button()
        Me.SfBtnResimEkle = New System.Windows.Forms.Button()
        Me.PicBoxResim = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtsira = New System.Windows.Forms.TextBox()
        Me.BtnBarkodHazirla = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtasgarimiktar = New System.Windows.Forms.TextBox()
        Me.CheckYerliUretim = New System.Windows.Forms.CheckBox()
        Me.CboxPluTipi = New System.Windows.Forms.ComboBox()
        Me.PBoxStokAdiAra = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PBoxStokKoduara = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPLUNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CboxZamanBirimi = New System.Windows.Forms.ComboBox()
        Me.TxtStokKodu = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CBoxKdv = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtRisk = New System.Windows.Forms.TextBox()
        Me.BtnTumUrunler = New System.Windows.Forms.Button()
        Me.DtSKT = New System.Windows.Forms.DateTimePicker()
        Me.CheckTerazi = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtBarkod = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtStokAdi = New System.Windows.Forms.TextBox()
        Me.TxtSatisFiyati4 = New System.Windows.Forms.TextBox()
        Me.TxtSatisFiyati3 = New System.Windows.Forms.TextBox()
        Me.TxtSatisFiyati2 = New System.Windows.Forms.TextBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.TxtSatisFiyati1 = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.BtnDuzelt = New System.Windows.Forms.Button()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtStMiktar = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtAlisFiyati = New System.Windows.Forms.TextBox()
        Me.DataGridStoklar = New System.Windows.Forms.DataGridView()
        Me.OpenFileResim = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelDovizliRafEtiketi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicBoxResim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxStokAdiAra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxStokKoduara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 178)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Depo "
        '
        'CBoxDepo
        '
        Me.CBoxDepo.FormattingEnabled = True
        Me.CBoxDepo.Location = New System.Drawing.Point(83, 175)
        Me.CBoxDepo.Name = "CBoxDepo"
        Me.CBoxDepo.Size = New System.Drawing.Size(227, 21)
        Me.CBoxDepo.TabIndex = 8
        '
        'CboxGrupKodu
        '
        Me.CboxGrupKodu.FormattingEnabled = True
        Me.CboxGrupKodu.Location = New System.Drawing.Point(83, 151)
        Me.CboxGrupKodu.Name = "CboxGrupKodu"
        Me.CboxGrupKodu.Size = New System.Drawing.Size(227, 21)
        Me.CboxGrupKodu.TabIndex = 7
        '
        'CBoxBirim
        '
        Me.CBoxBirim.FormattingEnabled = True
        Me.CBoxBirim.Location = New System.Drawing.Point(206, 127)
        Me.CBoxBirim.Name = "CBoxBirim"
        Me.CBoxBirim.Size = New System.Drawing.Size(104, 21)
        Me.CBoxBirim.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Barkod Kodu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Stok Adı"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(367, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Satıs Fiyatı 4"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(367, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Satıs Fiyatı 3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(367, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Satıs Fiyatı 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(367, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Satıs Fiyatı 1"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnUrunEtiketiYazdir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnRafEtiketiYazdir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelDovizliRafEtiketi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxMuafiyetSebebi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxOkcKisim)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsira)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnBarkodHazirla)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtasgarimiktar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckYerliUretim)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxPluTipi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PBoxStokAdiAra)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PBoxStokKoduara)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtPLUNo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxZamanBirimi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtStokKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxKdv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtRisk)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnTumUrunler)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DtSKT)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckTerazi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxDepo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxGrupKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxBirim)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtBarkod)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtStokAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSatisFiyati4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSatisFiyati3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSatisFiyati2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSatisFiyati1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtStMiktar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtAlisFiyati)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridStoklar)
        Me.SplitContainer1.Size = New System.Drawing.Size(1156, 627)
        Me.SplitContainer1.SplitterDistance = 319
        Me.SplitContainer1.TabIndex = 102
        '
        'BtnUrunEtiketiYazdir
        '
        Me.BtnUrunEtiketiYazdir.BackColor = System.Drawing.SystemColors.Control
        Me.BtnUrunEtiketiYazdir.ForeColor = System.Drawing.Color.Black
        Me.BtnUrunEtiketiYazdir.Image = CType(resources.GetObject("BtnUrunEtiketiYazdir.Image"), System.Drawing.Image)
        Me.BtnUrunEtiketiYazdir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUrunEtiketiYazdir.Location = New System.Drawing.Point(486, 261)
        Me.BtnUrunEtiketiYazdir.Name = "BtnUrunEtiketiYazdir"
        Me.BtnUrunEtiketiYazdir.Size = New System.Drawing.Size(89, 52)
        Me.BtnUrunEtiketiYazdir.TabIndex = 137
        Me.BtnUrunEtiketiYazdir.Text = "Ürün Etiketi"
        Me.BtnUrunEtiketiYazdir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUrunEtiketiYazdir.UseVisualStyleBackColor = False
        '
        'BtnRafEtiketiYazdir
        '
        Me.BtnRafEtiketiYazdir.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRafEtiketiYazdir.ForeColor = System.Drawing.Color.Black
        Me.BtnRafEtiketiYazdir.Image = CType(resources.GetObject("BtnRafEtiketiYazdir.Image"), System.Drawing.Image)
        Me.BtnRafEtiketiYazdir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRafEtiketiYazdir.Location = New System.Drawing.Point(391, 261)
        Me.BtnRafEtiketiYazdir.Name = "BtnRafEtiketiYazdir"
        Me.BtnRafEtiketiYazdir.Size = New System.Drawing.Size(89, 52)
        Me.BtnRafEtiketiYazdir.TabIndex = 136
        Me.BtnRafEtiketiYazdir.Text = "Raf Etiketi"
        Me.BtnRafEtiketiYazdir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRafEtiketiYazdir.UseVisualStyleBackColor = False
        '
        'PanelDovizliRafEtiketi
        '
        Me.PanelDovizliRafEtiketi.Controls.Add(Me.CBoxPrinter)
        Me.PanelDovizliRafEtiketi.Controls.Add(Me.BtnRafOnizleme)
        Me.PanelDovizliRafEtiketi.Controls.Add(Me.CheckedListBox1)
        Me.PanelDovizliRafEtiketi.Location = New System.Drawing.Point(912, 7)
        Me.PanelDovizliRafEtiketi.Name = "PanelDovizliRafEtiketi"
        Me.PanelDovizliRafEtiketi.Size = New System.Drawing.Size(124, 240)
        Me.PanelDovizliRafEtiketi.TabIndex = 135
        Me.PanelDovizliRafEtiketi.Visible = False
        '
        'CBoxPrinter
        '
        Me.CBoxPrinter.FormattingEnabled = True
        Me.CBoxPrinter.Location = New System.Drawing.Point(3, 3)
        Me.CBoxPrinter.Name = "CBoxPrinter"
        Me.CBoxPrinter.Size = New System.Drawing.Size(113, 21)
        Me.CBoxPrinter.TabIndex = 131
        '
        'BtnRafOnizleme
        '
        Me.BtnRafOnizleme.Location = New System.Drawing.Point(5, 180)
        Me.BtnRafOnizleme.Name = "BtnRafOnizleme"
        Me.BtnRafOnizleme.Size = New System.Drawing.Size(75, 55)
        Me.BtnRafOnizleme.TabIndex = 134
        Me.BtnRafOnizleme.Text = "Yazdır"
        Me.BtnRafOnizleme.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(5, 35)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(111, 139)
        Me.CheckedListBox1.TabIndex = 132
        '
        'CboxMuafiyetSebebi
        '
        Me.CboxMuafiyetSebebi.FormattingEnabled = True
        Me.CboxMuafiyetSebebi.Location = New System.Drawing.Point(83, 103)
        Me.CboxMuafiyetSebebi.Name = "CboxMuafiyetSebebi"
        Me.CboxMuafiyetSebebi.Size = New System.Drawing.Size(227, 21)
        Me.CboxMuafiyetSebebi.TabIndex = 130
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 13)
        Me.Label22.TabIndex = 129
        Me.Label22.Text = "Kdv Muafiyet"
        '
        'CBoxOkcKisim
        '
        Me.CBoxOkcKisim.FormattingEnabled = True
        Me.CBoxOkcKisim.Items.AddRange(New Object() {"20", "10", "1"})
        Me.CBoxOkcKisim.Location = New System.Drawing.Point(206, 79)
        Me.CBoxOkcKisim.Name = "CBoxOkcKisim"
        Me.CBoxOkcKisim.Size = New System.Drawing.Size(104, 21)
        Me.CBoxOkcKisim.TabIndex = 127
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Okc Kısım"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnResimFarklıKaydet)
        Me.GroupBox1.Controls.Add(Me.BtnResimYapistir)
        Me.GroupBox1.Controls.Add(Me.BtnResimBuyut)
        Me.GroupBox1.Controls.Add(Me.SfBtnResimSil)
        Me.GroupBox1.Controls.Add(Me.SfBtnResimEkle)
        Me.GroupBox1.Controls.Add(Me.PicBoxResim)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(677, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 221)
        Me.GroupBox1.TabIndex = 122
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resim"
        '
        'BtnResimFarklıKaydet
        '
        Me.BtnResimFarklıKaydet.AccessibleName = "Button"
        Me.BtnResimFarklıKaydet.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.BtnResimFarklıKaydet.Image = CType(resources.GetObject("BtnResimFarklıKaydet.Image"), System.Drawing.Image)
        Me.BtnResimFarklıKaydet.Location = New System.Drawing.Point(177, 180)
        Me.BtnResimFarklıKaydet.Name = "BtnResimFarklıKaydet"
        Me.BtnResimFarklıKaydet.Size = New System.Drawing.Size(33, 33)
        Me.BtnResimFarklıKaydet.TabIndex = 5
        Me.BtnResimFarklıKaydet.UseVisualStyleBackColor = True
        '
        'BtnResimYapistir
        '
        Me.BtnResimYapistir.AccessibleName = "Button"
        Me.BtnResimYapistir.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.BtnResimYapistir.Image = CType(resources.GetObject("BtnResimYapistir.Image"), System.Drawing.Image)
        Me.BtnResimYapistir.Location = New System.Drawing.Point(138, 180)
        Me.BtnResimYapistir.Name = "BtnResimYapistir"
        Me.BtnResimYapistir.Size = New System.Drawing.Size(33, 33)
        Me.BtnResimYapistir.TabIndex = 4
        Me.BtnResimYapistir.UseVisualStyleBackColor = True
        '
        'BtnResimBuyut
        '
        Me.BtnResimBuyut.AccessibleName = "Button"
        Me.BtnResimBuyut.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.BtnResimBuyut.Image = CType(resources.GetObject("BtnResimBuyut.Image"), System.Drawing.Image)
        Me.BtnResimBuyut.Location = New System.Drawing.Point(99, 180)
        Me.BtnResimBuyut.Name = "BtnResimBuyut"
        Me.BtnResimBuyut.Size = New System.Drawing.Size(33, 33)
        Me.BtnResimBuyut.TabIndex = 3
        Me.BtnResimBuyut.UseVisualStyleBackColor = True
        '
        'SfBtnResimSil
        '
        Me.SfBtnResimSil.AccessibleName = "Button"
        Me.SfBtnResimSil.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnResimSil.Image = CType(resources.GetObject("SfBtnResimSil.Image"), System.Drawing.Image)
        Me.SfBtnResimSil.Location = New System.Drawing.Point(61, 180)
        Me.SfBtnResimSil.Name = "SfBtnResimSil"
        Me.SfBtnResimSil.Size = New System.Drawing.Size(33, 33)
        Me.SfBtnResimSil.TabIndex = 2
        Me.SfBtnResimSil.UseVisualStyleBackColor = True
        '
        'SfBtnResimEkle
        '
        Me.SfBtnResimEkle.AccessibleName = "Button"
        Me.SfBtnResimEkle.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.SfBtnResimEkle.Image = CType(resources.GetObject("SfBtnResimEkle.Image"), System.Drawing.Image)
        Me.SfBtnResimEkle.Location = New System.Drawing.Point(22, 180)
        Me.SfBtnResimEkle.Name = "SfBtnResimEkle"
        Me.SfBtnResimEkle.Size = New System.Drawing.Size(33, 33)
        Me.SfBtnResimEkle.TabIndex = 1
        Me.SfBtnResimEkle.UseVisualStyleBackColor = True
        '
        'PicBoxResim
        '
        Me.PicBoxResim.BackColor = System.Drawing.Color.Silver
        Me.PicBoxResim.InitialImage = Nothing
        Me.PicBoxResim.Location = New System.Drawing.Point(8, 17)
        Me.PicBoxResim.Name = "PicBoxResim"
        Me.PicBoxResim.Size = New System.Drawing.Size(215, 161)
        Me.PicBoxResim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxResim.TabIndex = 0
        Me.PicBoxResim.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(842, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 121
        Me.Label21.Text = "Sıra"
        '
        'txtsira
        '
        Me.txtsira.Location = New System.Drawing.Point(868, 8)
        Me.txtsira.Name = "txtsira"
        Me.txtsira.Size = New System.Drawing.Size(32, 20)
        Me.txtsira.TabIndex = 120
        Me.txtsira.Text = "-1"
        '
        'BtnBarkodHazirla
        '
        Me.BtnBarkodHazirla.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBarkodHazirla.Image = CType(resources.GetObject("BtnBarkodHazirla.Image"), System.Drawing.Image)
        Me.BtnBarkodHazirla.Location = New System.Drawing.Point(316, 11)
        Me.BtnBarkodHazirla.Name = "BtnBarkodHazirla"
        Me.BtnBarkodHazirla.Size = New System.Drawing.Size(25, 22)
        Me.BtnBarkodHazirla.TabIndex = 1
        Me.BtnBarkodHazirla.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(367, 201)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = "Asgari Miktar"
        '
        'txtasgarimiktar
        '
        Me.txtasgarimiktar.Location = New System.Drawing.Point(435, 198)
        Me.txtasgarimiktar.Name = "txtasgarimiktar"
        Me.txtasgarimiktar.Size = New System.Drawing.Size(62, 20)
        Me.txtasgarimiktar.TabIndex = 24
        Me.txtasgarimiktar.Text = "0"
        '
        'CheckYerliUretim
        '
        Me.CheckYerliUretim.AutoSize = True
        Me.CheckYerliUretim.Location = New System.Drawing.Point(83, 225)
        Me.CheckYerliUretim.Name = "CheckYerliUretim"
        Me.CheckYerliUretim.Size = New System.Drawing.Size(79, 17)
        Me.CheckYerliUretim.TabIndex = 10
        Me.CheckYerliUretim.Text = "Yerli Üretim"
        Me.CheckYerliUretim.UseVisualStyleBackColor = True
        '
        'CboxPluTipi
        '
        Me.CboxPluTipi.FormattingEnabled = True
        Me.CboxPluTipi.Location = New System.Drawing.Point(553, 153)
        Me.CboxPluTipi.Name = "CboxPluTipi"
        Me.CboxPluTipi.Size = New System.Drawing.Size(98, 21)
        Me.CboxPluTipi.TabIndex = 25
        '
        'PBoxStokAdiAra
        '
        Me.PBoxStokAdiAra.Image = CType(resources.GetObject("PBoxStokAdiAra.Image"), System.Drawing.Image)
        Me.PBoxStokAdiAra.Location = New System.Drawing.Point(316, 60)
        Me.PBoxStokAdiAra.Name = "PBoxStokAdiAra"
        Me.PBoxStokAdiAra.Size = New System.Drawing.Size(20, 20)
        Me.PBoxStokAdiAra.TabIndex = 116
        Me.PBoxStokAdiAra.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(499, 156)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 13)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "PLU Tipi"
        '
        'PBoxStokKoduara
        '
        Me.PBoxStokKoduara.Image = CType(resources.GetObject("PBoxStokKoduara.Image"), System.Drawing.Image)
        Me.PBoxStokKoduara.Location = New System.Drawing.Point(316, 36)
        Me.PBoxStokKoduara.Name = "PBoxStokKoduara"
        Me.PBoxStokKoduara.Size = New System.Drawing.Size(20, 20)
        Me.PBoxStokKoduara.TabIndex = 115
        Me.PBoxStokKoduara.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(368, 157)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "PLU No"
        '
        'TxtPLUNo
        '
        Me.TxtPLUNo.Location = New System.Drawing.Point(435, 154)
        Me.TxtPLUNo.Name = "TxtPLUNo"
        Me.TxtPLUNo.Size = New System.Drawing.Size(62, 20)
        Me.TxtPLUNo.TabIndex = 22
        Me.TxtPLUNo.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = "Stok Kodu"
        '
        'CboxZamanBirimi
        '
        Me.CboxZamanBirimi.FormattingEnabled = True
        Me.CboxZamanBirimi.Items.AddRange(New Object() {"Gün"})
        Me.CboxZamanBirimi.Location = New System.Drawing.Point(553, 176)
        Me.CboxZamanBirimi.Name = "CboxZamanBirimi"
        Me.CboxZamanBirimi.Size = New System.Drawing.Size(98, 21)
        Me.CboxZamanBirimi.TabIndex = 26
        '
        'TxtStokKodu
        '
        Me.TxtStokKodu.Location = New System.Drawing.Point(83, 34)
        Me.TxtStokKodu.Name = "TxtStokKodu"
        Me.TxtStokKodu.Size = New System.Drawing.Size(227, 20)
        Me.TxtStokKodu.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(502, 179)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 13)
        Me.Label17.TabIndex = 66
        Me.Label17.Text = "Z. Birimi"
        '
        'CBoxKdv
        '
        Me.CBoxKdv.FormattingEnabled = True
        Me.CBoxKdv.Items.AddRange(New Object() {"20", "10", "1"})
        Me.CBoxKdv.Location = New System.Drawing.Point(83, 79)
        Me.CBoxKdv.Name = "CBoxKdv"
        Me.CBoxKdv.Size = New System.Drawing.Size(63, 21)
        Me.CBoxKdv.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(367, 179)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Risk Zamanı"
        '
        'TxtRisk
        '
        Me.TxtRisk.Location = New System.Drawing.Point(435, 176)
        Me.TxtRisk.Name = "TxtRisk"
        Me.TxtRisk.Size = New System.Drawing.Size(62, 20)
        Me.TxtRisk.TabIndex = 23
        Me.TxtRisk.Text = "0"
        '
        'BtnTumUrunler
        '
        Me.BtnTumUrunler.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTumUrunler.ForeColor = System.Drawing.Color.Black
        Me.BtnTumUrunler.Image = CType(resources.GetObject("BtnTumUrunler.Image"), System.Drawing.Image)
        Me.BtnTumUrunler.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTumUrunler.Location = New System.Drawing.Point(296, 261)
        Me.BtnTumUrunler.Name = "BtnTumUrunler"
        Me.BtnTumUrunler.Size = New System.Drawing.Size(89, 52)
        Me.BtnTumUrunler.TabIndex = 32
        Me.BtnTumUrunler.Text = "Tüm Ürünler"
        Me.BtnTumUrunler.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTumUrunler.UseVisualStyleBackColor = False
        '
        'DtSKT
        '
        Me.DtSKT.Location = New System.Drawing.Point(83, 199)
        Me.DtSKT.Name = "DtSKT"
        Me.DtSKT.Size = New System.Drawing.Size(227, 20)
        Me.DtSKT.TabIndex = 9
        '
        'CheckTerazi
        '
        Me.CheckTerazi.AutoSize = True
        Me.CheckTerazi.Location = New System.Drawing.Point(371, 130)
        Me.CheckTerazi.Name = "CheckTerazi"
        Me.CheckTerazi.Size = New System.Drawing.Size(87, 17)
        Me.CheckTerazi.TabIndex = 21
        Me.CheckTerazi.Text = "Terazi Ürünü"
        Me.CheckTerazi.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(677, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox1.TabIndex = 27
        Me.CheckBox1.Text = "Sık Kullanılanlara Ekle"
        Me.CheckBox1.UseVisualStyleBackColor = True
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
        Me.DataGridView4.Location = New System.Drawing.Point(776, 283)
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
        Me.DataGridView4.Size = New System.Drawing.Size(46, 30)
        Me.DataGridView4.TabIndex = 105
        Me.DataGridView4.TabStop = False
        Me.DataGridView4.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 204)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "TETT - SKT"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Grup Adı"
        '
        'TxtBarkod
        '
        Me.TxtBarkod.Location = New System.Drawing.Point(83, 12)
        Me.TxtBarkod.Name = "TxtBarkod"
        Me.TxtBarkod.Size = New System.Drawing.Size(227, 20)
        Me.TxtBarkod.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(171, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Birim"
        '
        'TxtStokAdi
        '
        Me.TxtStokAdi.Location = New System.Drawing.Point(83, 56)
        Me.TxtStokAdi.Name = "TxtStokAdi"
        Me.TxtStokAdi.Size = New System.Drawing.Size(227, 20)
        Me.TxtStokAdi.TabIndex = 3
        '
        'TxtSatisFiyati4
        '
        Me.TxtSatisFiyati4.Location = New System.Drawing.Point(434, 104)
        Me.TxtSatisFiyati4.Name = "TxtSatisFiyati4"
        Me.TxtSatisFiyati4.Size = New System.Drawing.Size(126, 20)
        Me.TxtSatisFiyati4.TabIndex = 19
        '
        'TxtSatisFiyati3
        '
        Me.TxtSatisFiyati3.Location = New System.Drawing.Point(434, 81)
        Me.TxtSatisFiyati3.Name = "TxtSatisFiyati3"
        Me.TxtSatisFiyati3.Size = New System.Drawing.Size(126, 20)
        Me.TxtSatisFiyati3.TabIndex = 17
        '
        'TxtSatisFiyati2
        '
        Me.TxtSatisFiyati2.Location = New System.Drawing.Point(434, 58)
        Me.TxtSatisFiyati2.Name = "TxtSatisFiyati2"
        Me.TxtSatisFiyati2.Size = New System.Drawing.Size(126, 20)
        Me.TxtSatisFiyati2.TabIndex = 15
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox7.Location = New System.Drawing.Point(563, 104)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(88, 21)
        Me.ComboBox7.TabIndex = 20
        Me.ComboBox7.Text = "Kdv Dahil"
        '
        'TxtSatisFiyati1
        '
        Me.TxtSatisFiyati1.Location = New System.Drawing.Point(434, 35)
        Me.TxtSatisFiyati1.Name = "TxtSatisFiyati1"
        Me.TxtSatisFiyati1.Size = New System.Drawing.Size(126, 20)
        Me.TxtSatisFiyati1.TabIndex = 13
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox6.Location = New System.Drawing.Point(563, 81)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(88, 21)
        Me.ComboBox6.TabIndex = 18
        Me.ComboBox6.Text = "Kdv Dahil"
        '
        'BtnKaydet
        '
        Me.BtnKaydet.BackColor = System.Drawing.SystemColors.Control
        Me.BtnKaydet.Enabled = False
        Me.BtnKaydet.ForeColor = System.Drawing.Color.Black
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKaydet.Location = New System.Drawing.Point(12, 261)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(89, 52)
        Me.BtnKaydet.TabIndex = 29
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKaydet.UseVisualStyleBackColor = False
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox5.Location = New System.Drawing.Point(563, 58)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(88, 21)
        Me.ComboBox5.TabIndex = 16
        Me.ComboBox5.Text = "Kdv Dahil"
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDuzelt.ForeColor = System.Drawing.Color.Black
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(107, 261)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(89, 52)
        Me.BtnDuzelt.TabIndex = 30
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = False
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox4.Location = New System.Drawing.Point(563, 35)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(88, 21)
        Me.ComboBox4.TabIndex = 14
        Me.ComboBox4.Text = "Kdv Dahil"
        '
        'BtnSil
        '
        Me.BtnSil.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSil.ForeColor = System.Drawing.Color.Black
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(201, 261)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(89, 52)
        Me.BtnSil.TabIndex = 31
        Me.BtnSil.Text = "Sil"
        Me.BtnSil.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSil.UseVisualStyleBackColor = False
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Kdv Dahil", "Kdv Hariç"})
        Me.ComboBox3.Location = New System.Drawing.Point(563, 11)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(88, 21)
        Me.ComboBox3.TabIndex = 12
        Me.ComboBox3.Text = "Kdv Dahil"
        '
        'DataGridView3
        '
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
        Me.DataGridView3.Location = New System.Drawing.Point(832, 283)
        Me.DataGridView3.Name = "DataGridView3"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView3.Size = New System.Drawing.Size(46, 30)
        Me.DataGridView3.TabIndex = 30
        Me.DataGridView3.TabStop = False
        Me.DataGridView3.Visible = False
        '
        'BtnKapat
        '
        Me.BtnKapat.BackColor = System.Drawing.SystemColors.Control
        Me.BtnKapat.ForeColor = System.Drawing.Color.Black
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(581, 261)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(89, 52)
        Me.BtnKapat.TabIndex = 33
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "Kdv Oranı"
        '
        'TxtStMiktar
        '
        Me.TxtStMiktar.Location = New System.Drawing.Point(83, 128)
        Me.TxtStMiktar.Name = "TxtStMiktar"
        Me.TxtStMiktar.Size = New System.Drawing.Size(63, 20)
        Me.TxtStMiktar.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(368, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Alıs Fiyatı"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "Stok Miktarı"
        '
        'TxtAlisFiyati
        '
        Me.TxtAlisFiyati.Location = New System.Drawing.Point(434, 12)
        Me.TxtAlisFiyati.Name = "TxtAlisFiyati"
        Me.TxtAlisFiyati.Size = New System.Drawing.Size(126, 20)
        Me.TxtAlisFiyati.TabIndex = 11
        '
        'DataGridStoklar
        '
        Me.DataGridStoklar.AllowUserToAddRows = False
        Me.DataGridStoklar.AllowUserToDeleteRows = False
        Me.DataGridStoklar.AllowUserToOrderColumns = True
        Me.DataGridStoklar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridStoklar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridStoklar.Location = New System.Drawing.Point(0, 0)
        Me.DataGridStoklar.Name = "DataGridStoklar"
        Me.DataGridStoklar.ReadOnly = True
        Me.DataGridStoklar.RowTemplate.Height = 24
        Me.DataGridStoklar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridStoklar.ShowCellToolTips = False
        Me.DataGridStoklar.Size = New System.Drawing.Size(1156, 304)
        Me.DataGridStoklar.TabIndex = 2
        '
        'OpenFileResim
        '
        Me.OpenFileResim.FileName = "OpenFileDialog1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(650, 267)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 92)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 103
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'FrmHizliStokKarti
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1156, 627)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmHizliStokKarti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Kartı"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelDovizliRafEtiketi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PicBoxResim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxStokAdiAra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxStokKoduara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
