<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCariHesaplar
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnEkstre = New System.Windows.Forms.Button()
        Me.BtnFisler = New System.Windows.Forms.Button()
        Me.BtnCariKart = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnEkstre)
        Me.Panel1.Controls.Add(Me.BtnFisler)
        Me.Panel1.Controls.Add(Me.BtnCariKart)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 40)
        Me.Panel1.TabIndex = 0
        '
        'BtnEkstre
        '
        Me.BtnEkstre.Location = New System.Drawing.Point(284, 8)
        Me.BtnEkstre.Name = "BtnEkstre"
        Me.BtnEkstre.Size = New System.Drawing.Size(130, 24)
        Me.BtnEkstre.TabIndex = 2
        Me.BtnEkstre.Text = "Hesap Ekstresi"
        Me.BtnEkstre.UseVisualStyleBackColor = True
        '
        'BtnFisler
        '
        Me.BtnFisler.Location = New System.Drawing.Point(148, 8)
        Me.BtnFisler.Name = "BtnFisler"
        Me.BtnFisler.Size = New System.Drawing.Size(130, 24)
        Me.BtnFisler.TabIndex = 1
        Me.BtnFisler.Text = "Cari Hesap Fişleri"
        Me.BtnFisler.UseVisualStyleBackColor = True
        '
        'BtnCariKart
        '
        Me.BtnCariKart.Location = New System.Drawing.Point(12, 8)
        Me.BtnCariKart.Name = "BtnCariKart"
        Me.BtnCariKart.Size = New System.Drawing.Size(130, 24)
        Me.BtnCariKart.TabIndex = 0
        Me.BtnCariKart.Text = "Cari Kart"
        Me.BtnCariKart.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 40)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(784, 421)
        Me.DataGridView1.TabIndex = 3
        '
        'FrmCariHesaplar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmCariHesaplar"
        Me.Text = "Cari Hesaplar"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnEkstre As System.Windows.Forms.Button
    Friend WithEvents BtnFisler As System.Windows.Forms.Button
    Friend WithEvents BtnCariKart As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
