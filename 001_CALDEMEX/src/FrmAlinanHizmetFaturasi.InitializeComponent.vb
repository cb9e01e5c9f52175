Partial Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls and grid columns exist only after this call, so any other setup must follow it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is released even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlinanHizmetFaturasi))
        Me.Barkod_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Birim_Deger = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Fiyat2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim_Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnKolonIptal = New System.Windows.Forms.Button()
        Me.BtnKolonKaydet = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CariKartaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CboxPlasiyer = New System.Windows.Forms.ComboBox()
        Me.Cikis_Izleme_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridKalemler = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Depo_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Depo_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_turu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dovizli_Birim_fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtFaturatarihi = New System.Windows.Forms.DateTimePicker()
        Me.DtIrsaliyetarihi = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Indirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KaldirilanList = New System.Windows.Forms.ListBox()
        Me.Kdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_D_H = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Kdv_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLblCikart = New System.Windows.Forms.LinkLabel()
        Me.LinkLblEkle = New System.Windows.Forms.LinkLabel()
        Me.LinkLblHepsiniEkle = New System.Windows.Forms.LinkLabel()
        Me.LinkLblHepsinicikart = New System.Windows.Forms.LinkLabel()
        Me.Miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odeme_Sekli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ozel_Hareket_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelKolon = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Primary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan_Degeri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ReasonCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SatırEkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecilenList = New System.Windows.Forms.ListBox()
        Me.Siparis_Fis_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Siparis_Tarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.StokKartınaAitHareketlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stok_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Teslimat_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tur = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtFaturaNo = New System.Windows.Forms.TextBox()
        Me.TxtIslemNo = New System.Windows.Forms.TextBox()
        Me.TxtNetTutar = New System.Windows.Forms.TextBox()
        Me.TxtToplam = New System.Windows.Forms.TextBox()
        Me.TxtToplamEkVergiler = New System.Windows.Forms.TextBox()
        Me.TxtToplamIndirim = New System.Windows.Forms.TextBox()
        Me.TxtToplamKdv = New System.Windows.Forms.TextBox()
        Me.TxtToplamMasraf = New System.Windows.Forms.TextBox()
        Me.Vergi_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Orani = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vergi_Tutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtcariadi = New System.Windows.Forms.TextBox()
        Me.txtcarikod = New System.Windows.Forms.TextBox()
        Me.txtirsaliyeno = New System.Windows.Forms.TextBox()
        Me.CBoxKasa = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.DataGridView14 = New System.Windows.Forms.DataGridView()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtToplamTevkifat = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Alis_Fiyati1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CariKartaAitTekliflerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.HizmetKartınaAitTekliflerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.bin = New System.Windows.Forms.BindingSource(Me.components)
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.cols = New System.Windows.Forms.ListBox()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PanelKolon.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'Barkod_Kodu
        '
        Me.Barkod_Kodu.HeaderText = "Barkod Kodu"
        Me.Barkod_Kodu.Name = "Barkod_Kodu"
        '
        'Birim
        '
        Me.Birim.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Birim.HeaderText = "Birim"
        Me.Birim.Name = "Birim"
        Me.Birim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Birim.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Birim_Deger
        '
        Me.Birim_Deger.HeaderText = "Birim Deger"
        Me.Birim_Deger.Name = "Birim_Deger"
        Me.Birim_Deger.Visible = False
        '
        'Birim_Fiyat
        '
        Me.Birim_Fiyat.HeaderText = "Birim Fiyat"
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Visible = False
        '
        'Birim_Fiyat2
        '
        Me.Birim_Fiyat2.HeaderText = "Birim Fiyat"
        Me.Birim_Fiyat2.Name = "Birim_Fiyat2"
        '
        'Birim_Puan
        '
        Me.Birim_Puan.HeaderText = "Birim Puan"
        Me.Birim_Puan.Name = "Birim_Puan"
        Me.Birim_Puan.Visible = False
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
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button11.Location = New System.Drawing.Point(228, 14)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(26, 20)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "..."
        Me.Button11.UseCompatibleTextRendering = True
        Me.Button11.UseVisualStyleBackColor = True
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
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button19.Location = New System.Drawing.Point(243, 59)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(26, 20)
        Me.Button19.TabIndex = 48
        Me.Button19.TabStop = False
        Me.Button19.Text = "..."
        Me.Button19.UseCompatibleTextRendering = True
        Me.Button19.UseVisualStyleBackColor = True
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
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.Location = New System.Drawing.Point(243, 37)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 20)
        Me.Button6.TabIndex = 49
        Me.Button6.TabStop = False
        Me.Button6.Text = "..."
        Me.Button6.UseCompatibleTextRendering = True
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CariKartaAitHareketlerToolStripMenuItem
        '
        Me.CariKartaAitHareketlerToolStripMenuItem.Image = CType(resources.GetObject("CariKartaAitHareketlerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CariKartaAitHareketlerToolStripMenuItem.Name = "CariKartaAitHareketlerToolStripMenuItem"
        Me.CariKartaAitHareketlerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CariKartaAitHareketlerToolStripMenuItem.Text = "Cari Karta Ait Hareketler"
        '
        'CboxPlasiyer
        '
        Me.CboxPlasiyer.FormattingEnabled = True
        Me.CboxPlasiyer.Location = New System.Drawing.Point(81, 14)
        Me.CboxPlasiyer.Name = "CboxPlasiyer"
        Me.CboxPlasiyer.Size = New System.Drawing.Size(187, 21)
        Me.CboxPlasiyer.TabIndex = 50
        '
        'Cikis_Izleme_No
        '
        Me.Cikis_Izleme_No.HeaderText = "Cıkıs Izleme No"
        Me.Cikis_Izleme_No.Name = "Cikis_Izleme_No"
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SatırEkleToolStripMenuItem, Me.ToolStripSeparator1, Me.CariKartaAitHareketlerToolStripMenuItem, Me.ToolStripSeparator2, Me.StokKartınaAitHareketlerToolStripMenuItem, Me.HizmetKartınaAitTekliflerToolStripMenuItem, Me.ToolStripSeparator3, Me.CariKartaAitTekliflerToolStripMenuItem, Me.ToolStripSeparator4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 110)
        '
        'DataGridKalemler
        '
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tur, Me.NetTutar, Me.Birim_Puan, Me.Birim_Deger, Me.Barkod_Kodu, Me.Stok_Kodu, Me.Stok_Adi, Me.Miktar, Me.Birim, Me.Birim_Fiyat, Me.Birim_Fiyat2, Me.Kdv_D_H, Me.Dovizli_Birim_fiyat, Me.Doviz_turu, Me.Indirim, Me.Kdv, Me.Vergi_Kodu, Me.Vergi_Orani, Me.ReasonCode, Me.Tutar, Me.Doviz_tutari, Me.Kdv_Tutari, Me.Vergi_Tutari, Me.Ozel_Hareket_No, Me.Teslimat_no, Me.Cikis_Izleme_No, Me.Siparis_Fis_No, Me.Siparis_Tarihi, Me.Odeme_Sekli, Me.Depo_Kodu, Me.Depo_Adi, Me.Puan, Me.Puan_Degeri, Me.Primary, Me.Alis_Fiyati1})
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        Me.DataGridKalemler.Size = New System.Drawing.Size(1101, 178)
        Me.DataGridKalemler.TabIndex = 51
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(906, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(30, 20)
        Me.DataGridView1.TabIndex = 41
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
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
        'DataGridView12
        '
        Me.DataGridView12.AllowUserToAddRows = False
        Me.DataGridView12.AllowUserToDeleteRows = False
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.Size = New System.Drawing.Size(1087, 85)
        Me.DataGridView12.TabIndex = 6
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(870, 38)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(30, 23)
        Me.DataGridView2.TabIndex = 43
        Me.DataGridView2.Visible = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(942, 12)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(16, 20)
        Me.DataGridView3.TabIndex = 60
        Me.DataGridView3.Visible = False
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
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(906, 37)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.Size = New System.Drawing.Size(30, 24)
        Me.DataGridView5.TabIndex = 61
        Me.DataGridView5.Visible = False
        '
        'Depo_Adi
        '
        Me.Depo_Adi.HeaderText = "Depo Adı"
        Me.Depo_Adi.Name = "Depo_Adi"
        '
        'Depo_Kodu
        '
        Me.Depo_Kodu.HeaderText = "Depo Kodu"
        Me.Depo_Kodu.Name = "Depo_Kodu"
        '
        'Doviz_turu
        '
        Me.Doviz_turu.HeaderText = "Doviz Turu"
        Me.Doviz_turu.Name = "Doviz_Turu"
        '
        'Doviz_tutari
        '
        Me.Doviz_tutari.HeaderText = "Doviz Tutarı"
        Me.Doviz_tutari.Name = "Doviz_Tutari"
        '
        'Dovizli_Birim_fiyat
        '
        Me.Dovizli_Birim_fiyat.HeaderText = "Dovizli Birim Fiyat"
        Me.Dovizli_Birim_fiyat.Name = "Dovizli_Birim_Fiyat"
        '
        'DtFaturatarihi
        '
        Me.DtFaturatarihi.Location = New System.Drawing.Point(75, 40)
        Me.DtFaturatarihi.Name = "DtFaturatarihi"
        Me.DtFaturatarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtFaturatarihi.TabIndex = 1
        '
        'DtIrsaliyetarihi
        '
        Me.DtIrsaliyetarihi.Location = New System.Drawing.Point(75, 63)
        Me.DtIrsaliyetarihi.Name = "DtIrsaliyetarihi"
        Me.DtIrsaliyetarihi.Size = New System.Drawing.Size(156, 20)
        Me.DtIrsaliyetarihi.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtIrsaliyetarihi)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.DtFaturatarihi)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TxtFaturaNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 119)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox31)
        Me.GroupBox10.Location = New System.Drawing.Point(606, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(293, 92)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Acıklama"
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
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(253, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 119)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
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
        Me.GroupBox3.Controls.Add(Me.CBoxKasa)
        Me.GroupBox3.Controls.Add(Me.Label82)
        Me.GroupBox3.Location = New System.Drawing.Point(575, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 119)
        Me.GroupBox3.TabIndex = 65
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.DataGridView10)
        Me.GroupBox4.Controls.Add(Me.DataGridView4)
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
        Me.GroupBox4.Controls.Add(Me.TextBox60)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.TxtToplamTevkifat)
        Me.GroupBox4.Controls.Add(Me.BtnIptal)
        Me.GroupBox4.Controls.Add(Me.BtnKaydet)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1101, 189)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(261, 111)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Para Birimi"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox1)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(244, 45)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Genel"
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
        Me.GroupBox8.Size = New System.Drawing.Size(319, 92)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Sevkiyat"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button12)
        Me.GroupBox9.Controls.Add(Me.txtirsaliyeno)
        Me.GroupBox9.Controls.Add(Me.TextBox30)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Location = New System.Drawing.Point(333, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(268, 92)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Irsaliye"
        '
        'Indirim
        '
        Me.Indirim.HeaderText = "Indirim(%)"
        Me.Indirim.Name = "Indirim"
        '
        'KaldirilanList
        '
        Me.KaldirilanList.FormattingEnabled = True
        Me.KaldirilanList.Location = New System.Drawing.Point(14, 72)
        Me.KaldirilanList.Name = "KaldirilanList"
        Me.KaldirilanList.Size = New System.Drawing.Size(137, 225)
        Me.KaldirilanList.TabIndex = 0
        '
        'Kdv
        '
        Me.Kdv.HeaderText = "Kdv"
        Me.Kdv.Name = "Kdv"
        '
        'Kdv_D_H
        '
        Me.Kdv_D_H.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Kdv_D_H.HeaderText = "Dahil \ Hariç"
        Me.Kdv_D_H.Items.AddRange(New Object() {"Dahil", "Hariç"})
        Me.Kdv_D_H.Name = "Kdv_D_H"
        '
        'Kdv_Tutari
        '
        Me.Kdv_Tutari.HeaderText = "Kdv Tutarı"
        Me.Kdv_Tutari.Name = "Kdv_Tutari"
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Plasiyer Adı"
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
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(509, 150)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Net"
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "KDV Muafiyet "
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
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(773, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Işlem Dövizi"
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
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(508, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Toplam"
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
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Cari Kod"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Cari Adi"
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
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Irsaliye Tarihi"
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
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(279, 85)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 13)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "0"
        Me.Label30.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(240, 333)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 13)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "Depo Adı"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Düz. Saati"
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
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(12, 55)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(90, 13)
        Me.Label48.TabIndex = 46
        Me.Label48.Text = "Kaldırılan Kolonlar"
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(186, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 6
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
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 64)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 13)
        Me.Label65.TabIndex = 44
        Me.Label65.Text = "Otv Muafiyet "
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Islem No"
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
        'Miktar
        '
        Me.Miktar.HeaderText = "Miktar"
        Me.Miktar.Name = "Miktar"
        '
        'NetTutar
        '
        Me.NetTutar.HeaderText = "Net Tutar"
        Me.NetTutar.Name = "NetTutar"
        '
        'Odeme_Sekli
        '
        Me.Odeme_Sekli.HeaderText = "Odeme Sekli"
        Me.Odeme_Sekli.Name = "Odeme_Sekli"
        '
        'Ozel_Hareket_No
        '
        Me.Ozel_Hareket_No.HeaderText = "Ozel Hareket No"
        Me.Ozel_Hareket_No.Name = "Ozel_Hareket_No"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(360, 150)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 167)
        Me.Panel1.TabIndex = 62
        Me.Panel1.Visible = False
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
        Me.PanelKolon.TabIndex = 64
        Me.PanelKolon.Visible = False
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
        'Primary
        '
        Me.Primary.HeaderText = "Primary"
        Me.Primary.Name = "Primary"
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
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(174, 17)
        Me.RadioButton1.TabIndex = 52
        Me.RadioButton1.Text = "Stok Kartına Ait Tum Hareketler"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(183, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(138, 17)
        Me.RadioButton2.TabIndex = 53
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Cari Karta Ait Hareketler"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'ReasonCode
        '
        Me.ReasonCode.HeaderText = "ReasonCode"
        Me.ReasonCode.Name = "ReasonCode"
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
        'SatırEkleToolStripMenuItem
        '
        Me.SatırEkleToolStripMenuItem.Image = CType(resources.GetObject("SatırEkleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SatırEkleToolStripMenuItem.Name = "SatırEkleToolStripMenuItem"
        Me.SatırEkleToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SatırEkleToolStripMenuItem.Text = "Satır Ekle"
        '
        'SecilenList
        '
        Me.SecilenList.FormattingEnabled = True
        Me.SecilenList.Location = New System.Drawing.Point(241, 72)
        Me.SecilenList.Name = "SecilenList"
        Me.SecilenList.Size = New System.Drawing.Size(137, 225)
        Me.SecilenList.TabIndex = 1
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
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Size = New System.Drawing.Size(1101, 627)
        Me.SplitContainer1.SplitterDistance = 503
        Me.SplitContainer1.TabIndex = 61
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridView9)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox32)
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(1101, 503)
        Me.SplitContainer2.SplitterDistance = 128
        Me.SplitContainer2.TabIndex = 62
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataGridKalemler)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Panel2MinSize = 200
        Me.SplitContainer3.Size = New System.Drawing.Size(1101, 371)
        Me.SplitContainer3.SplitterDistance = 178
        Me.SplitContainer3.TabIndex = 0
        '
        'StokKartınaAitHareketlerToolStripMenuItem
        '
        Me.StokKartınaAitHareketlerToolStripMenuItem.Image = CType(resources.GetObject("StokKartınaAitHareketlerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StokKartınaAitHareketlerToolStripMenuItem.Name = "StokKartınaAitHareketlerToolStripMenuItem"
        Me.StokKartınaAitHareketlerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StokKartınaAitHareketlerToolStripMenuItem.Text = "Stok Kartına Ait Tum Hareketler"
        '
        'Stok_Adi
        '
        Me.Stok_Adi.HeaderText = "Stok Adı"
        Me.Stok_Adi.Name = "Stok_Adi"
        '
        'Stok_Kodu
        '
        Me.Stok_Kodu.HeaderText = "Stok Kodu"
        Me.Stok_Kodu.Name = "Stok_Kodu"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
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
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1093, 91)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diger Bilgiler"
        Me.TabPage2.UseVisualStyleBackColor = True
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
        'Teslimat_no
        '
        Me.Teslimat_no.HeaderText = "Teslimat No"
        Me.Teslimat_no.Name = "Teslimat_No"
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
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(75, 86)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(156, 20)
        Me.TextBox2.TabIndex = 3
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
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(372, 57)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(122, 20)
        Me.TextBox24.TabIndex = 38
        Me.TextBox24.TabStop = False
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(81, 60)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(156, 20)
        Me.TextBox25.TabIndex = 46
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(59, 15)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(163, 20)
        Me.TextBox27.TabIndex = 2
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(59, 41)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(246, 20)
        Me.TextBox28.TabIndex = 4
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
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(59, 15)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(163, 20)
        Me.TextBox30.TabIndex = 2
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(3, 16)
        Me.TextBox31.Multiline = True
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(287, 73)
        Me.TextBox31.TabIndex = 3
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(110, 61)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(156, 20)
        Me.TextBox4.TabIndex = 10
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(81, 38)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(156, 20)
        Me.TextBox8.TabIndex = 47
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
        'Tur
        '
        Me.Tur.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Tur.HeaderText = "Tur"
        Me.Tur.Items.AddRange(New Object() {"Malzeme", "Hizmet", "Indirim", "Sabit Kıymet", "Promosyon", "Depozito", "Masraf"})
        Me.Tur.Name = "Tur"
        Me.Tur.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tur.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Tutar
        '
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'TxtFaturaNo
        '
        Me.TxtFaturaNo.Location = New System.Drawing.Point(75, 17)
        Me.TxtFaturaNo.Name = "TxtFaturaNo"
        Me.TxtFaturaNo.Size = New System.Drawing.Size(156, 20)
        Me.TxtFaturaNo.TabIndex = 0
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(81, 82)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(187, 20)
        Me.TxtIslemNo.TabIndex = 52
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
        'Vergi_Tutari
        '
        Me.Vergi_Tutari.HeaderText = "Vergi Tutarı"
        Me.Vergi_Tutari.Name = "Vergi_Tutari"
        '
        'txtcariadi
        '
        Me.txtcariadi.Location = New System.Drawing.Point(110, 37)
        Me.txtcariadi.Name = "txtcariadi"
        Me.txtcariadi.Size = New System.Drawing.Size(156, 20)
        Me.txtcariadi.TabIndex = 6
        '
        'txtcarikod
        '
        Me.txtcarikod.Location = New System.Drawing.Point(110, 13)
        Me.txtcarikod.Name = "txtcarikod"
        Me.txtcarikod.Size = New System.Drawing.Size(156, 20)
        Me.txtcarikod.TabIndex = 4
        '
        'txtirsaliyeno
        '
        Me.txtirsaliyeno.Location = New System.Drawing.Point(59, 41)
        Me.txtirsaliyeno.Name = "txtirsaliyeno"
        Me.txtirsaliyeno.Size = New System.Drawing.Size(200, 20)
        Me.txtirsaliyeno.TabIndex = 4
        '
        'CBoxKasa
        '
        Me.CBoxKasa.FormattingEnabled = True
        Me.CBoxKasa.Location = New System.Drawing.Point(81, 59)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.Size = New System.Drawing.Size(124, 21)
        Me.CBoxKasa.TabIndex = 38
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"ALIM", "ISTISNA", "TEVKIFAT", "OZELMATRAH", "IHRACKAYITLI"})
        Me.ComboBox6.Location = New System.Drawing.Point(75, 109)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox6.TabIndex = 50
        Me.ComboBox6.Text = "ALIM"
        '
        'DataGridView14
        '
        Me.DataGridView14.AllowUserToAddRows = False
        Me.DataGridView14.AllowUserToDeleteRows = False
        Me.DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView14.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView14.Name = "DataGridView14"
        Me.DataGridView14.ReadOnly = True
        Me.DataGridView14.RowHeadersWidth = 23
        Me.DataGridView14.Size = New System.Drawing.Size(735, 143)
        Me.DataGridView14.TabIndex = 48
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
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(865, 11)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(0, 13)
        Me.Label24.TabIndex = 51
        Me.Label24.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(10, 142)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "VDNO"
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(13, 89)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "Vergi Tutarı"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 111)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(76, 13)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Ö.M. Muafiyet "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(870, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 13)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "ETTN"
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
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(10, 62)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(31, 13)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "Kasa"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(5, 3)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(162, 17)
        Me.RadioButton3.TabIndex = 49
        Me.RadioButton3.Text = "Stok Kartına Ait Tum Teklifler"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(185, 3)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(126, 17)
        Me.RadioButton4.TabIndex = 50
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Cari Karta Ait Teklifler"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.RadioButton3)
        Me.TabPage7.Controls.Add(Me.RadioButton4)
        Me.TabPage7.Controls.Add(Me.DataGridView14)
        Me.TabPage7.Controls.Add(Me.Label33)
        Me.TabPage7.Controls.Add(Me.Label34)
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(735, 143)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Teklifler"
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
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Fatura Tipi"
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
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(868, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Etiket"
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
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 94)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Para Birimi"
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
        'Alis_Fiyati1
        '
        Me.Alis_Fiyati1.HeaderText = "Alış Fiyatı"
        Me.Alis_Fiyati1.Name = "Alis_Fiyati1"
        Me.Alis_Fiyati1.Visible = False
        '
        'CariKartaAitTekliflerToolStripMenuItem
        '
        Me.CariKartaAitTekliflerToolStripMenuItem.Name = "CariKartaAitTekliflerToolStripMenuItem"
        Me.CariKartaAitTekliflerToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.CariKartaAitTekliflerToolStripMenuItem.Text = "Cari Karta Ait Teklifler"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(282, 82)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(86, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.TextBox35)
        Me.GroupBox11.Controls.Add(Me.TextBox36)
        Me.GroupBox11.Controls.Add(Me.TextBox37)
        Me.GroupBox11.Controls.Add(Me.TextBox38)
        Me.GroupBox11.Controls.Add(Me.TextBox39)
        Me.GroupBox11.Controls.Add(Me.TextBox40)
        Me.GroupBox11.Controls.Add(Me.TextBox41)
        Me.GroupBox11.Controls.Add(Me.TextBox42)
        Me.GroupBox11.Controls.Add(Me.TextBox43)
        Me.GroupBox11.Controls.Add(Me.TextBox44)
        Me.GroupBox11.Controls.Add(Me.TextBox49)
        Me.GroupBox11.Controls.Add(Me.TextBox50)
        Me.GroupBox11.Controls.Add(Me.TextBox51)
        Me.GroupBox11.Controls.Add(Me.TextBox52)
        Me.GroupBox11.Controls.Add(Me.TextBox56)
        Me.GroupBox11.Controls.Add(Me.TextBox57)
        Me.GroupBox11.Controls.Add(Me.TextBox58)
        Me.GroupBox11.Controls.Add(Me.TextBox59)
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.Label58)
        Me.GroupBox11.Controls.Add(Me.Label61)
        Me.GroupBox11.Controls.Add(Me.CheckBox1)
        Me.GroupBox11.Location = New System.Drawing.Point(600, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(560, 80)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.Text = ""
        Me.GroupBox11.TabStop = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.PictureBox1)
        Me.GroupBox15.Location = New System.Drawing.Point(1170, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(200, 80)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.Text = ""
        Me.GroupBox15.TabStop = False
        '
        'HizmetKartınaAitTekliflerToolStripMenuItem
        '
        Me.HizmetKartınaAitTekliflerToolStripMenuItem.Name = "HizmetKartınaAitTekliflerToolStripMenuItem"
        Me.HizmetKartınaAitTekliflerToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.HizmetKartınaAitTekliflerToolStripMenuItem.Text = "Hizmet Kartına Ait Teklifler"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 82)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(86, 20)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Label41"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(98, 82)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(86, 20)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Label58"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(190, 82)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(86, 20)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Label61"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(6, 16)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(86, 20)
        Me.TextBox35.TabIndex = 0
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(98, 16)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(86, 20)
        Me.TextBox36.TabIndex = 0
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(190, 16)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(86, 20)
        Me.TextBox37.TabIndex = 0
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(282, 16)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(86, 20)
        Me.TextBox38.TabIndex = 0
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(374, 16)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(86, 20)
        Me.TextBox39.TabIndex = 0
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(466, 16)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(86, 20)
        Me.TextBox40.TabIndex = 0
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(6, 38)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(86, 20)
        Me.TextBox41.TabIndex = 0
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(98, 38)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(86, 20)
        Me.TextBox42.TabIndex = 0
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(190, 38)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(86, 20)
        Me.TextBox43.TabIndex = 0
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(282, 38)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(86, 20)
        Me.TextBox44.TabIndex = 0
        '
        'TextBox49
        '
        Me.TextBox49.Location = New System.Drawing.Point(374, 38)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(86, 20)
        Me.TextBox49.TabIndex = 0
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(466, 38)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(86, 20)
        Me.TextBox50.TabIndex = 0
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(6, 60)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(86, 20)
        Me.TextBox51.TabIndex = 0
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(98, 60)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(86, 20)
        Me.TextBox52.TabIndex = 0
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(190, 60)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(86, 20)
        Me.TextBox56.TabIndex = 0
        '
        'TextBox57
        '
        Me.TextBox57.Location = New System.Drawing.Point(282, 60)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(86, 20)
        Me.TextBox57.TabIndex = 0
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(374, 60)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(86, 20)
        Me.TextBox58.TabIndex = 0
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(466, 60)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(86, 20)
        Me.TextBox59.TabIndex = 0
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(257, 6)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(257, 6)
        '
        'bin
        '
        '
        'bind
        '
        '
        'cols
        '
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ımageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmAlinanHizmetFaturasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.PanelKolon)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAlinanHizmetFaturasi"
        Me.Text = "Alınan Hizmet Faturası"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PanelKolon.ResumeLayout(False)
        Me.PanelKolon.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

        Me.DataGridKalemler.AllowUserToAddRows = True
    End Sub

End Class
