<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVardiyaIslemleri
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCalismaSaati = New System.Windows.Forms.TextBox()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnYeni = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.LblAcik = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblAcik)
        Me.Panel1.Controls.Add(Me.BtnKapat)
        Me.Panel1.Controls.Add(Me.BtnYeni)
        Me.Panel1.Controls.Add(Me.BtnKaydet)
        Me.Panel1.Controls.Add(Me.TxtCalismaSaati)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 70)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Çalışma Saati Başlangıcı"
        '
        'TxtCalismaSaati
        '
        Me.TxtCalismaSaati.Location = New System.Drawing.Point(150, 9)
        Me.TxtCalismaSaati.Name = "TxtCalismaSaati"
        Me.TxtCalismaSaati.Size = New System.Drawing.Size(60, 20)
        Me.TxtCalismaSaati.TabIndex = 1
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Location = New System.Drawing.Point(216, 7)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(90, 24)
        Me.BtnKaydet.TabIndex = 2
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnYeni
        '
        Me.BtnYeni.Location = New System.Drawing.Point(330, 7)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(100, 24)
        Me.BtnYeni.TabIndex = 3
        Me.BtnYeni.Text = "Yeni Vardiya"
        Me.BtnYeni.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(436, 7)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(110, 24)
        Me.BtnKapat.TabIndex = 4
        Me.BtnKapat.Text = "Vardiyayı Kapat"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'LblAcik
        '
        Me.LblAcik.Location = New System.Drawing.Point(10, 44)
        Me.LblAcik.Name = "LblAcik"
        Me.LblAcik.AutoSize = True
        Me.LblAcik.TabIndex = 5
        Me.LblAcik.Text = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Size = New System.Drawing.Size(800, 300)
        Me.DataGridView1.TabIndex = 1
        '
        'FrmVardiyaIslemleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 450)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmVardiyaIslemleri"
        Me.Text = "Vardiya İşlemleri"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCalismaSaati As System.Windows.Forms.TextBox
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnYeni As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents LblAcik As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
