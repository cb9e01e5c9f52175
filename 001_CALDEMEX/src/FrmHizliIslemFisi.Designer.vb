<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHizliIslemFisi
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHizliIslemFisi))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TxtIslemNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBoxKasa = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.CboxhesapKodu = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TxtFisNo = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DataGridListe = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.Fis_Turu = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Banka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BankaHesap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cari_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cari_Adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Doviz_Turu = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Banka_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Banka_Hesap_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtIslemNo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxKasa)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxhesapKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtFisNo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(944, 527)
        Me.SplitContainer1.SplitterDistance = 81
        Me.SplitContainer1.TabIndex = 1
        '
        'TxtIslemNo
        '
        Me.TxtIslemNo.Enabled = False
        Me.TxtIslemNo.Location = New System.Drawing.Point(94, 33)
        Me.TxtIslemNo.Name = "TxtIslemNo"
        Me.TxtIslemNo.Size = New System.Drawing.Size(131, 20)
        Me.TxtIslemNo.TabIndex = 83
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(31, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "Islem No"
        '
        'CBoxKasa
        '
        Me.CBoxKasa.FormattingEnabled = True
        Me.CBoxKasa.Location = New System.Drawing.Point(517, 16)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.Size = New System.Drawing.Size(162, 21)
        Me.CBoxKasa.TabIndex = 81
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(681, 15)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(26, 23)
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'CboxhesapKodu
        '
        Me.CboxhesapKodu.FormattingEnabled = True
        Me.CboxhesapKodu.Location = New System.Drawing.Point(517, 39)
        Me.CboxhesapKodu.Name = "CboxhesapKodu"
        Me.CboxhesapKodu.Size = New System.Drawing.Size(162, 21)
        Me.CboxhesapKodu.TabIndex = 80
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(441, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "Hesap Adı"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(263, 19)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(100, 20)
        Me.TextBox13.TabIndex = 78
        Me.TextBox13.TabStop = False
        Me.TextBox13.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(851, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 13)
        Me.Label8.TabIndex = 76
        Me.Label8.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(441, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Kasa Adı"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(263, 39)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(100, 20)
        Me.TextBox10.TabIndex = 71
        Me.TextBox10.TabStop = False
        Me.TextBox10.Visible = False
        '
        'TxtFisNo
        '
        Me.TxtFisNo.Location = New System.Drawing.Point(94, 11)
        Me.TxtFisNo.Name = "TxtFisNo"
        Me.TxtFisNo.Size = New System.Drawing.Size(131, 20)
        Me.TxtFisNo.TabIndex = 60
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(94, 55)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(163, 20)
        Me.DateTimePicker1.TabIndex = 62
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Fis No"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Tarih"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridListe)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Size = New System.Drawing.Size(944, 442)
        Me.SplitContainer2.SplitterDistance = 375
        Me.SplitContainer2.TabIndex = 0
        '
        'DataGridListe
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridListe.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Fis_Turu.Items.AddRange(New Object() {"NAKIT TAHSILAT", "NAKIT ODEME", "KREDI KARTI FISI", "FIRMA KREDI KARTI FISI", "VIRMAN FISI", "GIDER PUSULASI", "BANKAYA YATIRILAN", "BANKADAN CEKILEN"})
        Me.DataGridListe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Fis_Turu, Me.Banka, Me.BankaHesap, Me.Cari_Kodu, Me.Cari_Adi, Me.Aciklama, Me.Tutar, Me.Doviz_Turu, Me.Banka_Kodu, Me.Banka_Hesap_Kodu})
        Me.DataGridListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridListe.Location = New System.Drawing.Point(0, 0)
        Me.DataGridListe.AllowUserToAddRows = False
        Me.DataGridListe.Name = "DataGridListe"
        Me.DataGridListe.Size = New System.Drawing.Size(944, 375)
        Me.DataGridListe.TabIndex = 53
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnIptal)
        Me.GroupBox1.Controls.Add(Me.BtnKaydet)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(944, 63)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'BtnIptal
        '
        Me.BtnIptal.Image = CType(resources.GetObject("BtnIptal.Image"), System.Drawing.Image)
        Me.BtnIptal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnIptal.Location = New System.Drawing.Point(845, 16)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(87, 35)
        Me.BtnIptal.TabIndex = 61
        Me.BtnIptal.Text = "Iptal"
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKaydet.Location = New System.Drawing.Point(752, 16)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(87, 35)
        Me.BtnKaydet.TabIndex = 60
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'Fis_Turu
        '
        Me.Fis_Turu.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Fis_Turu.HeaderText = "Fiş Türü"
        Me.Fis_Turu.Name = "Fis_Turu"
        Me.Fis_Turu.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Fis_Turu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Fis_Turu.Width = 150
        '
        'Banka
        '
        Me.Banka.HeaderText = "Banka Adı"
        Me.Banka.Name = "Banka"
        Me.Banka.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Banka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Banka.Visible = False
        Me.Banka.Width = 150
        '
        'BankaHesap
        '
        Me.BankaHesap.HeaderText = "Banka Hesap Adı"
        Me.BankaHesap.Name = "BankaHesap"
        Me.BankaHesap.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BankaHesap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BankaHesap.Visible = False
        Me.BankaHesap.Width = 200
        '
        'Cari_Kodu
        '
        Me.Cari_Kodu.HeaderText = "Cari Kodu"
        Me.Cari_Kodu.Name = "Cari_Kodu"
        '
        'Cari_Adi
        '
        Me.Cari_Adi.HeaderText = "Cari Adı"
        Me.Cari_Adi.Name = "Cari_Adi"
        Me.Cari_Adi.Width = 200
        '
        'Aciklama
        '
        Me.Aciklama.HeaderText = "Açıklama"
        Me.Aciklama.Name = "Aciklama"
        Me.Aciklama.Width = 250
        '
        'Tutar
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.Tutar.DefaultCellStyle = DataGridViewCellStyle4
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'Doviz_Turu
        '
        Me.Doviz_Turu.HeaderText = "Döviz Türü"
        Me.Doviz_Turu.Name = "Doviz_Turu"
        '
        'Banka_Kodu
        '
        Me.Banka_Kodu.HeaderText = "Banka Kodu"
        Me.Banka_Kodu.Name = "Banka_Kodu"
        Me.Banka_Kodu.Visible = False
        '
        'Banka_Hesap_Kodu
        '
        Me.Banka_Hesap_Kodu.HeaderText = "Banka Hesap Kodu"
        Me.Banka_Hesap_Kodu.Name = "Banka_Hesap_Kodu"
        Me.Banka_Hesap_Kodu.Visible = False
        '
        'FrmHizliIslemFisi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 527)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmHizliIslemFisi"
        Me.Text = "Hızlı Islem Fisi"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtFisNo As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridListe As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnIptal As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents CboxhesapKodu As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CBoxKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Fis_Turu As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Banka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BankaHesap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cari_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cari_Adi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Doviz_Turu As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Banka_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Banka_Hesap_Kodu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
