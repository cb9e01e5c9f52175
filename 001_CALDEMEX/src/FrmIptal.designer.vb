<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIptal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIptal))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RadioIrsaliye = New System.Windows.Forms.RadioButton()
        Me.RadioFatura = New System.Windows.Forms.RadioButton()
        Me.BtnIptalEt = New System.Windows.Forms.Button()
        Me.TxtNo = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RadioHizliSatisFisi = New System.Windows.Forms.RadioButton()
        Me.RadioSiparis = New System.Windows.Forms.RadioButton()
        Me.BtnGoster = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioIrsaliye
        '
        Me.RadioIrsaliye.AutoSize = True
        Me.RadioIrsaliye.Location = New System.Drawing.Point(114, 27)
        Me.RadioIrsaliye.Name = "RadioIrsaliye"
        Me.RadioIrsaliye.Size = New System.Drawing.Size(57, 17)
        Me.RadioIrsaliye.TabIndex = 7
        Me.RadioIrsaliye.TabStop = True
        Me.RadioIrsaliye.Text = "Irsaliye"
        Me.RadioIrsaliye.UseVisualStyleBackColor = True
        '
        'RadioFatura
        '
        Me.RadioFatura.AutoSize = True
        Me.RadioFatura.Location = New System.Drawing.Point(32, 27)
        Me.RadioFatura.Name = "RadioFatura"
        Me.RadioFatura.Size = New System.Drawing.Size(55, 17)
        Me.RadioFatura.TabIndex = 6
        Me.RadioFatura.TabStop = True
        Me.RadioFatura.Text = "Fatura"
        Me.RadioFatura.UseVisualStyleBackColor = True
        '
        'BtnIptalEt
        '
        Me.BtnIptalEt.Enabled = False
        Me.BtnIptalEt.Image = CType(resources.GetObject("BtnIptalEt.Image"), System.Drawing.Image)
        Me.BtnIptalEt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnIptalEt.Location = New System.Drawing.Point(457, 68)
        Me.BtnIptalEt.Name = "BtnIptalEt"
        Me.BtnIptalEt.Size = New System.Drawing.Size(73, 44)
        Me.BtnIptalEt.TabIndex = 5
        Me.BtnIptalEt.Text = "Iptal Et"
        Me.BtnIptalEt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnIptalEt.UseVisualStyleBackColor = True
        '
        'TxtNo
        '
        Me.TxtNo.Location = New System.Drawing.Point(202, 80)
        Me.TxtNo.Name = "TxtNo"
        Me.TxtNo.Size = New System.Drawing.Size(167, 20)
        Me.TxtNo.TabIndex = 4
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadioHizliSatisFisi)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadioSiparis)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadioFatura)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadioIrsaliye)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtNo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnGoster)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnIptalEt)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(774, 313)
        Me.SplitContainer1.SplitterDistance = 115
        Me.SplitContainer1.TabIndex = 8
        '
        'RadioHizliSatisFisi
        '
        Me.RadioHizliSatisFisi.AutoSize = True
        Me.RadioHizliSatisFisi.Location = New System.Drawing.Point(302, 27)
        Me.RadioHizliSatisFisi.Name = "RadioHizliSatisFisi"
        Me.RadioHizliSatisFisi.Size = New System.Drawing.Size(88, 17)
        Me.RadioHizliSatisFisi.TabIndex = 10
        Me.RadioHizliSatisFisi.TabStop = True
        Me.RadioHizliSatisFisi.Text = "Hızlı Satış Fişi"
        Me.RadioHizliSatisFisi.UseVisualStyleBackColor = True
        '
        'RadioSiparis
        '
        Me.RadioSiparis.AutoSize = True
        Me.RadioSiparis.Location = New System.Drawing.Point(202, 27)
        Me.RadioSiparis.Name = "RadioSiparis"
        Me.RadioSiparis.Size = New System.Drawing.Size(74, 17)
        Me.RadioSiparis.TabIndex = 8
        Me.RadioSiparis.TabStop = True
        Me.RadioSiparis.Text = "Sipariş Fişi"
        Me.RadioSiparis.UseVisualStyleBackColor = True
        '
        'BtnGoster
        '
        Me.BtnGoster.Image = CType(resources.GetObject("BtnGoster.Image"), System.Drawing.Image)
        Me.BtnGoster.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGoster.Location = New System.Drawing.Point(378, 68)
        Me.BtnGoster.Name = "BtnGoster"
        Me.BtnGoster.Size = New System.Drawing.Size(73, 44)
        Me.BtnGoster.TabIndex = 5
        Me.BtnGoster.Text = "Göster"
        Me.BtnGoster.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGoster.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(774, 194)
        Me.DataGridView1.TabIndex = 50
        '
        'FrmIptal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 313)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIptal"
        Me.Text = "Fatura / Irsaliye / Siparis Iptal İslemi"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioIrsaliye As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFatura As System.Windows.Forms.RadioButton
    Friend WithEvents BtnIptalEt As System.Windows.Forms.Button
    Friend WithEvents TxtNo As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents BtnGoster As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents RadioSiparis As System.Windows.Forms.RadioButton
    Friend WithEvents RadioHizliSatisFisi As System.Windows.Forms.RadioButton
End Class
