<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTransfer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Ad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sira = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CboxCalismasayfasi = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdosyaadi = New System.Windows.Forms.TextBox()
        Me.CheckKdvDahil = New System.Windows.Forms.CheckBox()
        Me.CheckKontrol = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabFiyat = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.BtnGetir = New System.Windows.Forms.Button()
        Me.DataGridAlanlarFiyat = New System.Windows.Forms.DataGridView()
        Me.AdFiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiraFiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDosyaacfiyat = New System.Windows.Forms.Button()
        Me.BtnFiyatBaslat = New System.Windows.Forms.Button()
        Me.Checkfiyatkdvdahil = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboxCalismaSayfasiFiyat = New System.Windows.Forms.ComboBox()
        Me.txtdosyaadifiyat = New System.Windows.Forms.TextBox()
        Me.DataGridStoklar = New System.Windows.Forms.DataGridView()
        Me.BarkodKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokAdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlisFiyati1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SatisFiyati1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SatisFiyati2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SatisFiyati3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SatisFiyati4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KdvOran = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabFiyat.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridAlanlarFiyat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ad, Me.Sira})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(536, 448)
        Me.DataGridView1.TabIndex = 0
        '
        'Ad
        '
        Me.Ad.HeaderText = "Ad"
        Me.Ad.Name = "Ad"
        Me.Ad.Width = 120
        '
        'Sira
        '
        Me.Sira.HeaderText = "Sıra"
        Me.Sira.Name = "Sira"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(318, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 22)
        Me.Button1.TabIndex = 1
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(94, 142)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 43)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Başlat"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CboxCalismasayfasi
        '
        Me.CboxCalismasayfasi.FormattingEnabled = True
        Me.CboxCalismasayfasi.Location = New System.Drawing.Point(94, 26)
        Me.CboxCalismasayfasi.Name = "CboxCalismasayfasi"
        Me.CboxCalismasayfasi.Size = New System.Drawing.Size(167, 21)
        Me.CboxCalismasayfasi.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Çalışma Sayfası"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Dosya Adı"
        '
        'txtdosyaadi
        '
        Me.txtdosyaadi.Location = New System.Drawing.Point(94, 50)
        Me.txtdosyaadi.Name = "txtdosyaadi"
        Me.txtdosyaadi.Size = New System.Drawing.Size(219, 20)
        Me.txtdosyaadi.TabIndex = 13
        '
        'CheckKdvDahil
        '
        Me.CheckKdvDahil.AutoSize = True
        Me.CheckKdvDahil.Location = New System.Drawing.Point(94, 76)
        Me.CheckKdvDahil.Name = "CheckKdvDahil"
        Me.CheckKdvDahil.Size = New System.Drawing.Size(152, 17)
        Me.CheckKdvDahil.TabIndex = 14
        Me.CheckKdvDahil.Text = "Fiyatları Kdv Dahil Hesapla"
        Me.CheckKdvDahil.UseVisualStyleBackColor = True
        '
        'CheckKontrol
        '
        Me.CheckKontrol.AutoSize = True
        Me.CheckKontrol.Location = New System.Drawing.Point(94, 99)
        Me.CheckKontrol.Name = "CheckKontrol"
        Me.CheckKontrol.Size = New System.Drawing.Size(143, 17)
        Me.CheckKontrol.TabIndex = 15
        Me.CheckKontrol.Text = "Kayıtlı Ürün Kontrolü Yap"
        Me.CheckKontrol.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabFiyat)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(909, 480)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(901, 454)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Stok Veri Transferi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckKontrol)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckKdvDahil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxCalismasayfasi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtdosyaadi)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(895, 448)
        Me.SplitContainer1.SplitterDistance = 355
        Me.SplitContainer1.TabIndex = 0
        '
        'TabFiyat
        '
        Me.TabFiyat.Controls.Add(Me.SplitContainer2)
        Me.TabFiyat.Location = New System.Drawing.Point(4, 22)
        Me.TabFiyat.Name = "TabFiyat"
        Me.TabFiyat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFiyat.Size = New System.Drawing.Size(901, 454)
        Me.TabFiyat.TabIndex = 1
        Me.TabFiyat.Text = "Toplu Fiyat Güncelleme"
        Me.TabFiyat.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.BtnGetir)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridAlanlarFiyat)
        Me.SplitContainer2.Panel1.Controls.Add(Me.BtnDosyaacfiyat)
        Me.SplitContainer2.Panel1.Controls.Add(Me.BtnFiyatBaslat)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Checkfiyatkdvdahil)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CboxCalismaSayfasiFiyat)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdosyaadifiyat)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridStoklar)
        Me.SplitContainer2.Size = New System.Drawing.Size(895, 448)
        Me.SplitContainer2.SplitterDistance = 202
        Me.SplitContainer2.TabIndex = 1
        '
        'BtnGetir
        '
        Me.BtnGetir.Image = CType(resources.GetObject("BtnGetir.Image"), System.Drawing.Image)
        Me.BtnGetir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGetir.Location = New System.Drawing.Point(72, 142)
        Me.BtnGetir.Name = "BtnGetir"
        Me.BtnGetir.Size = New System.Drawing.Size(78, 43)
        Me.BtnGetir.TabIndex = 15
        Me.BtnGetir.Text = "Fiyatları Getir"
        Me.BtnGetir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGetir.UseVisualStyleBackColor = True
        '
        'DataGridAlanlarFiyat
        '
        Me.DataGridAlanlarFiyat.AllowUserToAddRows = False
        Me.DataGridAlanlarFiyat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridAlanlarFiyat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AdFiyat, Me.SiraFiyat})
        Me.DataGridAlanlarFiyat.Location = New System.Drawing.Point(365, 7)
        Me.DataGridAlanlarFiyat.Name = "DataGridAlanlarFiyat"
        Me.DataGridAlanlarFiyat.Size = New System.Drawing.Size(265, 178)
        Me.DataGridAlanlarFiyat.TabIndex = 0
        '
        'AdFiyat
        '
        Me.AdFiyat.HeaderText = "Ad"
        Me.AdFiyat.Name = "AdFiyat"
        Me.AdFiyat.Width = 120
        '
        'SiraFiyat
        '
        Me.SiraFiyat.HeaderText = "Sıra"
        Me.SiraFiyat.Name = "SiraFiyat"
        '
        'BtnDosyaacfiyat
        '
        Me.BtnDosyaacfiyat.Image = CType(resources.GetObject("BtnDosyaacfiyat.Image"), System.Drawing.Image)
        Me.BtnDosyaacfiyat.Location = New System.Drawing.Point(318, 49)
        Me.BtnDosyaacfiyat.Name = "BtnDosyaacfiyat"
        Me.BtnDosyaacfiyat.Size = New System.Drawing.Size(27, 22)
        Me.BtnDosyaacfiyat.TabIndex = 1
        Me.BtnDosyaacfiyat.UseVisualStyleBackColor = True
        '
        'BtnFiyatBaslat
        '
        Me.BtnFiyatBaslat.Image = CType(resources.GetObject("BtnFiyatBaslat.Image"), System.Drawing.Image)
        Me.BtnFiyatBaslat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnFiyatBaslat.Location = New System.Drawing.Point(156, 142)
        Me.BtnFiyatBaslat.Name = "BtnFiyatBaslat"
        Me.BtnFiyatBaslat.Size = New System.Drawing.Size(78, 43)
        Me.BtnFiyatBaslat.TabIndex = 1
        Me.BtnFiyatBaslat.Text = "Güncelle"
        Me.BtnFiyatBaslat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnFiyatBaslat.UseVisualStyleBackColor = True
        '
        'Checkfiyatkdvdahil
        '
        Me.Checkfiyatkdvdahil.AutoSize = True
        Me.Checkfiyatkdvdahil.Location = New System.Drawing.Point(94, 76)
        Me.Checkfiyatkdvdahil.Name = "Checkfiyatkdvdahil"
        Me.Checkfiyatkdvdahil.Size = New System.Drawing.Size(152, 17)
        Me.Checkfiyatkdvdahil.TabIndex = 14
        Me.Checkfiyatkdvdahil.Text = "Fiyatları Kdv Dahil Hesapla"
        Me.Checkfiyatkdvdahil.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Çalışma Sayfası"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Dosya Adı"
        '
        'CboxCalismaSayfasiFiyat
        '
        Me.CboxCalismaSayfasiFiyat.FormattingEnabled = True
        Me.CboxCalismaSayfasiFiyat.Location = New System.Drawing.Point(94, 26)
        Me.CboxCalismaSayfasiFiyat.Name = "CboxCalismaSayfasiFiyat"
        Me.CboxCalismaSayfasiFiyat.Size = New System.Drawing.Size(167, 21)
        Me.CboxCalismaSayfasiFiyat.TabIndex = 11
        '
        'txtdosyaadifiyat
        '
        Me.txtdosyaadifiyat.Location = New System.Drawing.Point(94, 50)
        Me.txtdosyaadifiyat.Name = "txtdosyaadifiyat"
        Me.txtdosyaadifiyat.Size = New System.Drawing.Size(219, 20)
        Me.txtdosyaadifiyat.TabIndex = 13
        '
        'DataGridStoklar
        '
        Me.DataGridStoklar.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.DataGridStoklar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridStoklar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridStoklar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridStoklar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BarkodKodu, Me.StokKodu, Me.StokAdi, Me.AlisFiyati1, Me.SatisFiyati1, Me.SatisFiyati2, Me.SatisFiyati3, Me.SatisFiyati4, Me.KdvOran})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridStoklar.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridStoklar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridStoklar.Location = New System.Drawing.Point(0, 0)
        Me.DataGridStoklar.Name = "DataGridStoklar"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridStoklar.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridStoklar.Size = New System.Drawing.Size(895, 242)
        Me.DataGridStoklar.TabIndex = 30
        Me.DataGridStoklar.TabStop = False
        '
        'BarkodKodu
        '
        Me.BarkodKodu.HeaderText = "Barkod Kodu"
        Me.BarkodKodu.Name = "BarkodKodu"
        '
        'StokKodu
        '
        Me.StokKodu.HeaderText = "Stok Kodu"
        Me.StokKodu.Name = "StokKodu"
        '
        'StokAdi
        '
        Me.StokAdi.HeaderText = "Stok Adı"
        Me.StokAdi.Name = "StokAdi"
        Me.StokAdi.Width = 250
        '
        'AlisFiyati1
        '
        Me.AlisFiyati1.HeaderText = "Alış Fiyatı"
        Me.AlisFiyati1.Name = "AlisFiyati1"
        '
        'SatisFiyati1
        '
        Me.SatisFiyati1.HeaderText = "Satış Fiyatı 1"
        Me.SatisFiyati1.Name = "SatisFiyati1"
        '
        'SatisFiyati2
        '
        Me.SatisFiyati2.HeaderText = "Satış Fiyatı 2"
        Me.SatisFiyati2.Name = "SatisFiyati2"
        '
        'SatisFiyati3
        '
        Me.SatisFiyati3.HeaderText = "Satış Fiyatı 3"
        Me.SatisFiyati3.Name = "SatisFiyati3"
        '
        'SatisFiyati4
        '
        Me.SatisFiyati4.HeaderText = "Satış Fiyatı 4"
        Me.SatisFiyati4.Name = "SatisFiyati4"
        '
        'KdvOran
        '
        Me.KdvOran.HeaderText = "Kdv"
        Me.KdvOran.Name = "KdvOran"
        '
        'FrmTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 480)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTransfer"
        Me.Text = "Veri Transfer"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabFiyat.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridAlanlarFiyat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents CboxCalismasayfasi As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtdosyaadi As TextBox
    Friend WithEvents CheckKdvDahil As CheckBox
    Friend WithEvents CheckKontrol As CheckBox
    Friend WithEvents Ad As DataGridViewTextBoxColumn
    Friend WithEvents Sira As DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TabFiyat As TabPage
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents BtnDosyaacfiyat As Button
    Friend WithEvents BtnFiyatBaslat As Button
    Friend WithEvents Checkfiyatkdvdahil As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CboxCalismaSayfasiFiyat As ComboBox
    Friend WithEvents txtdosyaadifiyat As TextBox
    Friend WithEvents DataGridAlanlarFiyat As DataGridView
    Friend WithEvents DataGridStoklar As DataGridView
    Friend WithEvents BtnGetir As Button
    Friend WithEvents BarkodKodu As DataGridViewTextBoxColumn
    Friend WithEvents StokKodu As DataGridViewTextBoxColumn
    Friend WithEvents StokAdi As DataGridViewTextBoxColumn
    Friend WithEvents AlisFiyati1 As DataGridViewTextBoxColumn
    Friend WithEvents SatisFiyati1 As DataGridViewTextBoxColumn
    Friend WithEvents SatisFiyati2 As DataGridViewTextBoxColumn
    Friend WithEvents SatisFiyati3 As DataGridViewTextBoxColumn
    Friend WithEvents SatisFiyati4 As DataGridViewTextBoxColumn
    Friend WithEvents KdvOran As DataGridViewTextBoxColumn
    Friend WithEvents AdFiyat As DataGridViewTextBoxColumn
    Friend WithEvents SiraFiyat As DataGridViewTextBoxColumn
End Class
