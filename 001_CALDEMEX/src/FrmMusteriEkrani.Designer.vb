<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMusteriEkrani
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMusteriEkrani))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.MusteriEkraniGrid = New System.Windows.Forms.DataGridView()
        Me.BirimPuan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTutar1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tip1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirimDeger1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BarkodKodu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokAdi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Miktar1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birim1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BirimFiyat1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdvli_Fiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdvli_Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizliBirimFiyat1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizTuru1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indirim1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvTipi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Otv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DovizTutari1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokKodu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tur1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KdvTutari1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvTutari1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OzelHareketNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeslimatNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CikisIzlemeNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiparisFisNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiparisTarihi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OdemeSekli1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlasiyerKodu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlasiyerAdi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DepoKodu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DepoAdi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PuanDegeri1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Primary1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FiyatTipi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Miktari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.KurTutarlariGrid = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.MusteriEkraniGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.KurTutarlariGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.MusteriEkraniGrid)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 317
        Me.SplitContainer1.TabIndex = 0
        '
        'MusteriEkraniGrid
        '
        Me.MusteriEkraniGrid.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.MusteriEkraniGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.MusteriEkraniGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MusteriEkraniGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.MusteriEkraniGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MusteriEkraniGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BirimPuan1, Me.NetTutar1, Me.Tip1, Me.BirimDeger1, Me.BarkodKodu1, Me.StokAdi1, Me.Miktar1, Me.Birim1, Me.BirimFiyat1, Me.Kdvli_Fiyat, Me.Tutar1, Me.Kdvli_Tutar, Me.DovizliBirimFiyat1, Me.DovizTuru1, Me.Indirim1, Me.Kdv1, Me.OtvTipi1, Me.Otv1, Me.DovizTutari1, Me.StokKodu1, Me.Tur1, Me.KdvTutari1, Me.OtvTutari1, Me.OzelHareketNo1, Me.TeslimatNo1, Me.CikisIzlemeNo1, Me.SiparisFisNo1, Me.SiparisTarihi1, Me.OdemeSekli1, Me.PlasiyerKodu1, Me.PlasiyerAdi1, Me.DepoKodu1, Me.DepoAdi1, Me.Puan1, Me.PuanDegeri1, Me.Primary1, Me.FiyatTipi1, Me.Stok_Miktari})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MusteriEkraniGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.MusteriEkraniGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MusteriEkraniGrid.Location = New System.Drawing.Point(0, 0)
        Me.MusteriEkraniGrid.Name = "MusteriEkraniGrid"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MusteriEkraniGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.MusteriEkraniGrid.RowHeadersWidth = 60
        Me.MusteriEkraniGrid.RowTemplate.Height = 44
        Me.MusteriEkraniGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MusteriEkraniGrid.Size = New System.Drawing.Size(800, 317)
        Me.MusteriEkraniGrid.TabIndex = 51
        '
        'BirimPuan1
        '
        Me.BirimPuan1.HeaderText = "Birim Puan"
        Me.BirimPuan1.Name = "BirimPuan1"
        Me.BirimPuan1.Visible = False
        '
        'NetTutar1
        '
        Me.NetTutar1.HeaderText = "NetTutar"
        Me.NetTutar1.Name = "NetTutar1"
        Me.NetTutar1.Visible = False
        Me.NetTutar1.Width = 90
        '
        'Tip1
        '
        Me.Tip1.HeaderText = "Tip"
        Me.Tip1.Name = "Tip1"
        Me.Tip1.Visible = False
        Me.Tip1.Width = 51
        '
        'BirimDeger1
        '
        Me.BirimDeger1.HeaderText = "Birim Deger"
        Me.BirimDeger1.Name = "BirimDeger1"
        Me.BirimDeger1.Visible = False
        Me.BirimDeger1.Width = 107
        '
        'BarkodKodu1
        '
        Me.BarkodKodu1.HeaderText = "Barkod Kodu"
        Me.BarkodKodu1.Name = "BarkodKodu1"
        Me.BarkodKodu1.Visible = False
        Me.BarkodKodu1.Width = 114
        '
        'StokAdi1
        '
        Me.StokAdi1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.StokAdi1.HeaderText = "Stok Adı"
        Me.StokAdi1.Name = "StokAdi1"
        Me.StokAdi1.Width = 175
        '
        'Miktar1
        '
        DataGridViewCellStyle5.NullValue = "0"
        Me.Miktar1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Miktar1.HeaderText = "Miktar"
        Me.Miktar1.Name = "Miktar1"
        Me.Miktar1.Width = 146
        '
        'Birim1
        '
        Me.Birim1.HeaderText = "Birim"
        Me.Birim1.Name = "Birim1"
        Me.Birim1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Birim1.Width = 129
        '
        'BirimFiyat1
        '
        DataGridViewCellStyle6.NullValue = "0"
        Me.BirimFiyat1.DefaultCellStyle = DataGridViewCellStyle6
        Me.BirimFiyat1.HeaderText = "Birim Fiyat"
        Me.BirimFiyat1.Name = "BirimFiyat1"
        Me.BirimFiyat1.Visible = False
        Me.BirimFiyat1.Width = 99
        '
        'Kdvli_Fiyat
        '
        DataGridViewCellStyle7.Format = "N2"
        Me.Kdvli_Fiyat.DefaultCellStyle = DataGridViewCellStyle7
        Me.Kdvli_Fiyat.HeaderText = "Birim Fiyat"
        Me.Kdvli_Fiyat.Name = "Kdvli_Fiyat"
        Me.Kdvli_Fiyat.Width = 217
        '
        'Tutar1
        '
        DataGridViewCellStyle8.NullValue = "0"
        Me.Tutar1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Tutar1.HeaderText = "Tutar"
        Me.Tutar1.Name = "Tutar1"
        Me.Tutar1.Visible = False
        Me.Tutar1.Width = 68
        '
        'Kdvli_Tutar
        '
        DataGridViewCellStyle9.Format = "N2"
        Me.Kdvli_Tutar.DefaultCellStyle = DataGridViewCellStyle9
        Me.Kdvli_Tutar.HeaderText = "Tutar"
        Me.Kdvli_Tutar.Name = "Kdvli_Tutar"
        Me.Kdvli_Tutar.Width = 128
        '
        'DovizliBirimFiyat1
        '
        DataGridViewCellStyle10.NullValue = "0"
        Me.DovizliBirimFiyat1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DovizliBirimFiyat1.HeaderText = "Dovizli Birim Fiyat"
        Me.DovizliBirimFiyat1.Name = "DovizliBirimFiyat1"
        Me.DovizliBirimFiyat1.Visible = False
        Me.DovizliBirimFiyat1.Width = 144
        '
        'DovizTuru1
        '
        Me.DovizTuru1.HeaderText = "Doviz Turu"
        Me.DovizTuru1.Name = "DovizTuru1"
        Me.DovizTuru1.Visible = False
        Me.DovizTuru1.Width = 101
        '
        'Indirim1
        '
        DataGridViewCellStyle16.NullValue = "0"
        Me.Indirim1.DefaultCellStyle = DataGridViewCellStyle16
        Me.Indirim1.HeaderText = "Indirim(%)"
        Me.Indirim1.Name = "Indirim1"
        Me.Indirim1.Visible = False
        Me.Indirim1.Width = 103
        '
        'Kdv1
        '
        DataGridViewCellStyle11.NullValue = "0"
        Me.Kdv1.DefaultCellStyle = DataGridViewCellStyle11
        Me.Kdv1.HeaderText = "Kdv"
        Me.Kdv1.Name = "Kdv1"
        Me.Kdv1.Visible = False
        Me.Kdv1.Width = 57
        '
        'OtvTipi1
        '
        Me.OtvTipi1.HeaderText = "Otv Tipi"
        Me.OtvTipi1.Name = "OtvTipi1"
        Me.OtvTipi1.Visible = False
        Me.OtvTipi1.Width = 81
        '
        'Otv1
        '
        Me.Otv1.HeaderText = "Otv"
        Me.Otv1.Name = "Otv1"
        Me.Otv1.Visible = False
        Me.Otv1.Width = 56
        '
        'DovizTutari1
        '
        DataGridViewCellStyle12.NullValue = "0"
        Me.DovizTutari1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DovizTutari1.HeaderText = "Doviz Tutarı"
        Me.DovizTutari1.Name = "DovizTutari1"
        Me.DovizTutari1.Visible = False
        Me.DovizTutari1.Width = 110
        '
        'StokKodu1
        '
        Me.StokKodu1.HeaderText = "Stok Kodu"
        Me.StokKodu1.Name = "StokKodu1"
        Me.StokKodu1.Visible = False
        Me.StokKodu1.Width = 98
        '
        'Tur1
        '
        Me.Tur1.HeaderText = "Tur"
        Me.Tur1.Name = "Tur1"
        Me.Tur1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tur1.Visible = False
        Me.Tur1.Width = 54
        '
        'KdvTutari1
        '
        DataGridViewCellStyle13.NullValue = "0"
        Me.KdvTutari1.DefaultCellStyle = DataGridViewCellStyle13
        Me.KdvTutari1.HeaderText = "Kdv Tutarı"
        Me.KdvTutari1.Name = "KdvTutari1"
        Me.KdvTutari1.Visible = False
        Me.KdvTutari1.Width = 99
        '
        'OtvTutari1
        '
        Me.OtvTutari1.HeaderText = "Otv Tutarı"
        Me.OtvTutari1.Name = "OtvTutari1"
        Me.OtvTutari1.Visible = False
        Me.OtvTutari1.Width = 98
        '
        'OzelHareketNo1
        '
        Me.OzelHareketNo1.HeaderText = "Ozel Hareket No"
        Me.OzelHareketNo1.Name = "OzelHareketNo1"
        Me.OzelHareketNo1.Visible = False
        Me.OzelHareketNo1.Width = 136
        '
        'TeslimatNo1
        '
        Me.TeslimatNo1.HeaderText = "Teslimat No"
        Me.TeslimatNo1.Name = "TeslimatNo1"
        Me.TeslimatNo1.Visible = False
        Me.TeslimatNo1.Width = 106
        '
        'CikisIzlemeNo1
        '
        Me.CikisIzlemeNo1.HeaderText = "Cıkıs Izleme No"
        Me.CikisIzlemeNo1.Name = "CikisIzlemeNo1"
        Me.CikisIzlemeNo1.Visible = False
        Me.CikisIzlemeNo1.Width = 127
        '
        'SiparisFisNo1
        '
        Me.SiparisFisNo1.HeaderText = "Siparis Fis No"
        Me.SiparisFisNo1.Name = "SiparisFisNo1"
        Me.SiparisFisNo1.Visible = False
        Me.SiparisFisNo1.Width = 116
        '
        'SiparisTarihi1
        '
        Me.SiparisTarihi1.HeaderText = "Siparis Tarihi"
        Me.SiparisTarihi1.Name = "SiparisTarihi1"
        Me.SiparisTarihi1.Visible = False
        Me.SiparisTarihi1.Width = 115
        '
        'OdemeSekli1
        '
        Me.OdemeSekli1.HeaderText = "Odeme Sekli"
        Me.OdemeSekli1.Name = "OdemeSekli1"
        Me.OdemeSekli1.Visible = False
        Me.OdemeSekli1.Width = 110
        '
        'PlasiyerKodu1
        '
        Me.PlasiyerKodu1.HeaderText = "Plasiyer Kodu"
        Me.PlasiyerKodu1.Name = "PlasiyerKodu1"
        Me.PlasiyerKodu1.Visible = False
        Me.PlasiyerKodu1.Width = 120
        '
        'PlasiyerAdi1
        '
        Me.PlasiyerAdi1.HeaderText = "Plasiyer Adı"
        Me.PlasiyerAdi1.Name = "PlasiyerAdi1"
        Me.PlasiyerAdi1.Visible = False
        Me.PlasiyerAdi1.Width = 109
        '
        'DepoKodu1
        '
        Me.DepoKodu1.HeaderText = "Depo Kodu"
        Me.DepoKodu1.Name = "DepoKodu1"
        Me.DepoKodu1.Visible = False
        Me.DepoKodu1.Width = 102
        '
        'DepoAdi1
        '
        Me.DepoAdi1.HeaderText = "Depo Adı"
        Me.DepoAdi1.Name = "DepoAdi1"
        Me.DepoAdi1.Visible = False
        Me.DepoAdi1.Width = 91
        '
        'Puan1
        '
        DataGridViewCellStyle14.NullValue = "0"
        Me.Puan1.DefaultCellStyle = DataGridViewCellStyle14
        Me.Puan1.HeaderText = "Puan"
        Me.Puan1.Name = "Puan1"
        Me.Puan1.Visible = False
        Me.Puan1.Width = 65
        '
        'PuanDegeri1
        '
        DataGridViewCellStyle15.NullValue = "0"
        Me.PuanDegeri1.DefaultCellStyle = DataGridViewCellStyle15
        Me.PuanDegeri1.HeaderText = "Puan Degeri"
        Me.PuanDegeri1.Name = "PuanDegeri1"
        Me.PuanDegeri1.Visible = False
        Me.PuanDegeri1.Width = 111
        '
        'Primary1
        '
        Me.Primary1.HeaderText = "Primary"
        Me.Primary1.Name = "Primary1"
        Me.Primary1.Visible = False
        Me.Primary1.Width = 83
        '
        'FiyatTipi1
        '
        Me.FiyatTipi1.HeaderText = "FiyatTipi1"
        Me.FiyatTipi1.Name = "FiyatTipi1"
        Me.FiyatTipi1.Visible = False
        Me.FiyatTipi1.Width = 93
        '
        'Stok_Miktari
        '
        Me.Stok_Miktari.HeaderText = "Stok Miktarı"
        Me.Stok_Miktari.Name = "Stok_Miktari"
        Me.Stok_Miktari.Visible = False
        Me.Stok_Miktari.Width = 110
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label11)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.KurTutarlariGrid)
        Me.SplitContainer2.Size = New System.Drawing.Size(800, 129)
        Me.SplitContainer2.SplitterDistance = 384
        Me.SplitContainer2.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("LCD", 60.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(64, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 70)
        Me.Label11.TabIndex = 57
        '
        'KurTutarlariGrid
        '
        Me.KurTutarlariGrid.AllowUserToAddRows = False
        Me.KurTutarlariGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Info
        Me.KurTutarlariGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KurTutarlariGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.KurTutarlariGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KurTutarlariGrid.DefaultCellStyle = DataGridViewCellStyle19
        Me.KurTutarlariGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KurTutarlariGrid.Location = New System.Drawing.Point(0, 0)
        Me.KurTutarlariGrid.Name = "KurTutarlariGrid"
        Me.KurTutarlariGrid.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KurTutarlariGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.KurTutarlariGrid.Size = New System.Drawing.Size(412, 129)
        Me.KurTutarlariGrid.TabIndex = 52
        '
        'FrmMusteriEkrani
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMusteriEkrani"
        Me.Text = "Müşteri Ekranı"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.MusteriEkraniGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.KurTutarlariGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents MusteriEkraniGrid As System.Windows.Forms.DataGridView
    Friend WithEvents KurTutarlariGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BirimPuan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetTutar1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tip1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirimDeger1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BarkodKodu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StokAdi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Miktar1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birim1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirimFiyat1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdvli_Fiyat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdvli_Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DovizliBirimFiyat1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DovizTuru1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indirim1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kdv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtvTipi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Otv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DovizTutari1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StokKodu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tur1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KdvTutari1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtvTutari1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OzelHareketNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TeslimatNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CikisIzlemeNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiparisFisNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiparisTarihi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdemeSekli1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlasiyerKodu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlasiyerAdi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DepoKodu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DepoAdi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Puan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PuanDegeri1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Primary1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FiyatTipi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stok_Miktari As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
