Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSirket_Kodu = New System.Windows.Forms.TextBox()
        Me.TxtSirketAdi = New System.Windows.Forms.TextBox()
        Me.cboxil = New System.Windows.Forms.ComboBox()
        Me.cboxilce = New System.Windows.Forms.ComboBox()
        Me.txtvergidairesi = New System.Windows.Forms.TextBox()
        Me.txtvergidno = New System.Windows.Forms.TextBox()
        Me.txttelefon = New System.Windows.Forms.TextBox()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.txtadres = New System.Windows.Forms.TextBox()
        Me.cboxdataadres = New System.Windows.Forms.ComboBox()
        Me.txtcalismayili = New System.Windows.Forms.TextBox()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.BtnDuzelt = New System.Windows.Forms.Button()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnYeni = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chkcariyeirsaliyeler = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtad = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtsoyad = New System.Windows.Forms.TextBox()
        Me.BtnEarsivxlst = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtearsivxslt = New System.Windows.Forms.TextBox()
        Me.BtnEfaturaxlst = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtefaturaxslt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtEbelgeLimiti = New System.Windows.Forms.TextBox()
        Me.Checkstharfaturalar = New System.Windows.Forms.CheckBox()
        Me.CheckStokKoduBilgisiGonderilsin = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtYedekAdresi2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtYedekAdresi1 = New System.Windows.Forms.TextBox()
        Me.CheckSHOtoServisFisleri = New System.Windows.Forms.CheckBox()
        Me.CheckCHMuayeneFisleri = New System.Windows.Forms.CheckBox()
        Me.CheckCHOtoServisFisleri = New System.Windows.Forms.CheckBox()
        Me.Checkirskalem = New System.Windows.Forms.CheckBox()
        Me.Checksipfiskalem = New System.Windows.Forms.CheckBox()
        Me.CheckTETTUyarisi = New System.Windows.Forms.CheckBox()
        Me.CheckKSUyarisi = New System.Windows.Forms.CheckBox()
        Me.CheckCh_Irs_Degeri = New System.Windows.Forms.CheckBox()
        Me.CheckCh_Sip_Degeri = New System.Windows.Forms.CheckBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txteposta = New System.Windows.Forms.TextBox()
        Me.txtwebsite = New System.Windows.Forms.TextBox()
        Me.txtresim = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sube Kodu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Sirket Adı"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Il"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ilce"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Vergi Dairesi"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Vergi Numarası"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(274, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Adres"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(274, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Calısma Yılı"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Telefon"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 263)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Fax"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(274, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Data Adres"
        '
        'TxtSirket_Kodu
        '
        Me.TxtSirket_Kodu.Location = New System.Drawing.Point(99, 17)
        Me.TxtSirket_Kodu.Name = "TxtSirket_Kodu"
        Me.TxtSirket_Kodu.Size = New System.Drawing.Size(157, 20)
        Me.TxtSirket_Kodu.TabIndex = 1
        '
        'TxtSirketAdi
        '
        Me.TxtSirketAdi.Location = New System.Drawing.Point(99, 40)
        Me.TxtSirketAdi.Multiline = True
        Me.TxtSirketAdi.Name = "TxtSirketAdi"
        Me.TxtSirketAdi.Size = New System.Drawing.Size(157, 54)
        Me.TxtSirketAdi.TabIndex = 1
        '
        'cboxil
        '
        Me.cboxil.FormattingEnabled = True
        Me.cboxil.Location = New System.Drawing.Point(99, 143)
        Me.cboxil.Name = "cboxil"
        Me.cboxil.Size = New System.Drawing.Size(157, 21)
        Me.cboxil.TabIndex = 2
        '
        'cboxilce
        '
        Me.cboxilce.FormattingEnabled = True
        Me.cboxilce.Location = New System.Drawing.Point(99, 167)
        Me.cboxilce.Name = "cboxilce"
        Me.cboxilce.Size = New System.Drawing.Size(157, 21)
        Me.cboxilce.TabIndex = 2
        '
        'txtvergidairesi
        '
        Me.txtvergidairesi.Location = New System.Drawing.Point(99, 191)
        Me.txtvergidairesi.Name = "txtvergidairesi"
        Me.txtvergidairesi.Size = New System.Drawing.Size(157, 20)
        Me.txtvergidairesi.TabIndex = 3
        '
        'txtvergidno
        '
        Me.txtvergidno.Location = New System.Drawing.Point(99, 214)
        Me.txtvergidno.MaxLength = 11
        Me.txtvergidno.Name = "txtvergidno"
        Me.txtvergidno.Size = New System.Drawing.Size(157, 20)
        Me.txtvergidno.TabIndex = 3
        '
        'txttelefon
        '
        Me.txttelefon.Location = New System.Drawing.Point(99, 237)
        Me.txttelefon.Name = "txttelefon"
        Me.txttelefon.Size = New System.Drawing.Size(157, 20)
        Me.txttelefon.TabIndex = 3
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(99, 260)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(157, 20)
        Me.txtfax.TabIndex = 3
        '
        'txtadres
        '
        Me.txtadres.Location = New System.Drawing.Point(353, 17)
        Me.txtadres.Multiline = True
        Me.txtadres.Name = "txtadres"
        Me.txtadres.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtadres.Size = New System.Drawing.Size(259, 39)
        Me.txtadres.TabIndex = 1
        '
        'cboxdataadres
        '
        Me.cboxdataadres.FormattingEnabled = True
        Me.cboxdataadres.Location = New System.Drawing.Point(353, 60)
        Me.cboxdataadres.Name = "cboxdataadres"
        Me.cboxdataadres.Size = New System.Drawing.Size(157, 21)
        Me.cboxdataadres.TabIndex = 2
        '
        'txtcalismayili
        '
        Me.txtcalismayili.Location = New System.Drawing.Point(353, 84)
        Me.txtcalismayili.Name = "txtcalismayili"
        Me.txtcalismayili.Size = New System.Drawing.Size(157, 20)
        Me.txtcalismayili.TabIndex = 3
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(329, 361)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 23
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(248, 361)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(75, 46)
        Me.BtnDuzelt.TabIndex = 22
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = True
        '
        'BtnSil
        '
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(167, 361)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(75, 46)
        Me.BtnSil.TabIndex = 21
        Me.BtnSil.Text = "Sil"
        Me.BtnSil.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSil.UseVisualStyleBackColor = True
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKaydet.Location = New System.Drawing.Point(86, 361)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(75, 46)
        Me.BtnKaydet.TabIndex = 20
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnYeni
        '
        Me.BtnYeni.Image = CType(resources.GetObject("BtnYeni.Image"), System.Drawing.Image)
        Me.BtnYeni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYeni.Location = New System.Drawing.Point(5, 361)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(75, 46)
        Me.BtnYeni.TabIndex = 19
        Me.BtnYeni.Text = "Yeni"
        Me.BtnYeni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYeni.UseVisualStyleBackColor = True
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkcariyeirsaliyeler)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtad)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label23)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsoyad)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnEarsivxlst)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtearsivxslt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnEfaturaxlst)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtefaturaxslt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtEbelgeLimiti)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Checkstharfaturalar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckStokKoduBilgisiGonderilsin)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtYedekAdresi2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtYedekAdresi1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckSHOtoServisFisleri)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckCHMuayeneFisleri)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckCHOtoServisFisleri)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Checkirskalem)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Checksipfiskalem)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckTETTUyarisi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckKSUyarisi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckCh_Irs_Degeri)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckCh_Sip_Degeri)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtvergidno)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYeni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtcalismayili)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtfax)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txttelefon)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtvergidairesi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboxilce)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboxdataadres)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txteposta)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtwebsite)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtresim)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSirket_Kodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboxil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtSirketAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtadres)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(956, 475)
        Me.SplitContainer1.SplitterDistance = 416
        Me.SplitContainer1.TabIndex = 24
        '
        'chkcariyeirsaliyeler
        '
        Me.chkcariyeirsaliyeler.AutoSize = True
        Me.chkcariyeirsaliyeler.Location = New System.Drawing.Point(656, 263)
        Me.chkcariyeirsaliyeler.Name = "chkcariyeirsaliyeler"
        Me.chkcariyeirsaliyeler.Size = New System.Drawing.Size(163, 17)
        Me.chkcariyeirsaliyeler.TabIndex = 52
        Me.chkcariyeirsaliyeler.Text = "Cariye Irsaliyeleri Dahil Edilsin"
        Me.chkcariyeirsaliyeler.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 123)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Soyad"
        '
        'txtad
        '
        Me.txtad.Location = New System.Drawing.Point(99, 97)
        Me.txtad.Name = "txtad"
        Me.txtad.Size = New System.Drawing.Size(157, 20)
        Me.txtad.TabIndex = 51
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 100)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 13)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Ad"
        '
        'txtsoyad
        '
        Me.txtsoyad.Location = New System.Drawing.Point(99, 120)
        Me.txtsoyad.Name = "txtsoyad"
        Me.txtsoyad.Size = New System.Drawing.Size(157, 20)
        Me.txtsoyad.TabIndex = 50
        '
        'BtnEarsivxlst
        '
        Me.BtnEarsivxlst.Location = New System.Drawing.Point(516, 243)
        Me.BtnEarsivxlst.Name = "BtnEarsivxlst"
        Me.BtnEarsivxlst.Size = New System.Drawing.Size(37, 23)
        Me.BtnEarsivxlst.TabIndex = 47
        Me.BtnEarsivxlst.Text = "..."
        Me.BtnEarsivxlst.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(274, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 13)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "E-Arşiv Xslt"
        '
        'txtearsivxslt
        '
        Me.txtearsivxslt.Location = New System.Drawing.Point(353, 245)
        Me.txtearsivxslt.Name = "txtearsivxslt"
        Me.txtearsivxslt.Size = New System.Drawing.Size(157, 20)
        Me.txtearsivxslt.TabIndex = 46
        '
        'BtnEfaturaxlst
        '
        Me.BtnEfaturaxlst.Location = New System.Drawing.Point(516, 221)
        Me.BtnEfaturaxlst.Name = "BtnEfaturaxlst"
        Me.BtnEfaturaxlst.Size = New System.Drawing.Size(37, 23)
        Me.BtnEfaturaxlst.TabIndex = 44
        Me.BtnEfaturaxlst.Text = "..."
        Me.BtnEfaturaxlst.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(274, 226)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "E-Fatura Xslt"
        '
        'txtefaturaxslt
        '
        Me.txtefaturaxslt.Location = New System.Drawing.Point(353, 223)
        Me.txtefaturaxslt.Name = "txtefaturaxslt"
        Me.txtefaturaxslt.Size = New System.Drawing.Size(157, 20)
        Me.txtefaturaxslt.TabIndex = 43
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(274, 203)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "E-Belge Limiti"
        '
        'TxtEbelgeLimiti
        '
        Me.TxtEbelgeLimiti.Location = New System.Drawing.Point(353, 200)
        Me.TxtEbelgeLimiti.Name = "TxtEbelgeLimiti"
        Me.TxtEbelgeLimiti.Size = New System.Drawing.Size(157, 20)
        Me.TxtEbelgeLimiti.TabIndex = 41
        '
        'Checkstharfaturalar
        '
        Me.Checkstharfaturalar.AutoSize = True
        Me.Checkstharfaturalar.Location = New System.Drawing.Point(656, 148)
        Me.Checkstharfaturalar.Name = "Checkstharfaturalar"
        Me.Checkstharfaturalar.Size = New System.Drawing.Size(201, 17)
        Me.Checkstharfaturalar.TabIndex = 39
        Me.Checkstharfaturalar.Text = "Stok Hareketlerine Faturalar Eklensin"
        Me.Checkstharfaturalar.UseVisualStyleBackColor = True
        '
        'CheckStokKoduBilgisiGonderilsin
        '
        Me.CheckStokKoduBilgisiGonderilsin.AutoSize = True
        Me.CheckStokKoduBilgisiGonderilsin.Location = New System.Drawing.Point(656, 238)
        Me.CheckStokKoduBilgisiGonderilsin.Name = "CheckStokKoduBilgisiGonderilsin"
        Me.CheckStokKoduBilgisiGonderilsin.Size = New System.Drawing.Size(287, 17)
        Me.CheckStokKoduBilgisiGonderilsin.TabIndex = 38
        Me.CheckStokKoduBilgisiGonderilsin.Text = "E-Fatura/Arşiv Faturalarda Stok Kodu Bilgisi Gönderilsin"
        Me.CheckStokKoduBilgisiGonderilsin.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(274, 180)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Yedek Adresi 2"
        '
        'TxtYedekAdresi2
        '
        Me.TxtYedekAdresi2.Location = New System.Drawing.Point(353, 177)
        Me.TxtYedekAdresi2.Name = "TxtYedekAdresi2"
        Me.TxtYedekAdresi2.Size = New System.Drawing.Size(157, 20)
        Me.TxtYedekAdresi2.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(274, 157)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Yedek Adresi 1"
        '
        'TxtYedekAdresi1
        '
        Me.TxtYedekAdresi1.Location = New System.Drawing.Point(353, 154)
        Me.TxtYedekAdresi1.Name = "TxtYedekAdresi1"
        Me.TxtYedekAdresi1.Size = New System.Drawing.Size(157, 20)
        Me.TxtYedekAdresi1.TabIndex = 35
        '
        'CheckSHOtoServisFisleri
        '
        Me.CheckSHOtoServisFisleri.AutoSize = True
        Me.CheckSHOtoServisFisleri.Location = New System.Drawing.Point(656, 215)
        Me.CheckSHOtoServisFisleri.Name = "CheckSHOtoServisFisleri"
        Me.CheckSHOtoServisFisleri.Size = New System.Drawing.Size(238, 17)
        Me.CheckSHOtoServisFisleri.TabIndex = 33
        Me.CheckSHOtoServisFisleri.Text = "Stok Hareketlerine Oto Servis Fisleri Eklensin"
        Me.CheckSHOtoServisFisleri.UseVisualStyleBackColor = True
        '
        'CheckCHMuayeneFisleri
        '
        Me.CheckCHMuayeneFisleri.AutoSize = True
        Me.CheckCHMuayeneFisleri.Location = New System.Drawing.Point(656, 81)
        Me.CheckCHMuayeneFisleri.Name = "CheckCHMuayeneFisleri"
        Me.CheckCHMuayeneFisleri.Size = New System.Drawing.Size(263, 17)
        Me.CheckCHMuayeneFisleri.TabIndex = 31
        Me.CheckCHMuayeneFisleri.Text = "Cari Hesap Hareketlerine Muayene Fişleri Eklensin"
        Me.CheckCHMuayeneFisleri.UseVisualStyleBackColor = True
        '
        'CheckCHOtoServisFisleri
        '
        Me.CheckCHOtoServisFisleri.AutoSize = True
        Me.CheckCHOtoServisFisleri.Location = New System.Drawing.Point(656, 58)
        Me.CheckCHOtoServisFisleri.Name = "CheckCHOtoServisFisleri"
        Me.CheckCHOtoServisFisleri.Size = New System.Drawing.Size(268, 17)
        Me.CheckCHOtoServisFisleri.TabIndex = 30
        Me.CheckCHOtoServisFisleri.Text = "Cari Hesap Hareketlerine Oto Servis Fişleri Eklensin"
        Me.CheckCHOtoServisFisleri.UseVisualStyleBackColor = True
        '
        'Checkirskalem
        '
        Me.Checkirskalem.AutoSize = True
        Me.Checkirskalem.Location = New System.Drawing.Point(656, 169)
        Me.Checkirskalem.Name = "Checkirskalem"
        Me.Checkirskalem.Size = New System.Drawing.Size(203, 17)
        Me.Checkirskalem.TabIndex = 29
        Me.Checkirskalem.Text = "Stok Hareketlerine İrsaliyeler Eklensin"
        Me.Checkirskalem.UseVisualStyleBackColor = True
        '
        'Checksipfiskalem
        '
        Me.Checksipfiskalem.AutoSize = True
        Me.Checksipfiskalem.Location = New System.Drawing.Point(656, 192)
        Me.Checksipfiskalem.Name = "Checksipfiskalem"
        Me.Checksipfiskalem.Size = New System.Drawing.Size(220, 17)
        Me.Checksipfiskalem.TabIndex = 28
        Me.Checksipfiskalem.Text = "Stok Hareketlerine Sipariş Fişleri Eklensin"
        Me.Checksipfiskalem.UseVisualStyleBackColor = True
        '
        'CheckTETTUyarisi
        '
        Me.CheckTETTUyarisi.AutoSize = True
        Me.CheckTETTUyarisi.Location = New System.Drawing.Point(656, 127)
        Me.CheckTETTUyarisi.Name = "CheckTETTUyarisi"
        Me.CheckTETTUyarisi.Size = New System.Drawing.Size(146, 17)
        Me.CheckTETTUyarisi.TabIndex = 27
        Me.CheckTETTUyarisi.Text = "TETT/SKT Uyarısı Versin"
        Me.CheckTETTUyarisi.UseVisualStyleBackColor = True
        '
        'CheckKSUyarisi
        '
        Me.CheckKSUyarisi.AutoSize = True
        Me.CheckKSUyarisi.Location = New System.Drawing.Point(656, 104)
        Me.CheckKSUyarisi.Name = "CheckKSUyarisi"
        Me.CheckKSUyarisi.Size = New System.Drawing.Size(175, 17)
        Me.CheckKSUyarisi.TabIndex = 27
        Me.CheckKSUyarisi.Text = "Stok Kritik Seviye Uyarısı Versin"
        Me.CheckKSUyarisi.UseVisualStyleBackColor = True
        '
        'CheckCh_Irs_Degeri
        '
        Me.CheckCh_Irs_Degeri.AutoSize = True
        Me.CheckCh_Irs_Degeri.Location = New System.Drawing.Point(656, 35)
        Me.CheckCh_Irs_Degeri.Name = "CheckCh_Irs_Degeri"
        Me.CheckCh_Irs_Degeri.Size = New System.Drawing.Size(233, 17)
        Me.CheckCh_Irs_Degeri.TabIndex = 27
        Me.CheckCh_Irs_Degeri.Text = "Cari Hesap Hareketlerine İrsaliyeler Eklensin"
        Me.CheckCh_Irs_Degeri.UseVisualStyleBackColor = True
        '
        'CheckCh_Sip_Degeri
        '
        Me.CheckCh_Sip_Degeri.AutoSize = True
        Me.CheckCh_Sip_Degeri.Location = New System.Drawing.Point(656, 12)
        Me.CheckCh_Sip_Degeri.Name = "CheckCh_Sip_Degeri"
        Me.CheckCh_Sip_Degeri.Size = New System.Drawing.Size(250, 17)
        Me.CheckCh_Sip_Degeri.TabIndex = 27
        Me.CheckCh_Sip_Degeri.Text = "Cari Hesap Hareketlerine Sipariş Fişleri Eklensin"
        Me.CheckCh_Sip_Degeri.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(410, 364)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(48, 41)
        Me.DataGridView2.TabIndex = 26
        Me.DataGridView2.TabStop = False
        Me.DataGridView2.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 287)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "E-Posta"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(274, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Website"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(274, 134)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Resim"
        '
        'txteposta
        '
        Me.txteposta.Location = New System.Drawing.Point(99, 284)
        Me.txteposta.Name = "txteposta"
        Me.txteposta.Size = New System.Drawing.Size(157, 20)
        Me.txteposta.TabIndex = 1
        '
        'txtwebsite
        '
        Me.txtwebsite.Location = New System.Drawing.Point(353, 108)
        Me.txtwebsite.Name = "txtwebsite"
        Me.txtwebsite.Size = New System.Drawing.Size(157, 20)
        Me.txtwebsite.TabIndex = 1
        '
        'txtresim
        '
        Me.txtresim.Location = New System.Drawing.Point(353, 131)
        Me.txtresim.Name = "txtresim"
        Me.txtresim.Size = New System.Drawing.Size(157, 20)
        Me.txtresim.TabIndex = 1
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
        Me.DataGridView1.Size = New System.Drawing.Size(956, 55)
        Me.DataGridView1.TabIndex = 13
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 475)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sirket Kartı"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
