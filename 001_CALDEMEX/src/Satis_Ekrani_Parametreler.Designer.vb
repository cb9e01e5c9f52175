<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Satis_Ekrani_Parametreler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Satis_Ekrani_Parametreler))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCariKod = New System.Windows.Forms.TextBox()
        Me.TxtCariadi = New System.Windows.Forms.TextBox()
        Me.TxtNKasaKodu = New System.Windows.Forms.TextBox()
        Me.TxtNKasaAdi = New System.Windows.Forms.TextBox()
        Me.TxtKKasaKodu = New System.Windows.Forms.TextBox()
        Me.TxtKKasaAdi = New System.Windows.Forms.TextBox()
        Me.TxtDepoKodu = New System.Windows.Forms.TextBox()
        Me.TxtDepoAdi = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtSListSayisi = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtSYuk = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtSGen = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtTListSayisi = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtTYuk = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtTGen = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CheckNotlar = New System.Windows.Forms.CheckBox()
        Me.CheckUrunBilgisi = New System.Windows.Forms.CheckBox()
        Me.CheckUrunAraListe = New System.Windows.Forms.CheckBox()
        Me.CheckBekletmeListesi = New System.Windows.Forms.CheckBox()
        Me.CheckUrunAra = New System.Windows.Forms.CheckBox()
        Me.CheckTerazi = New System.Windows.Forms.CheckBox()
        Me.CheckSikkullanilanlar = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLcdEkranBaudrate = New System.Windows.Forms.TextBox()
        Me.CboxLcdEkranPortAdi = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CboxTeraziMarka = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBaudrate = New System.Windows.Forms.TextBox()
        Me.CBoxTeraziModel = New System.Windows.Forms.ComboBox()
        Me.CBoxPort = New System.Windows.Forms.ComboBox()
        Me.CBoxParity = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtStopbits = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtDatabits = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckFisYazdir = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.BtnDuzelt = New System.Windows.Forms.Button()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnYeni = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cari Kod"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cari Ad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Nakit Kasa Kodu"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Nakit Kasa Adı"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Kredi Kartı Kasa Kodu"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Kredi Kartı Kasa Adı"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Depo Kodu"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Depo Adı"
        '
        'TxtCariKod
        '
        Me.TxtCariKod.Location = New System.Drawing.Point(155, 20)
        Me.TxtCariKod.Name = "TxtCariKod"
        Me.TxtCariKod.Size = New System.Drawing.Size(100, 20)
        Me.TxtCariKod.TabIndex = 1
        '
        'TxtCariadi
        '
        Me.TxtCariadi.Location = New System.Drawing.Point(155, 44)
        Me.TxtCariadi.Name = "TxtCariadi"
        Me.TxtCariadi.Size = New System.Drawing.Size(219, 20)
        Me.TxtCariadi.TabIndex = 1
        '
        'TxtNKasaKodu
        '
        Me.TxtNKasaKodu.Location = New System.Drawing.Point(155, 68)
        Me.TxtNKasaKodu.Name = "TxtNKasaKodu"
        Me.TxtNKasaKodu.Size = New System.Drawing.Size(100, 20)
        Me.TxtNKasaKodu.TabIndex = 1
        '
        'TxtNKasaAdi
        '
        Me.TxtNKasaAdi.Location = New System.Drawing.Point(155, 92)
        Me.TxtNKasaAdi.Name = "TxtNKasaAdi"
        Me.TxtNKasaAdi.Size = New System.Drawing.Size(219, 20)
        Me.TxtNKasaAdi.TabIndex = 1
        '
        'TxtKKasaKodu
        '
        Me.TxtKKasaKodu.Location = New System.Drawing.Point(155, 116)
        Me.TxtKKasaKodu.Name = "TxtKKasaKodu"
        Me.TxtKKasaKodu.Size = New System.Drawing.Size(100, 20)
        Me.TxtKKasaKodu.TabIndex = 1
        '
        'TxtKKasaAdi
        '
        Me.TxtKKasaAdi.Location = New System.Drawing.Point(155, 140)
        Me.TxtKKasaAdi.Name = "TxtKKasaAdi"
        Me.TxtKKasaAdi.Size = New System.Drawing.Size(219, 20)
        Me.TxtKKasaAdi.TabIndex = 1
        '
        'TxtDepoKodu
        '
        Me.TxtDepoKodu.Location = New System.Drawing.Point(155, 164)
        Me.TxtDepoKodu.Name = "TxtDepoKodu"
        Me.TxtDepoKodu.Size = New System.Drawing.Size(100, 20)
        Me.TxtDepoKodu.TabIndex = 1
        '
        'TxtDepoAdi
        '
        Me.TxtDepoAdi.Location = New System.Drawing.Point(155, 188)
        Me.TxtDepoAdi.Name = "TxtDepoAdi"
        Me.TxtDepoAdi.Size = New System.Drawing.Size(219, 20)
        Me.TxtDepoAdi.TabIndex = 1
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckNotlar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckUrunBilgisi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckUrunAraListe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBekletmeListesi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckUrunAra)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckTerazi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckSikkullanilanlar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckFisYazdir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYeni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtDepoAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtDepoKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtKKasaAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtKKasaKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtNKasaAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtNKasaKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtCariadi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtCariKod)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(917, 450)
        Me.SplitContainer1.SplitterDistance = 377
        Me.SplitContainer1.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtSListSayisi)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.TxtSYuk)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.TxtSGen)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Location = New System.Drawing.Point(660, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(214, 110)
        Me.GroupBox4.TabIndex = 83
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sık Kullanılanlar Urun Resim Ebatları"
        '
        'TxtSListSayisi
        '
        Me.TxtSListSayisi.Location = New System.Drawing.Point(87, 74)
        Me.TxtSListSayisi.Name = "TxtSListSayisi"
        Me.TxtSListSayisi.Size = New System.Drawing.Size(100, 20)
        Me.TxtSListSayisi.TabIndex = 82
        Me.TxtSListSayisi.Text = "40"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "Listeleme Sayısı"
        '
        'TxtSYuk
        '
        Me.TxtSYuk.Location = New System.Drawing.Point(87, 51)
        Me.TxtSYuk.Name = "TxtSYuk"
        Me.TxtSYuk.Size = New System.Drawing.Size(100, 20)
        Me.TxtSYuk.TabIndex = 80
        Me.TxtSYuk.Text = "80"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 13)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Genişlik"
        '
        'TxtSGen
        '
        Me.TxtSGen.Location = New System.Drawing.Point(87, 28)
        Me.TxtSGen.Name = "TxtSGen"
        Me.TxtSGen.Size = New System.Drawing.Size(100, 20)
        Me.TxtSGen.TabIndex = 79
        Me.TxtSGen.Text = "80"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 75
        Me.Label21.Text = "Yükseklik"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtTListSayisi)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TxtTYuk)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TxtTGen)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Location = New System.Drawing.Point(660, 95)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(214, 110)
        Me.GroupBox3.TabIndex = 82
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Terazi Urun Resim Ebatları"
        '
        'TxtTListSayisi
        '
        Me.TxtTListSayisi.Location = New System.Drawing.Point(87, 74)
        Me.TxtTListSayisi.Name = "TxtTListSayisi"
        Me.TxtTListSayisi.Size = New System.Drawing.Size(100, 20)
        Me.TxtTListSayisi.TabIndex = 82
        Me.TxtTListSayisi.Text = "40"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 78)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 81
        Me.Label17.Text = "Listeleme Sayısı"
        '
        'TxtTYuk
        '
        Me.TxtTYuk.Location = New System.Drawing.Point(87, 51)
        Me.TxtTYuk.Name = "TxtTYuk"
        Me.TxtTYuk.Size = New System.Drawing.Size(100, 20)
        Me.TxtTYuk.TabIndex = 80
        Me.TxtTYuk.Text = "80"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "Genişlik"
        '
        'TxtTGen
        '
        Me.TxtTGen.Location = New System.Drawing.Point(87, 28)
        Me.TxtTGen.Name = "TxtTGen"
        Me.TxtTGen.Size = New System.Drawing.Size(100, 20)
        Me.TxtTGen.TabIndex = 79
        Me.TxtTGen.Text = "80"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Yükseklik"
        '
        'CheckNotlar
        '
        Me.CheckNotlar.AutoSize = True
        Me.CheckNotlar.Location = New System.Drawing.Point(429, 180)
        Me.CheckNotlar.Name = "CheckNotlar"
        Me.CheckNotlar.Size = New System.Drawing.Size(88, 17)
        Me.CheckNotlar.TabIndex = 88
        Me.CheckNotlar.Text = "Notlar Göster"
        Me.CheckNotlar.UseVisualStyleBackColor = True
        '
        'CheckUrunBilgisi
        '
        Me.CheckUrunBilgisi.AutoSize = True
        Me.CheckUrunBilgisi.Location = New System.Drawing.Point(429, 157)
        Me.CheckUrunBilgisi.Name = "CheckUrunBilgisi"
        Me.CheckUrunBilgisi.Size = New System.Drawing.Size(112, 17)
        Me.CheckUrunBilgisi.TabIndex = 87
        Me.CheckUrunBilgisi.Text = "Ürün Bilgisi Göster"
        Me.CheckUrunBilgisi.UseVisualStyleBackColor = True
        '
        'CheckUrunAraListe
        '
        Me.CheckUrunAraListe.AutoSize = True
        Me.CheckUrunAraListe.Location = New System.Drawing.Point(429, 134)
        Me.CheckUrunAraListe.Name = "CheckUrunAraListe"
        Me.CheckUrunAraListe.Size = New System.Drawing.Size(127, 17)
        Me.CheckUrunAraListe.TabIndex = 86
        Me.CheckUrunAraListe.Text = "Ürün Ara Liste Göster"
        Me.CheckUrunAraListe.UseVisualStyleBackColor = True
        '
        'CheckBekletmeListesi
        '
        Me.CheckBekletmeListesi.AutoSize = True
        Me.CheckBekletmeListesi.Location = New System.Drawing.Point(429, 111)
        Me.CheckBekletmeListesi.Name = "CheckBekletmeListesi"
        Me.CheckBekletmeListesi.Size = New System.Drawing.Size(136, 17)
        Me.CheckBekletmeListesi.TabIndex = 85
        Me.CheckBekletmeListesi.Text = "Bekletme Listesi Göster"
        Me.CheckBekletmeListesi.UseVisualStyleBackColor = True
        '
        'CheckUrunAra
        '
        Me.CheckUrunAra.AutoSize = True
        Me.CheckUrunAra.Location = New System.Drawing.Point(429, 88)
        Me.CheckUrunAra.Name = "CheckUrunAra"
        Me.CheckUrunAra.Size = New System.Drawing.Size(102, 17)
        Me.CheckUrunAra.TabIndex = 84
        Me.CheckUrunAra.Text = "Ürün Ara Göster"
        Me.CheckUrunAra.UseVisualStyleBackColor = True
        '
        'CheckTerazi
        '
        Me.CheckTerazi.AutoSize = True
        Me.CheckTerazi.Location = New System.Drawing.Point(429, 65)
        Me.CheckTerazi.Name = "CheckTerazi"
        Me.CheckTerazi.Size = New System.Drawing.Size(89, 17)
        Me.CheckTerazi.TabIndex = 83
        Me.CheckTerazi.Text = "Terazi Göster"
        Me.CheckTerazi.UseVisualStyleBackColor = True
        '
        'CheckSikkullanilanlar
        '
        Me.CheckSikkullanilanlar.AutoSize = True
        Me.CheckSikkullanilanlar.Location = New System.Drawing.Point(429, 42)
        Me.CheckSikkullanilanlar.Name = "CheckSikkullanilanlar"
        Me.CheckSikkullanilanlar.Size = New System.Drawing.Size(136, 17)
        Me.CheckSikkullanilanlar.TabIndex = 82
        Me.CheckSikkullanilanlar.Text = "Sık Kullanılanları Göster"
        Me.CheckSikkullanilanlar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtLcdEkranBaudrate)
        Me.GroupBox2.Controls.Add(Me.CboxLcdEkranPortAdi)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Location = New System.Drawing.Point(660, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 82)
        Me.GroupBox2.TabIndex = 81
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "8 Satır Müşteri Ekranı Bağlantı Ayarları"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "Port Adı"
        '
        'txtLcdEkranBaudrate
        '
        Me.txtLcdEkranBaudrate.Location = New System.Drawing.Point(67, 51)
        Me.txtLcdEkranBaudrate.Name = "txtLcdEkranBaudrate"
        Me.txtLcdEkranBaudrate.Size = New System.Drawing.Size(100, 20)
        Me.txtLcdEkranBaudrate.TabIndex = 79
        Me.txtLcdEkranBaudrate.Text = "2400"
        '
        'CboxLcdEkranPortAdi
        '
        Me.CboxLcdEkranPortAdi.FormattingEnabled = True
        Me.CboxLcdEkranPortAdi.Location = New System.Drawing.Point(67, 28)
        Me.CboxLcdEkranPortAdi.Name = "CboxLcdEkranPortAdi"
        Me.CboxLcdEkranPortAdi.Size = New System.Drawing.Size(121, 21)
        Me.CboxLcdEkranPortAdi.TabIndex = 71
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "Baud Rate"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.CboxTeraziMarka)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtBaudrate)
        Me.GroupBox1.Controls.Add(Me.CBoxTeraziModel)
        Me.GroupBox1.Controls.Add(Me.CBoxPort)
        Me.GroupBox1.Controls.Add(Me.CBoxParity)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtStopbits)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtDatabits)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 214)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 104)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Terazi Bağlantı Ayarları"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "Marka"
        '
        'CboxTeraziMarka
        '
        Me.CboxTeraziMarka.FormattingEnabled = True
        Me.CboxTeraziMarka.Items.AddRange(New Object() {"TEM", "CAS"})
        Me.CboxTeraziMarka.Location = New System.Drawing.Point(72, 16)
        Me.CboxTeraziMarka.Name = "CboxTeraziMarka"
        Me.CboxTeraziMarka.Size = New System.Drawing.Size(121, 21)
        Me.CboxTeraziMarka.TabIndex = 81
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(204, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 13)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Model"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Port Adı"
        '
        'TxtBaudrate
        '
        Me.TxtBaudrate.Location = New System.Drawing.Point(265, 64)
        Me.TxtBaudrate.Name = "TxtBaudrate"
        Me.TxtBaudrate.Size = New System.Drawing.Size(39, 20)
        Me.TxtBaudrate.TabIndex = 79
        Me.TxtBaudrate.Text = "9600"
        '
        'CBoxTeraziModel
        '
        Me.CBoxTeraziModel.FormattingEnabled = True
        Me.CBoxTeraziModel.Location = New System.Drawing.Point(265, 16)
        Me.CBoxTeraziModel.Name = "CBoxTeraziModel"
        Me.CBoxTeraziModel.Size = New System.Drawing.Size(121, 21)
        Me.CBoxTeraziModel.TabIndex = 71
        '
        'CBoxPort
        '
        Me.CBoxPort.FormattingEnabled = True
        Me.CBoxPort.Location = New System.Drawing.Point(72, 40)
        Me.CBoxPort.Name = "CBoxPort"
        Me.CBoxPort.Size = New System.Drawing.Size(121, 21)
        Me.CBoxPort.TabIndex = 71
        '
        'CBoxParity
        '
        Me.CBoxParity.FormattingEnabled = True
        Me.CBoxParity.Location = New System.Drawing.Point(72, 64)
        Me.CBoxParity.Name = "CBoxParity"
        Me.CBoxParity.Size = New System.Drawing.Size(121, 21)
        Me.CBoxParity.TabIndex = 78
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(204, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "DataBits"
        '
        'TxtStopbits
        '
        Me.TxtStopbits.Location = New System.Drawing.Point(350, 40)
        Me.TxtStopbits.Name = "TxtStopbits"
        Me.TxtStopbits.Size = New System.Drawing.Size(17, 20)
        Me.TxtStopbits.TabIndex = 77
        Me.TxtStopbits.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(289, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "StopBits"
        '
        'TxtDatabits
        '
        Me.TxtDatabits.Location = New System.Drawing.Point(265, 40)
        Me.TxtDatabits.Name = "TxtDatabits"
        Me.TxtDatabits.Size = New System.Drawing.Size(18, 20)
        Me.TxtDatabits.TabIndex = 76
        Me.TxtDatabits.Text = "8"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "Parity"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(204, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "Baud Rate"
        '
        'CheckFisYazdir
        '
        Me.CheckFisYazdir.AutoSize = True
        Me.CheckFisYazdir.Location = New System.Drawing.Point(429, 19)
        Me.CheckFisYazdir.Name = "CheckFisYazdir"
        Me.CheckFisYazdir.Size = New System.Drawing.Size(163, 17)
        Me.CheckFisYazdir.TabIndex = 69
        Me.CheckFisYazdir.Text = "Ödeme Alımında Fiş Yazdırsın"
        Me.CheckFisYazdir.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button9.Location = New System.Drawing.Point(261, 162)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(34, 22)
        Me.Button9.TabIndex = 68
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button8.Location = New System.Drawing.Point(261, 114)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(34, 22)
        Me.Button8.TabIndex = 67
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button7.Location = New System.Drawing.Point(261, 66)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(34, 22)
        Me.Button7.TabIndex = 66
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.Location = New System.Drawing.Point(261, 18)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(34, 22)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(350, 323)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 28
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(269, 323)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(75, 46)
        Me.BtnDuzelt.TabIndex = 27
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = True
        '
        'BtnSil
        '
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(188, 323)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(75, 46)
        Me.BtnSil.TabIndex = 26
        Me.BtnSil.Text = "Sil"
        Me.BtnSil.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSil.UseVisualStyleBackColor = True
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Enabled = False
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKaydet.Location = New System.Drawing.Point(107, 323)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(75, 46)
        Me.BtnKaydet.TabIndex = 25
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnYeni
        '
        Me.BtnYeni.Image = CType(resources.GetObject("BtnYeni.Image"), System.Drawing.Image)
        Me.BtnYeni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYeni.Location = New System.Drawing.Point(26, 323)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(75, 46)
        Me.BtnYeni.TabIndex = 24
        Me.BtnYeni.Text = "Yeni"
        Me.BtnYeni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYeni.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(917, 69)
        Me.DataGridView1.TabIndex = 50
        '
        'Satis_Ekrani_Parametreler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Satis_Ekrani_Parametreler"
        Me.Text = "Satış Ekranı Parametreler"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtCariKod As TextBox
    Friend WithEvents TxtCariadi As TextBox
    Friend WithEvents TxtNKasaKodu As TextBox
    Friend WithEvents TxtNKasaAdi As TextBox
    Friend WithEvents TxtKKasaKodu As TextBox
    Friend WithEvents TxtKKasaAdi As TextBox
    Friend WithEvents TxtDepoKodu As TextBox
    Friend WithEvents TxtDepoAdi As TextBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents BtnKapat As Button
    Friend WithEvents BtnDuzelt As Button
    Friend WithEvents BtnSil As Button
    Friend WithEvents BtnKaydet As Button
    Friend WithEvents BtnYeni As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents CheckFisYazdir As CheckBox
    Friend WithEvents CBoxPort As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtBaudrate As TextBox
    Friend WithEvents CBoxParity As ComboBox
    Friend WithEvents TxtStopbits As TextBox
    Friend WithEvents TxtDatabits As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtLcdEkranBaudrate As TextBox
    Friend WithEvents CboxLcdEkranPortAdi As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents CheckTerazi As CheckBox
    Friend WithEvents CheckSikkullanilanlar As CheckBox
    Friend WithEvents CheckNotlar As CheckBox
    Friend WithEvents CheckUrunBilgisi As CheckBox
    Friend WithEvents CheckUrunAraListe As CheckBox
    Friend WithEvents CheckBekletmeListesi As CheckBox
    Friend WithEvents CheckUrunAra As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TxtTYuk As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtTGen As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TxtTListSayisi As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TxtSListSayisi As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtSYuk As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtSGen As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents CBoxTeraziModel As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents CboxTeraziMarka As ComboBox
End Class
