Partial Class FrmCariKart

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DataGridCariListe = New System.Windows.Forms.DataGridView()
        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnYeni = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnDuzelt = New System.Windows.Forms.Button()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCariKodu = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCariAdi = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtAdres = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CBoxUlkeKodu = New System.Windows.Forms.ComboBox()
        Me.CBoxUlke = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBoxIlKodu = New System.Windows.Forms.ComboBox()
        Me.CBoxIl = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBoxIlceKodu = New System.Windows.Forms.ComboBox()
        Me.CBoxIlce = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckSahisSirketi = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtVergiDaresi = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtVKN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtTCKNo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtAd = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtSoyad = New System.Windows.Forms.TextBox()
        Me.uprimary_Key = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtTelefon1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CboxPlasiyer = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.PicBoxResim = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SfBtnResimEkle = New System.Windows.Forms.Button()
        Me.SfBtnResimSil = New System.Windows.Forms.Button()
        Me.BtnResimBuyut = New System.Windows.Forms.Button()
        Me.BtnResimYapistir = New System.Windows.Forms.Button()
        Me.BtnResimFarklıKaydet = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResimEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResimKaldırToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KopyalaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MutabakatFormuHazırlaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSGönderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HesapEkstreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileResim = New System.Windows.Forms.OpenFileDialog()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridCariListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxResim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.BindingNavigator2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.BindingNavigator1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.SplitterDistance = 230
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.TabIndex = 1
        Me.SplitContainer3.SplitterDistance = 880
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridCariListe)
        Me.SplitContainer3.Panel1.Controls.Add(Me.BindingNavigator2)
        '
        'DataGridCariListe
        '
        Me.DataGridCariListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridCariListe.Name = "DataGridCariListe"
        Me.DataGridCariListe.TabIndex = 2
        Me.DataGridCariListe.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridCariListe.ReadOnly = True
        Me.DataGridCariListe.AllowUserToAddRows = False
        Me.DataGridCariListe.AllowUserToDeleteRows = False
        Me.DataGridCariListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'BindingNavigator2
        '
        Me.BindingNavigator2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator5})
        Me.BindingNavigator2.AddNewItem = Nothing
        Me.BindingNavigator2.DeleteItem = Nothing
        Me.BindingNavigator2.MoveFirstItem = Nothing
        Me.BindingNavigator2.MoveLastItem = Nothing
        Me.BindingNavigator2.MoveNextItem = Nothing
        Me.BindingNavigator2.MovePreviousItem = Nothing
        Me.BindingNavigator2.CountItem = Me.ToolStripLabel1
        Me.BindingNavigator2.PositionItem = Me.ToolStripTextBox1
        Me.BindingNavigator2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator2.Name = "BindingNavigator2"
        Me.BindingNavigator2.TabIndex = 3
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "İlk Kayıt"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Önceki Kayıt"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Text = "0"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "/ {0}"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Sonraki Kayıt"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Son Kayıt"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.BtnYeni)
        Me.SplitContainer3.Panel2.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer3.Panel2.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer3.Panel2.Controls.Add(Me.BtnSil)
        Me.SplitContainer3.Panel2.Controls.Add(Me.BtnKapat)
        '
        'BtnYeni
        '
        Me.BtnYeni.Location = New System.Drawing.Point(10,10)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(100,34)
        Me.BtnYeni.TabIndex = 4
        Me.BtnYeni.Text = "Yeni"
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Location = New System.Drawing.Point(10,48)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(100,34)
        Me.BtnKaydet.TabIndex = 5
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.Enabled = False
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Location = New System.Drawing.Point(10,86)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(100,34)
        Me.BtnDuzelt.TabIndex = 6
        Me.BtnDuzelt.Text = "Düzelt"
        '
        'BtnSil
        '
        Me.BtnSil.Location = New System.Drawing.Point(10,124)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(100,34)
        Me.BtnSil.TabIndex = 7
        Me.BtnSil.Text = "Sil"
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(10,162)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(100,34)
        Me.BtnKapat.TabIndex = 8
        Me.BtnKapat.Text = "Kapat"
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TxtCariKodu)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TxtCariAdi)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TxtAdres)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.uprimary_Key)
        Me.TabPage1.Controls.Add(Me.TextBox4)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.DataGridView3)
        Me.TabPage1.Controls.Add(Me.DataGridView4)
        Me.TabPage1.Controls.Add(Me.DataGridView5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 10
        Me.TabPage1.Text = "Genel Bilgiler"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10,10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120,20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Cari Kodu"
        Me.Label1.AutoSize = True
        '
        'TxtCariKodu
        '
        Me.TxtCariKodu.Location = New System.Drawing.Point(140,10)
        Me.TxtCariKodu.Name = "TxtCariKodu"
        Me.TxtCariKodu.Size = New System.Drawing.Size(120,20)
        Me.TxtCariKodu.TabIndex = 12
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(270,10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30,20)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10,38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120,20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Cari Adı"
        Me.Label2.AutoSize = True
        '
        'TxtCariAdi
        '
        Me.TxtCariAdi.Location = New System.Drawing.Point(140,38)
        Me.TxtCariAdi.Name = "TxtCariAdi"
        Me.TxtCariAdi.Size = New System.Drawing.Size(380,20)
        Me.TxtCariAdi.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10,66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120,20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Adres"
        Me.Label3.AutoSize = True
        '
        'TxtAdres
        '
        Me.TxtAdres.Location = New System.Drawing.Point(140,66)
        Me.TxtAdres.Name = "TxtAdres"
        Me.TxtAdres.Size = New System.Drawing.Size(380,40)
        Me.TxtAdres.TabIndex = 17
        Me.TxtAdres.Multiline = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.CBoxUlkeKodu)
        Me.GroupBox1.Controls.Add(Me.CBoxUlke)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBoxIlKodu)
        Me.GroupBox1.Controls.Add(Me.CBoxIl)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBoxIlceKodu)
        Me.GroupBox1.Controls.Add(Me.CBoxIlce)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.TextBox26)
        Me.GroupBox1.Location = New System.Drawing.Point(10,120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400,140)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.Text = "Adres Bilgileri"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(10,10)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120,20)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "Ülke"
        Me.Label46.AutoSize = True
        '
        'CBoxUlkeKodu
        '
        Me.CBoxUlkeKodu.Location = New System.Drawing.Point(140,10)
        Me.CBoxUlkeKodu.Name = "CBoxUlkeKodu"
        Me.CBoxUlkeKodu.Size = New System.Drawing.Size(120,21)
        Me.CBoxUlkeKodu.TabIndex = 20
        '
        'CBoxUlke
        '
        Me.CBoxUlke.Location = New System.Drawing.Point(270,10)
        Me.CBoxUlke.Name = "CBoxUlke"
        Me.CBoxUlke.Size = New System.Drawing.Size(120,21)
        Me.CBoxUlke.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10,38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120,20)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "İl"
        Me.Label4.AutoSize = True
        '
        'CBoxIlKodu
        '
        Me.CBoxIlKodu.Location = New System.Drawing.Point(140,38)
        Me.CBoxIlKodu.Name = "CBoxIlKodu"
        Me.CBoxIlKodu.Size = New System.Drawing.Size(120,21)
        Me.CBoxIlKodu.TabIndex = 23
        '
        'CBoxIl
        '
        Me.CBoxIl.Location = New System.Drawing.Point(270,38)
        Me.CBoxIl.Name = "CBoxIl"
        Me.CBoxIl.Size = New System.Drawing.Size(120,21)
        Me.CBoxIl.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10,66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120,20)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "İlçe"
        Me.Label5.AutoSize = True
        '
        'CBoxIlceKodu
        '
        Me.CBoxIlceKodu.Location = New System.Drawing.Point(140,66)
        Me.CBoxIlceKodu.Name = "CBoxIlceKodu"
        Me.CBoxIlceKodu.Size = New System.Drawing.Size(120,21)
        Me.CBoxIlceKodu.TabIndex = 26
        '
        'CBoxIlce
        '
        Me.CBoxIlce.Location = New System.Drawing.Point(270,66)
        Me.CBoxIlce.Name = "CBoxIlce"
        Me.CBoxIlce.Size = New System.Drawing.Size(120,21)
        Me.CBoxIlce.TabIndex = 27
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(10,94)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120,20)
        Me.Label36.TabIndex = 28
        Me.Label36.Text = "Posta Kodu"
        Me.Label36.AutoSize = True
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(140,94)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(120,20)
        Me.TextBox26.TabIndex = 29
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckSahisSirketi)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TxtVergiDaresi)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TxtVKN)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.TxtTCKNo)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.TxtAd)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.TxtSoyad)
        Me.GroupBox3.Location = New System.Drawing.Point(420,10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400,170)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.Text = "Vergi Bilgileri"
        '
        'CheckSahisSirketi
        '
        Me.CheckSahisSirketi.Location = New System.Drawing.Point(10,10)
        Me.CheckSahisSirketi.Name = "CheckSahisSirketi"
        Me.CheckSahisSirketi.Size = New System.Drawing.Size(120,20)
        Me.CheckSahisSirketi.TabIndex = 31
        Me.CheckSahisSirketi.Text = "Şahıs Şirketi"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10,38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120,20)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Vergi Dairesi"
        Me.Label11.AutoSize = True
        '
        'TxtVergiDaresi
        '
        Me.TxtVergiDaresi.Location = New System.Drawing.Point(140,38)
        Me.TxtVergiDaresi.Name = "TxtVergiDaresi"
        Me.TxtVergiDaresi.Size = New System.Drawing.Size(120,20)
        Me.TxtVergiDaresi.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10,66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120,20)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Vergi Kimlik No"
        Me.Label12.AutoSize = True
        '
        'TxtVKN
        '
        Me.TxtVKN.Location = New System.Drawing.Point(140,66)
        Me.TxtVKN.Name = "TxtVKN"
        Me.TxtVKN.Size = New System.Drawing.Size(120,20)
        Me.TxtVKN.TabIndex = 35
        Me.TxtVKN.MaxLength = 10
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(10,94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120,20)
        Me.Label30.TabIndex = 36
        Me.Label30.Text = "TC Kimlik No"
        Me.Label30.AutoSize = True
        '
        'TxtTCKNo
        '
        Me.TxtTCKNo.Location = New System.Drawing.Point(140,94)
        Me.TxtTCKNo.Name = "TxtTCKNo"
        Me.TxtTCKNo.Size = New System.Drawing.Size(120,20)
        Me.TxtTCKNo.TabIndex = 37
        Me.TxtTCKNo.MaxLength = 11
        Me.TxtTCKNo.Enabled = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10,122)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120,20)
        Me.Label35.TabIndex = 38
        Me.Label35.Text = "Adı"
        Me.Label35.AutoSize = True
        '
        'TxtAd
        '
        Me.TxtAd.Location = New System.Drawing.Point(140,122)
        Me.TxtAd.Name = "TxtAd"
        Me.TxtAd.Size = New System.Drawing.Size(120,20)
        Me.TxtAd.TabIndex = 39
        Me.TxtAd.Enabled = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(10,150)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120,20)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Soyadı"
        Me.Label37.AutoSize = True
        '
        'TxtSoyad
        '
        Me.TxtSoyad.Location = New System.Drawing.Point(140,150)
        Me.TxtSoyad.Name = "TxtSoyad"
        Me.TxtSoyad.Size = New System.Drawing.Size(120,20)
        Me.TxtSoyad.TabIndex = 41
        Me.TxtSoyad.Enabled = False
        '
        'uprimary_Key
        '
        Me.uprimary_Key.Location = New System.Drawing.Point(830,10)
        Me.uprimary_Key.Name = "uprimary_Key"
        Me.uprimary_Key.Size = New System.Drawing.Size(120,20)
        Me.uprimary_Key.TabIndex = 42
        Me.uprimary_Key.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(830,40)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(120,20)
        Me.TextBox4.TabIndex = 43
        Me.TextBox4.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.Location = New System.Drawing.Point(830,70)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(100,60)
        Me.DataGridView2.TabIndex = 44
        Me.DataGridView2.Visible = False
        '
        'DataGridView3
        '
        Me.DataGridView3.Location = New System.Drawing.Point(830,140)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(100,60)
        Me.DataGridView3.TabIndex = 45
        Me.DataGridView3.Visible = False
        '
        'DataGridView4
        '
        Me.DataGridView4.Location = New System.Drawing.Point(940,70)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(100,60)
        Me.DataGridView4.TabIndex = 46
        Me.DataGridView4.Visible = False
        '
        'DataGridView5
        '
        Me.DataGridView5.Location = New System.Drawing.Point(940,140)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(100,60)
        Me.DataGridView5.TabIndex = 47
        Me.DataGridView5.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.TextBox7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TextBox6)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.TextBox12)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.TxtTelefon1)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.TextBox28)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.TextBox27)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.TextBox29)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.TextBox8)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.TextBox9)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.TextBox30)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.TextBox13)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TextBox14)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.CboxPlasiyer)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.ComboBox5)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.DateTimePicker1)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.TextBox19)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.TextBox20)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.ComboBox2)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.TextBox21)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.ComboBox3)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.ComboBox12)
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.TextBox40)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.TextBox25)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 48
        Me.TabPage2.Text = "Ticari Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10,10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120,20)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Cari Kodu"
        Me.Label7.AutoSize = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(140,10)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(120,20)
        Me.TextBox7.TabIndex = 50
        Me.TextBox7.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(270,10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120,20)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Cari Adı"
        Me.Label8.AutoSize = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(400,10)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(120,20)
        Me.TextBox6.TabIndex = 52
        Me.TextBox6.ReadOnly = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10,38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120,20)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "İlgili Kişi"
        Me.Label24.AutoSize = True
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(140,38)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(120,20)
        Me.TextBox12.TabIndex = 54
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(270,38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120,20)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Telefon 1"
        Me.Label9.AutoSize = True
        '
        'TxtTelefon1
        '
        Me.TxtTelefon1.Location = New System.Drawing.Point(400,38)
        Me.TxtTelefon1.Name = "TxtTelefon1"
        Me.TxtTelefon1.Size = New System.Drawing.Size(120,20)
        Me.TxtTelefon1.TabIndex = 56
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(530,38)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120,20)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "Dahili"
        Me.Label31.AutoSize = True
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(660,38)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(120,20)
        Me.TextBox28.TabIndex = 58
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10,66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120,20)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "Telefon 2"
        Me.Label10.AutoSize = True
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(140,66)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(120,20)
        Me.TextBox27.TabIndex = 60
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(270,66)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120,20)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Dahili"
        Me.Label32.AutoSize = True
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(400,66)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(120,20)
        Me.TextBox29.TabIndex = 62
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(530,66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120,20)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Cep Telefonu"
        Me.Label6.AutoSize = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(660,66)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(120,20)
        Me.TextBox8.TabIndex = 64
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10,94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120,20)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "Fax"
        Me.Label13.AutoSize = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(140,94)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(120,20)
        Me.TextBox9.TabIndex = 66
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(270,94)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120,20)
        Me.Label33.TabIndex = 67
        Me.Label33.Text = "Dahili"
        Me.Label33.AutoSize = True
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(400,94)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(120,20)
        Me.TextBox30.TabIndex = 68
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(530,94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120,20)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "E-Posta"
        Me.Label14.AutoSize = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(660,94)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(120,20)
        Me.TextBox13.TabIndex = 70
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10,122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120,20)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "Web Sayfası"
        Me.Label15.AutoSize = True
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(140,122)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(120,20)
        Me.TextBox14.TabIndex = 72
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(270,122)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120,20)
        Me.Label16.TabIndex = 73
        Me.Label16.Text = "Plasiyer"
        Me.Label16.AutoSize = True
        '
        'CboxPlasiyer
        '
        Me.CboxPlasiyer.Location = New System.Drawing.Point(400,122)
        Me.CboxPlasiyer.Name = "CboxPlasiyer"
        Me.CboxPlasiyer.Size = New System.Drawing.Size(120,21)
        Me.CboxPlasiyer.TabIndex = 74
        Me.CboxPlasiyer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(530,122)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120,20)
        Me.Label49.TabIndex = 75
        Me.Label49.Text = "Cari Grup"
        Me.Label49.AutoSize = True
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(660,122)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(120,21)
        Me.ComboBox5.TabIndex = 76
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10,150)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120,20)
        Me.Label17.TabIndex = 77
        Me.Label17.Text = "Mutabakat Tarihi"
        Me.Label17.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(140,150)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120,20)
        Me.DateTimePicker1.TabIndex = 78
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(270,150)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120,20)
        Me.Label21.TabIndex = 79
        Me.Label21.Text = "Vade Günü"
        Me.Label21.AutoSize = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(400,150)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(120,20)
        Me.TextBox19.TabIndex = 80
        Me.TextBox19.Text = "0"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(530,150)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120,20)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "İskonto Oranı"
        Me.Label22.AutoSize = True
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(660,150)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(120,20)
        Me.TextBox20.TabIndex = 82
        Me.TextBox20.Text = "0"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10,178)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120,20)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Fiyat Türü"
        Me.Label23.AutoSize = True
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(140,178)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(120,21)
        Me.ComboBox2.TabIndex = 84
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(270,178)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120,20)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "Hesap Limiti"
        Me.Label25.AutoSize = True
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(400,178)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(120,20)
        Me.TextBox21.TabIndex = 86
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(530,178)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120,20)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "Kilit"
        Me.Label26.AutoSize = True
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(660,178)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(120,21)
        Me.ComboBox3.TabIndex = 88
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(10,206)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120,20)
        Me.Label29.TabIndex = 89
        Me.Label29.Text = "Senaryo"
        Me.Label29.AutoSize = True
        '
        'ComboBox12
        '
        Me.ComboBox12.Location = New System.Drawing.Point(140,206)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(120,21)
        Me.ComboBox12.TabIndex = 90
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(270,206)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(120,20)
        Me.CheckBox2.TabIndex = 91
        Me.CheckBox2.Text = "E-Fatura Mükellefi"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(400,206)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24,20)
        Me.PictureBox2.TabIndex = 92
        Me.PictureBox2.Visible = False
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(530,206)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120,20)
        Me.Label48.TabIndex = 93
        Me.Label48.Text = "TIG Kodu"
        Me.Label48.AutoSize = True
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(660,206)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(120,20)
        Me.TextBox40.TabIndex = 94
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(790,206)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(30,20)
        Me.Button4.TabIndex = 95
        Me.Button4.Text = "..."
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.RadioButton1)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.RadioButton4)
        Me.GroupBox5.Location = New System.Drawing.Point(10,240)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(560,50)
        Me.GroupBox5.TabIndex = 96
        Me.GroupBox5.Text = "Cari Tipi"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(10,10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120,20)
        Me.Label47.TabIndex = 97
        Me.Label47.Text = "Tipi"
        Me.Label47.AutoSize = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(140,10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(100,20)
        Me.RadioButton1.TabIndex = 98
        Me.RadioButton1.Text = "Alıcı"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(270,10)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(100,20)
        Me.RadioButton2.TabIndex = 99
        Me.RadioButton2.Text = "Satıcı"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(400,10)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(100,20)
        Me.RadioButton3.TabIndex = 100
        Me.RadioButton3.Text = "Kefil"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(530,10)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100,20)
        Me.RadioButton4.TabIndex = 101
        Me.RadioButton4.Text = "Diger"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(580,255)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(120,20)
        Me.TextBox25.TabIndex = 102
        Me.TextBox25.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(580,285)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100,26)
        Me.Button1.TabIndex = 103
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.DataGridView7)
        Me.TabPage3.Controls.Add(Me.BindingNavigator1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 104
        Me.TabPage3.Text = "Banka Bilgileri"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.TextBox35)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.TextBox34)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.TextBox36)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.TextBox37)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.TextBox38)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.TextBox41)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.TextBox39)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.ComboBox8)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.ComboBox9)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(800,150)
        Me.GroupBox4.TabIndex = 105
        Me.GroupBox4.Text = "Banka Hesabı"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10,10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120,20)
        Me.Label39.TabIndex = 106
        Me.Label39.Text = "Cari Kodu"
        Me.Label39.AutoSize = True
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(140,10)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(120,20)
        Me.TextBox35.TabIndex = 107
        Me.TextBox35.ReadOnly = True
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(270,10)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(120,20)
        Me.Label40.TabIndex = 108
        Me.Label40.Text = "Cari Adı"
        Me.Label40.AutoSize = True
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(400,10)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(120,20)
        Me.TextBox34.TabIndex = 109
        Me.TextBox34.ReadOnly = True
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(10,38)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120,20)
        Me.Label38.TabIndex = 110
        Me.Label38.Text = "Banka Adı"
        Me.Label38.AutoSize = True
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(140,38)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(120,20)
        Me.TextBox36.TabIndex = 111
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(270,38)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120,20)
        Me.Label41.TabIndex = 112
        Me.Label41.Text = "Şube Kodu / Adı"
        Me.Label41.AutoSize = True
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(400,38)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(120,20)
        Me.TextBox37.TabIndex = 113
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(10,66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(120,20)
        Me.Label42.TabIndex = 114
        Me.Label42.Text = "Hesap No"
        Me.Label42.AutoSize = True
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(140,66)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(120,20)
        Me.TextBox38.TabIndex = 115
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(270,66)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120,20)
        Me.Label43.TabIndex = 116
        Me.Label43.Text = "Hesap Kodu"
        Me.Label43.AutoSize = True
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(400,66)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(120,20)
        Me.TextBox41.TabIndex = 117
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(10,94)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120,20)
        Me.Label44.TabIndex = 118
        Me.Label44.Text = "Iban No"
        Me.Label44.AutoSize = True
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(140,94)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(250,20)
        Me.TextBox39.TabIndex = 119
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(270,94)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120,20)
        Me.Label45.TabIndex = 120
        Me.Label45.Text = "Hesap Sahibi"
        Me.Label45.AutoSize = True
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(400,94)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(120,21)
        Me.ComboBox8.TabIndex = 121
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10,122)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120,20)
        Me.Label34.TabIndex = 122
        Me.Label34.Text = "Döviz Türü"
        Me.Label34.AutoSize = True
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(140,122)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(120,21)
        Me.ComboBox9.TabIndex = 123
        '
        'DataGridView7
        '
        Me.DataGridView7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.TabIndex = 124
        Me.DataGridView7.ReadOnly = True
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButton1, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.TabIndex = 125
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.Text = "İlk"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.Text = "Önceki"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Text = "0"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.Text = "Sonraki"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.Text = "Son"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Yeni"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.Text = "Ekle"
        Me.BindingNavigatorAddNewItem.Enabled = False
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.Text = "Sil"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.TextBox23)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.TextBox22)
        Me.TabPage4.Controls.Add(Me.TextBox24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.TabIndex = 126
        Me.TabPage4.Text = "Açıklama"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10,10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120,20)
        Me.Label27.TabIndex = 127
        Me.Label27.Text = "Cari Kodu"
        Me.Label27.AutoSize = True
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(140,10)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(120,20)
        Me.TextBox23.TabIndex = 128
        Me.TextBox23.ReadOnly = True
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(270,10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120,20)
        Me.Label28.TabIndex = 129
        Me.Label28.Text = "Cari Adı"
        Me.Label28.AutoSize = True
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(400,10)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(120,20)
        Me.TextBox22.TabIndex = 130
        Me.TextBox22.ReadOnly = True
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(10,40)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(600,200)
        Me.TextBox24.TabIndex = 131
        Me.TextBox24.Multiline = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.TextBox16)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.TextBox15)
        Me.TabPage5.Controls.Add(Me.PicBoxResim)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.TabIndex = 132
        Me.TabPage5.Text = "Resim"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10,10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120,20)
        Me.Label18.TabIndex = 133
        Me.Label18.Text = "Cari Kodu"
        Me.Label18.AutoSize = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(140,10)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(120,20)
        Me.TextBox16.TabIndex = 134
        Me.TextBox16.ReadOnly = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(270,10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120,20)
        Me.Label19.TabIndex = 135
        Me.Label19.Text = "Cari Adı"
        Me.Label19.AutoSize = True
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(400,10)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(120,20)
        Me.TextBox15.TabIndex = 136
        Me.TextBox15.ReadOnly = True
        '
        'PicBoxResim
        '
        Me.PicBoxResim.Location = New System.Drawing.Point(10,40)
        Me.PicBoxResim.Name = "PicBoxResim"
        Me.PicBoxResim.Size = New System.Drawing.Size(240,200)
        Me.PicBoxResim.TabIndex = 137
        Me.PicBoxResim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxResim.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SfBtnResimEkle)
        Me.GroupBox2.Controls.Add(Me.SfBtnResimSil)
        Me.GroupBox2.Controls.Add(Me.BtnResimBuyut)
        Me.GroupBox2.Controls.Add(Me.BtnResimYapistir)
        Me.GroupBox2.Controls.Add(Me.BtnResimFarklıKaydet)
        Me.GroupBox2.Location = New System.Drawing.Point(260,40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150,200)
        Me.GroupBox2.TabIndex = 138
        Me.GroupBox2.Text = "Resim"
        '
        'SfBtnResimEkle
        '
        Me.SfBtnResimEkle.Location = New System.Drawing.Point(10,10)
        Me.SfBtnResimEkle.Name = "SfBtnResimEkle"
        Me.SfBtnResimEkle.Size = New System.Drawing.Size(100,26)
        Me.SfBtnResimEkle.TabIndex = 139
        Me.SfBtnResimEkle.Text = "Resim Ekle"
        '
        'SfBtnResimSil
        '
        Me.SfBtnResimSil.Location = New System.Drawing.Point(10,38)
        Me.SfBtnResimSil.Name = "SfBtnResimSil"
        Me.SfBtnResimSil.Size = New System.Drawing.Size(100,26)
        Me.SfBtnResimSil.TabIndex = 140
        Me.SfBtnResimSil.Text = "Resim Sil"
        '
        'BtnResimBuyut
        '
        Me.BtnResimBuyut.Location = New System.Drawing.Point(10,66)
        Me.BtnResimBuyut.Name = "BtnResimBuyut"
        Me.BtnResimBuyut.Size = New System.Drawing.Size(100,26)
        Me.BtnResimBuyut.TabIndex = 141
        Me.BtnResimBuyut.Text = "Büyüt"
        '
        'BtnResimYapistir
        '
        Me.BtnResimYapistir.Location = New System.Drawing.Point(10,94)
        Me.BtnResimYapistir.Name = "BtnResimYapistir"
        Me.BtnResimYapistir.Size = New System.Drawing.Size(100,26)
        Me.BtnResimYapistir.TabIndex = 142
        Me.BtnResimYapistir.Text = "Yapıştır"
        '
        'BtnResimFarklıKaydet
        '
        Me.BtnResimFarklıKaydet.Location = New System.Drawing.Point(10,122)
        Me.BtnResimFarklıKaydet.Name = "BtnResimFarklıKaydet"
        Me.BtnResimFarklıKaydet.Size = New System.Drawing.Size(100,26)
        Me.BtnResimFarklıKaydet.TabIndex = 143
        Me.BtnResimFarklıKaydet.Text = "Farklı Kaydet"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.SplitContainer2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.TabIndex = 144
        Me.TabPage6.Text = "Hareketler"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.TabIndex = 145
        Me.SplitContainer2.SplitterDistance = 40
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label69)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox61)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label68)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox60)
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(10,10)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(120,20)
        Me.Label69.TabIndex = 146
        Me.Label69.Text = "Cari Kodu"
        Me.Label69.AutoSize = True
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(140,10)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(120,20)
        Me.TextBox61.TabIndex = 147
        Me.TextBox61.ReadOnly = True
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(270,10)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(120,20)
        Me.Label68.TabIndex = 148
        Me.Label68.Text = "Cari Adı"
        Me.Label68.AutoSize = True
        '
        'TextBox60
        '
        Me.TextBox60.Location = New System.Drawing.Point(400,10)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(120,20)
        Me.TextBox60.TabIndex = 149
        Me.TextBox60.ReadOnly = True
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        '
        'DataGridView1
        '
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 150
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ListView1)
        Me.GroupBox13.Controls.Add(Me.Button15)
        Me.GroupBox13.Controls.Add(Me.Button16)
        Me.GroupBox13.Controls.Add(Me.Button14)
        Me.GroupBox13.Controls.Add(Me.DataGridView10)
        Me.GroupBox13.Location = New System.Drawing.Point(300,150)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(420,260)
        Me.GroupBox13.TabIndex = 151
        Me.GroupBox13.Text = "Mutabakat Formu"
        Me.GroupBox13.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(10,20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(400,180)
        Me.ListView1.TabIndex = 152
        Me.ListView1.SmallImageList = Me.ımageList1
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(10,210)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100,34)
        Me.Button15.TabIndex = 153
        Me.Button15.Text = "Önizle"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(120,210)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(100,34)
        Me.Button16.TabIndex = 154
        Me.Button16.Text = "Tasarla"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(230,210)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100,34)
        Me.Button14.TabIndex = 155
        Me.Button14.Text = "Kapat"
        '
        'DataGridView10
        '
        Me.DataGridView10.Location = New System.Drawing.Point(340,210)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(60,34)
        Me.DataGridView10.TabIndex = 156
        Me.DataGridView10.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResimEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.ResimKaldırToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ResimEkleToolStripMenuItem
        '
        Me.ResimEkleToolStripMenuItem.Name = "ResimEkleToolStripMenuItem"
        Me.ResimEkleToolStripMenuItem.Text = "Resim Ekle"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ResimKaldırToolStripMenuItem
        '
        Me.ResimKaldırToolStripMenuItem.Name = "ResimKaldırToolStripMenuItem"
        Me.ResimKaldırToolStripMenuItem.Text = "Resim Kaldır"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KopyalaToolStripMenuItem, Me.ToolStripSeparator2, Me.MutabakatFormuHazırlaToolStripMenuItem, Me.SMSGönderToolStripMenuItem, Me.HesapEkstreToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'KopyalaToolStripMenuItem
        '
        Me.KopyalaToolStripMenuItem.Name = "KopyalaToolStripMenuItem"
        Me.KopyalaToolStripMenuItem.Text = "Kopyala"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'MutabakatFormuHazırlaToolStripMenuItem
        '
        Me.MutabakatFormuHazırlaToolStripMenuItem.Name = "MutabakatFormuHazırlaToolStripMenuItem"
        Me.MutabakatFormuHazırlaToolStripMenuItem.Text = "Mutabakat Formu Hazırla"
        '
        'SMSGönderToolStripMenuItem
        '
        Me.SMSGönderToolStripMenuItem.Name = "SMSGönderToolStripMenuItem"
        Me.SMSGönderToolStripMenuItem.Text = "SMS Gönder"
        '
        'HesapEkstreToolStripMenuItem
        '
        Me.HesapEkstreToolStripMenuItem.Name = "HesapEkstreToolStripMenuItem"
        Me.HesapEkstreToolStripMenuItem.Text = "Hesap Ekstresi"
        '
        'OpenFileResim
        '
        Me.OpenFileResim.FileName = ""
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        '
        'FrmCariKart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 650)
        Me.KeyPreview = True
        Me.Text = "Cari Kart"
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmCariKart"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.BindingNavigator1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.BindingNavigator2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridCariListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxResim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Me.ComboBox2.Items.AddRange(New Object() {"1-1.Fiyat", "2-2.Fiyat", "3-3.Fiyat", "4-4.Fiyat"})
        Me.ComboBox3.Items.AddRange(New Object() {"Etkin", "Pasif"})
        Me.ComboBox12.Items.AddRange(New Object() {"TEMELFATURA", "TICARIFATURA", "KAMU"})

    End Sub

End Class
