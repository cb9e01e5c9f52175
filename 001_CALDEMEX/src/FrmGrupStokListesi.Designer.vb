<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmGrupStokListesi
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGrupStokListesi))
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CboxGrupAdi = New System.Windows.Forms.ComboBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RafEtiketiYazdırToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrunEtiketiYazdırToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RafEtiketiTasarımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrunEtiketiTasarimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridStoklar = New System.Windows.Forms.DataGridView()
        Me.Primary_Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kisim = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Grup_Kodu = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Sira = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Plu_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Barkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stok_adi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kdv_Oran1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alis_Fiyati1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alis_Fiyati2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alis_Fiyati3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alis_Fiyati4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Satis_Fiyati1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Satis_Fiyati2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Satis_Fiyati3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Satis_Fiyati4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sirket_Kodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenu1.SuspendLayout()
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CboxGrupAdi
        '
        Me.CboxGrupAdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CboxGrupAdi.FormattingEnabled = True
        Me.CboxGrupAdi.Location = New System.Drawing.Point(92, 24)
        Me.CboxGrupAdi.Name = "CboxGrupAdi"
        Me.CboxGrupAdi.Size = New System.Drawing.Size(271, 24)
        Me.CboxGrupAdi.TabIndex = 100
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.CboxGrupAdi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridStoklar)
        Me.SplitContainer1.Size = New System.Drawing.Size(1028, 615)
        Me.SplitContainer1.SplitterDistance = 74
        Me.SplitContainer1.TabIndex = 103
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Grup Adı"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(394, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 52)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Düzelt"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(489, 12)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(89, 52)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Kapat"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RafEtiketiYazdırToolStripMenuItem1, Me.UrunEtiketiYazdırToolStripMenuItem1, Me.ToolStripSeparator2, Me.RafEtiketiTasarımToolStripMenuItem, Me.UrunEtiketiTasarimToolStripMenuItem})
        Me.ContextMenu1.Name = "ContextMenuGenel"
        Me.ContextMenu1.Size = New System.Drawing.Size(179, 98)
        '
        'RafEtiketiYazdırToolStripMenuItem1
        '
        Me.RafEtiketiYazdırToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.RafEtiketiYazdırToolStripMenuItem1.Name = "RafEtiketiYazdırToolStripMenuItem1"
        Me.RafEtiketiYazdırToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.RafEtiketiYazdırToolStripMenuItem1.Text = "Raf Etiketi Yazdır"
        '
        'UrunEtiketiYazdırToolStripMenuItem1
        '
        Me.UrunEtiketiYazdırToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.UrunEtiketiYazdırToolStripMenuItem1.Name = "UrunEtiketiYazdırToolStripMenuItem1"
        Me.UrunEtiketiYazdırToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.UrunEtiketiYazdırToolStripMenuItem1.Text = "Ürün Etiketi Yazdır"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        '
        'RafEtiketiTasarımToolStripMenuItem
        '
        Me.RafEtiketiTasarımToolStripMenuItem.Name = "RafEtiketiTasarımToolStripMenuItem"
        Me.RafEtiketiTasarımToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RafEtiketiTasarımToolStripMenuItem.Text = "Raf Etiketi Tasarım"
        '
        'UrunEtiketiTasarimToolStripMenuItem
        '
        Me.UrunEtiketiTasarimToolStripMenuItem.Name = "UrunEtiketiTasarimToolStripMenuItem"
        Me.UrunEtiketiTasarimToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.UrunEtiketiTasarimToolStripMenuItem.Text = "Ürün Etiketi Tasarım"
        '
        'DataGridStoklar
        '
        Me.DataGridStoklar.AllowUserToAddRows = False
        Me.DataGridStoklar.AllowUserToDeleteRows = False
        Me.DataGridStoklar.AllowUserToOrderColumns = True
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
        Me.DataGridStoklar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Primary_Key, Me.Kisim, Me.Grup_Kodu, Me.Sira, Me.Plu_No, Me.Barkod, Me.Stok_Kodu, Me.Stok_adi, Me.Kdv_Oran1, Me.Alis_Fiyati1, Me.Alis_Fiyati2, Me.Alis_Fiyati3, Me.Alis_Fiyati4, Me.Satis_Fiyati1, Me.Satis_Fiyati2, Me.Satis_Fiyati3, Me.Satis_Fiyati4, Me.Sirket_Kodu})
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
        Me.DataGridStoklar.Size = New System.Drawing.Size(1028, 537)
        Me.DataGridStoklar.TabIndex = 30
        '
        'Primary_Key
        '
        Me.Primary_Key.HeaderText = "Primary_Key"
        Me.Primary_Key.Name = "Primary_Key"
        '
        'Kisim
        '
        Me.Kisim.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Kisim.HeaderText = "Kısım"
        Me.Kisim.Name = "Kisim"
        Me.Kisim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Kisim.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Grup_Kodu
        '
        Me.Grup_Kodu.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Grup_Kodu.HeaderText = "Grup"
        Me.Grup_Kodu.Name = "Grup_Kodu"
        Me.Grup_Kodu.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grup_Kodu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Sira
        '
        Me.Sira.HeaderText = "Sıra"
        Me.Sira.Name = "Sira"
        '
        'Plu_No
        '
        Me.Plu_No.HeaderText = "Plu No"
        Me.Plu_No.Name = "Plu_No"
        '
        'Barkod
        '
        Me.Barkod.HeaderText = "Barkod"
        Me.Barkod.Name = "Barkod"
        '
        'Stok_Kodu
        '
        Me.Stok_Kodu.HeaderText = "Stok Kodu"
        Me.Stok_Kodu.Name = "Stok_Kodu"
        '
        'Stok_adi
        '
        Me.Stok_adi.HeaderText = "Stok Adı"
        Me.Stok_adi.Name = "Stok_Adi"
        '
        'Kdv_Oran1
        '
        Me.Kdv_Oran1.HeaderText = "Kdv Oran"
        Me.Kdv_Oran1.Name = "Kdv_Oran1"
        '
        'Alis_Fiyati1
        '
        DataGridViewCellStyle5.Format = "N2"
        Me.Alis_Fiyati1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Alis_Fiyati1.HeaderText = "Alış Fiyatı 1"
        Me.Alis_Fiyati1.Name = "Alis_Fiyati1"
        '
        'Alis_Fiyati2
        '
        DataGridViewCellStyle6.Format = "N2"
        Me.Alis_Fiyati2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Alis_Fiyati2.HeaderText = "Alış Fiyatı 2"
        Me.Alis_Fiyati2.Name = "Alis_Fiyati2"
        '
        'Alis_Fiyati3
        '
        DataGridViewCellStyle7.Format = "N2"
        Me.Alis_Fiyati3.DefaultCellStyle = DataGridViewCellStyle7
        Me.Alis_Fiyati3.HeaderText = "Alış Fiyatı 3"
        Me.Alis_Fiyati3.Name = "Alis_Fiyati3"
        '
        'Alis_Fiyati4
        '
        DataGridViewCellStyle8.Format = "N2"
        Me.Alis_Fiyati4.DefaultCellStyle = DataGridViewCellStyle8
        Me.Alis_Fiyati4.HeaderText = "Alış Fiyatı 4"
        Me.Alis_Fiyati4.Name = "Alis_Fiyati4"
        '
        'Satis_Fiyati1
        '
        DataGridViewCellStyle9.Format = "N2"
        Me.Satis_Fiyati1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Satis_Fiyati1.HeaderText = "Satış Fiyatı 1"
        Me.Satis_Fiyati1.Name = "Satis_Fiyati1"
        '
        'Satis_Fiyati2
        '
        DataGridViewCellStyle10.Format = "N2"
        Me.Satis_Fiyati2.DefaultCellStyle = DataGridViewCellStyle10
        Me.Satis_Fiyati2.HeaderText = "Satış Fiyatı 2"
        Me.Satis_Fiyati2.Name = "Satis_Fiyati2"
        '
        'Satis_Fiyati3
        '
        DataGridViewCellStyle11.Format = "N2"
        Me.Satis_Fiyati3.DefaultCellStyle = DataGridViewCellStyle11
        Me.Satis_Fiyati3.HeaderText = "Satış Fiyatı 3"
        Me.Satis_Fiyati3.Name = "Satis_Fiyati3"
        '
        'Satis_Fiyati4
        '
        DataGridViewCellStyle12.Format = "N2"
        Me.Satis_Fiyati4.DefaultCellStyle = DataGridViewCellStyle12
        Me.Satis_Fiyati4.HeaderText = "Satış Fiyatı 4"
        Me.Satis_Fiyati4.Name = "Satis_Fiyati4"
        '
        'Sirket_Kodu
        '
        Me.Sirket_Kodu.HeaderText = "Şirket Kodu"
        Me.Sirket_Kodu.Name = "Sirket_Kodu"
        '
        'FrmGrupStokListesi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 615)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmGrupStokListesi"
        Me.Text = "Grup Bazlı Stok Listesi"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenu1.ResumeLayout(False)
        CType(Me.DataGridStoklar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CboxGrupAdi As ComboBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Label13 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents ContextMenu1 As ContextMenuStrip
    Friend WithEvents RafEtiketiYazdırToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UrunEtiketiYazdırToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents RafEtiketiTasarımToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UrunEtiketiTasarimToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridStoklar As DataGridView
    Friend WithEvents Primary_Key As DataGridViewTextBoxColumn
    Friend WithEvents Kisim As DataGridViewComboBoxColumn
    Friend WithEvents Grup_Kodu As DataGridViewComboBoxColumn
    Friend WithEvents Sira As DataGridViewTextBoxColumn
    Friend WithEvents Plu_No As DataGridViewTextBoxColumn
    Friend WithEvents Barkod As DataGridViewTextBoxColumn
    Friend WithEvents Stok_Kodu As DataGridViewTextBoxColumn
    Friend WithEvents Stok_adi As DataGridViewTextBoxColumn
    Friend WithEvents Kdv_Oran1 As DataGridViewTextBoxColumn
    Friend WithEvents Alis_Fiyati1 As DataGridViewTextBoxColumn
    Friend WithEvents Alis_Fiyati2 As DataGridViewTextBoxColumn
    Friend WithEvents Alis_Fiyati3 As DataGridViewTextBoxColumn
    Friend WithEvents Alis_Fiyati4 As DataGridViewTextBoxColumn
    Friend WithEvents Satis_Fiyati1 As DataGridViewTextBoxColumn
    Friend WithEvents Satis_Fiyati2 As DataGridViewTextBoxColumn
    Friend WithEvents Satis_Fiyati3 As DataGridViewTextBoxColumn
    Friend WithEvents Satis_Fiyati4 As DataGridViewTextBoxColumn
    Friend WithEvents Sirket_Kodu As DataGridViewTextBoxColumn
End Class
