<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGelenFatura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGelenFatura))
        Me.DataGridKalemler = New System.Windows.Forms.DataGridView()
        Me.KayitliStokKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KayitliStokAdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnEkle = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GelenUrunKodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GelenUrunAdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GelenMiktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GelenBirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GelenBirimFiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indirim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBoxFaturaTipi = New System.Windows.Forms.ComboBox()
        Me.BtnAktar = New System.Windows.Forms.Button()
        Me.txtuuid = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridKalemler
        '
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.KayitliStokKodu, Me.KayitliStokAdi, Me.BtnEkle, Me.GelenUrunKodu, Me.GelenUrunAdi, Me.GelenMiktar, Me.GelenBirim, Me.GelenBirimFiyat, Me.Indirim})
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        Me.DataGridKalemler.Size = New System.Drawing.Size(800, 296)
        Me.DataGridKalemler.TabIndex = 0
        '
        'KayitliStokKodu
        '
        Me.KayitliStokKodu.HeaderText = "Kayıtlı Stok Kodu"
        Me.KayitliStokKodu.Name = "KayitliStokKodu"
        '
        'KayitliStokAdi
        '
        Me.KayitliStokAdi.HeaderText = "Kayıtlı Stok Adı"
        Me.KayitliStokAdi.Name = "KayitliStokAdi"
        Me.KayitliStokAdi.Width = 300
        '
        'BtnEkle
        '
        Me.BtnEkle.HeaderText = ""
        Me.BtnEkle.Name = "BtnEkle"
        Me.BtnEkle.Text = "..."
        Me.BtnEkle.UseColumnTextForButtonValue = True
        Me.BtnEkle.Width = 50
        '
        'GelenUrunKodu
        '
        Me.GelenUrunKodu.HeaderText = "Gelen Ürün Kodu"
        Me.GelenUrunKodu.Name = "GelenUrunKodu"
        '
        'GelenUrunAdi
        '
        Me.GelenUrunAdi.HeaderText = "Gelen Ürün Adı"
        Me.GelenUrunAdi.Name = "GelenUrunAdi"
        Me.GelenUrunAdi.Width = 300
        '
        'GelenMiktar
        '
        Me.GelenMiktar.HeaderText = "Gelen Miktar"
        Me.GelenMiktar.Name = "GelenMiktar"
        '
        'GelenBirim
        '
        Me.GelenBirim.HeaderText = "Gelen Birim"
        Me.GelenBirim.Name = "GelenBirim"
        '
        'GelenBirimFiyat
        '
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.GelenBirimFiyat.DefaultCellStyle = DataGridViewCellStyle1
        Me.GelenBirimFiyat.HeaderText = "Gelen Birim Fiyat"
        Me.GelenBirimFiyat.Name = "GelenBirimFiyat"
        '
        'Indirim
        '
        Me.Indirim.HeaderText = "İndirim %"
        Me.Indirim.Name = "Indirim"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Fatura Tipi"
        '
        'CBoxFaturaTipi
        '
        Me.CBoxFaturaTipi.FormattingEnabled = True
        Me.CBoxFaturaTipi.Items.AddRange(New Object() {"ALIM", "IADE"})
        Me.CBoxFaturaTipi.Location = New System.Drawing.Point(70, 13)
        Me.CBoxFaturaTipi.Name = "CBoxFaturaTipi"
        Me.CBoxFaturaTipi.Size = New System.Drawing.Size(156, 21)
        Me.CBoxFaturaTipi.TabIndex = 51
        Me.CBoxFaturaTipi.Text = "ALIM"
        '
        'BtnAktar
        '
        Me.BtnAktar.Image = CType(resources.GetObject("BtnAktar.Image"), System.Drawing.Image)
        Me.BtnAktar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAktar.Location = New System.Drawing.Point(10, 12)
        Me.BtnAktar.Name = "BtnAktar"
        Me.BtnAktar.Size = New System.Drawing.Size(78, 49)
        Me.BtnAktar.TabIndex = 53
        Me.BtnAktar.Text = "Aktar"
        Me.BtnAktar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAktar.UseVisualStyleBackColor = True
        '
        'txtuuid
        '
        Me.txtuuid.Location = New System.Drawing.Point(70, 36)
        Me.txtuuid.Name = "txtuuid"
        Me.txtuuid.Size = New System.Drawing.Size(279, 20)
        Me.txtuuid.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "ETTN"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxFaturaTipi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtuuid)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridKalemler)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 373)
        Me.SplitContainer1.SplitterDistance = 73
        Me.SplitContainer1.TabIndex = 56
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.BtnAktar)
        Me.SplitContainer2.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer2.SplitterDistance = 373
        Me.SplitContainer2.TabIndex = 57
        '
        'FrmGelenFatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmGelenFatura"
        Me.Text = "Gelen Fatura Ürün Eşleştirme"
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridKalemler As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents CBoxFaturaTipi As ComboBox
    Friend WithEvents BtnAktar As Button
    Friend WithEvents txtuuid As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents KayitliStokKodu As DataGridViewTextBoxColumn
    Friend WithEvents KayitliStokAdi As DataGridViewTextBoxColumn
    Friend WithEvents BtnEkle As DataGridViewButtonColumn
    Friend WithEvents GelenUrunKodu As DataGridViewTextBoxColumn
    Friend WithEvents GelenUrunAdi As DataGridViewTextBoxColumn
    Friend WithEvents GelenMiktar As DataGridViewTextBoxColumn
    Friend WithEvents GelenBirim As DataGridViewTextBoxColumn
    Friend WithEvents GelenBirimFiyat As DataGridViewTextBoxColumn
    Friend WithEvents Indirim As DataGridViewTextBoxColumn
End Class
