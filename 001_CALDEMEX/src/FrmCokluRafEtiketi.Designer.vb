<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCokluRafEtiketi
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnEkle = New System.Windows.Forms.Button()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnTemizle = New System.Windows.Forms.Button()
        Me.BtnYazdir = New System.Windows.Forms.Button()
        Me.DataGridUrunler = New System.Windows.Forms.DataGridView()
        Me.Barkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StokAdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridUrunler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnYazdir)
        Me.Panel1.Controls.Add(Me.BtnTemizle)
        Me.Panel1.Controls.Add(Me.BtnSil)
        Me.Panel1.Controls.Add(Me.BtnEkle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.TabIndex = 0
        '
        'BtnEkle
        '
        Me.BtnEkle.Location = New System.Drawing.Point(10, 7)
        Me.BtnEkle.Name = "BtnEkle"
        Me.BtnEkle.Size = New System.Drawing.Size(90, 24)
        Me.BtnEkle.TabIndex = 0
        Me.BtnEkle.Text = "Ürün Ekle"
        Me.BtnEkle.UseVisualStyleBackColor = True
        '
        'BtnSil
        '
        Me.BtnSil.Location = New System.Drawing.Point(106, 7)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(90, 24)
        Me.BtnSil.TabIndex = 1
        Me.BtnSil.Text = "Satırı Sil"
        Me.BtnSil.UseVisualStyleBackColor = True
        '
        'BtnTemizle
        '
        Me.BtnTemizle.Location = New System.Drawing.Point(202, 7)
        Me.BtnTemizle.Name = "BtnTemizle"
        Me.BtnTemizle.Size = New System.Drawing.Size(90, 24)
        Me.BtnTemizle.TabIndex = 2
        Me.BtnTemizle.Text = "Temizle"
        Me.BtnTemizle.UseVisualStyleBackColor = True
        '
        'BtnYazdir
        '
        Me.BtnYazdir.Location = New System.Drawing.Point(298, 7)
        Me.BtnYazdir.Name = "BtnYazdir"
        Me.BtnYazdir.Size = New System.Drawing.Size(90, 24)
        Me.BtnYazdir.TabIndex = 3
        Me.BtnYazdir.Text = "Yazdır"
        Me.BtnYazdir.UseVisualStyleBackColor = True
        '
        'DataGridUrunler
        '
        Me.DataGridUrunler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Barkod, Me.StokKodu, Me.StokAdi})
        Me.DataGridUrunler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridUrunler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridUrunler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridUrunler.Name = "DataGridUrunler"
        Me.DataGridUrunler.ReadOnly = False
        Me.DataGridUrunler.AllowUserToDeleteRows = False
        Me.DataGridUrunler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridUrunler.MultiSelect = False
        Me.DataGridUrunler.AllowUserToAddRows = False
        Me.DataGridUrunler.Size = New System.Drawing.Size(800, 300)
        Me.DataGridUrunler.TabIndex = 1
        '
        'Barkod
        '
        Me.Barkod.HeaderText = "Barkod"
        Me.Barkod.Name = "Barkod"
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
        Me.StokAdi.Width = 300
        '
        'FrmCokluRafEtiketi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 450)
        Me.Controls.Add(Me.DataGridUrunler)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmCokluRafEtiketi"
        Me.Text = "Çoklu Raf Etiketi Yazdırma"
        CType(Me.DataGridUrunler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnEkle As System.Windows.Forms.Button
    Friend WithEvents BtnSil As System.Windows.Forms.Button
    Friend WithEvents BtnTemizle As System.Windows.Forms.Button
    Friend WithEvents BtnYazdir As System.Windows.Forms.Button
    Friend WithEvents DataGridUrunler As System.Windows.Forms.DataGridView
    Friend WithEvents Barkod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StokKodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StokAdi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
