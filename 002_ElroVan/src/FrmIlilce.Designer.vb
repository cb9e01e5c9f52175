<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIlilce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIlilce))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TxtIlceKodu = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.BtnDuzelt = New System.Windows.Forms.Button
        Me.BtnSil = New System.Windows.Forms.Button
        Me.BtnKaydet = New System.Windows.Forms.Button
        Me.BtnYeni = New System.Windows.Forms.Button
        Me.BtnKapat = New System.Windows.Forms.Button
        Me.TxtIlce = New System.Windows.Forms.TextBox
        Me.TxtILKodu = New System.Windows.Forms.TextBox
        Me.cboxil = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtIlceKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYeni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtIlce)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtILKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboxil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(603, 317)
        Me.SplitContainer1.SplitterDistance = 171
        Me.SplitContainer1.TabIndex = 0
        '
        'TxtIlceKodu
        '
        Me.TxtIlceKodu.Location = New System.Drawing.Point(126, 60)
        Me.TxtIlceKodu.Name = "TxtIlceKodu"
        Me.TxtIlceKodu.Size = New System.Drawing.Size(121, 20)
        Me.TxtIlceKodu.TabIndex = 69
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(48, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Ilce Kodu"
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(509, 4)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(35, 27)
        Me.DataGridView3.TabIndex = 67
        Me.DataGridView3.TabStop = False
        Me.DataGridView3.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(550, 3)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(41, 28)
        Me.DataGridView2.TabIndex = 66
        Me.DataGridView2.TabStop = False
        Me.DataGridView2.Visible = False
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(253, 122)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(75, 46)
        Me.BtnDuzelt.TabIndex = 65
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = False
        '
        'BtnSil
        '
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(172, 122)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(75, 46)
        Me.BtnSil.TabIndex = 64
        Me.BtnSil.Text = "Sil"
        Me.BtnSil.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSil.UseVisualStyleBackColor = False
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Enabled = False
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKaydet.Location = New System.Drawing.Point(91, 122)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(75, 46)
        Me.BtnKaydet.TabIndex = 63
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKaydet.UseVisualStyleBackColor = False
        '
        'BtnYeni
        '
        Me.BtnYeni.Image = CType(resources.GetObject("BtnYeni.Image"), System.Drawing.Image)
        Me.BtnYeni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYeni.Location = New System.Drawing.Point(10, 122)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(75, 46)
        Me.BtnYeni.TabIndex = 62
        Me.BtnYeni.Text = "Yeni"
        Me.BtnYeni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYeni.UseVisualStyleBackColor = False
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(334, 123)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 61
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = False
        '
        'TxtIlce
        '
        Me.TxtIlce.Location = New System.Drawing.Point(126, 84)
        Me.TxtIlce.Name = "TxtIlce"
        Me.TxtIlce.Size = New System.Drawing.Size(121, 20)
        Me.TxtIlce.TabIndex = 39
        '
        'TxtILKodu
        '
        Me.TxtILKodu.Location = New System.Drawing.Point(126, 12)
        Me.TxtILKodu.Name = "TxtILKodu"
        Me.TxtILKodu.Size = New System.Drawing.Size(121, 20)
        Me.TxtILKodu.TabIndex = 38
        '
        'cboxil
        '
        Me.cboxil.FormattingEnabled = True
        Me.cboxil.Location = New System.Drawing.Point(126, 35)
        Me.cboxil.Name = "cboxil"
        Me.cboxil.Size = New System.Drawing.Size(121, 21)
        Me.cboxil.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Il"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Il Kodu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Ilce"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(603, 142)
        Me.DataGridView1.TabIndex = 0
        '
        'FrmIlilce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 317)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIlilce"
        Me.Text = "Il - ilçe Parametreleri"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TxtIlce As System.Windows.Forms.TextBox
    Friend WithEvents TxtILKodu As System.Windows.Forms.TextBox
    Friend WithEvents cboxil As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDuzelt As System.Windows.Forms.Button
    Friend WithEvents BtnSil As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnYeni As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtIlceKodu As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
