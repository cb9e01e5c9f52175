<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmYazicilar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmYazicilar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CBoxBelgeTur = New System.Windows.Forms.ComboBox
        Me.BtnKapat = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BtnDuzelt = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnSil = New System.Windows.Forms.Button
        Me.BtnKaydet = New System.Windows.Forms.Button
        Me.BtnYeni = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CBoxYazici = New System.Windows.Forms.ComboBox
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBoxBelgeTur
        '
        Me.CBoxBelgeTur.FormattingEnabled = True
        Me.CBoxBelgeTur.Items.AddRange(New Object() {"FATURA", "IRSALIYE", "SIPARIS"})
        Me.CBoxBelgeTur.Location = New System.Drawing.Point(128, 31)
        Me.CBoxBelgeTur.Name = "CBoxBelgeTur"
        Me.CBoxBelgeTur.Size = New System.Drawing.Size(157, 21)
        Me.CBoxBelgeTur.TabIndex = 24
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(336, 123)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 23
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = True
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
        Me.DataGridView1.Size = New System.Drawing.Size(962, 327)
        Me.DataGridView1.TabIndex = 13
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(255, 123)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(75, 46)
        Me.BtnDuzelt.TabIndex = 22
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Yazıcı"
        '
        'BtnSil
        '
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(174, 123)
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
        Me.BtnKaydet.Location = New System.Drawing.Point(93, 123)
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
        Me.BtnYeni.Location = New System.Drawing.Point(12, 123)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(75, 46)
        Me.BtnYeni.TabIndex = 19
        Me.BtnYeni.Text = "Yeni"
        Me.BtnYeni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYeni.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Belge Türü"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxYazici)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxBelgeTur)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYeni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(962, 511)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.TabIndex = 29
        '
        'CBoxYazici
        '
        Me.CBoxYazici.FormattingEnabled = True
        Me.CBoxYazici.Location = New System.Drawing.Point(128, 55)
        Me.CBoxYazici.Name = "CBoxYazici"
        Me.CBoxYazici.Size = New System.Drawing.Size(243, 21)
        Me.CBoxYazici.TabIndex = 25
        '
        'FrmYazicilar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 511)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmYazicilar"
        Me.Text = "Yazıcılar"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CBoxBelgeTur As System.Windows.Forms.ComboBox
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDuzelt As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnSil As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnYeni As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CBoxYazici As System.Windows.Forms.ComboBox
End Class
