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
        Me.TxtKasiyer = New System.Windows.Forms.TextBox()
        Me.BtnAc = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.LblAcik = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblAcik)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.BtnKapat)
        Me.Panel1.Controls.Add(Me.BtnAc)
        Me.Panel1.Controls.Add(Me.TxtKasiyer)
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
        Me.Label1.Text = "Kasiyer"
        '
        'TxtKasiyer
        '
        Me.TxtKasiyer.Location = New System.Drawing.Point(70, 9)
        Me.TxtKasiyer.Name = "TxtKasiyer"
        Me.TxtKasiyer.Size = New System.Drawing.Size(200, 20)
        Me.TxtKasiyer.TabIndex = 1
        '
        'BtnAc
        '
        Me.BtnAc.Location = New System.Drawing.Point(280, 7)
        Me.BtnAc.Name = "BtnAc"
        Me.BtnAc.Size = New System.Drawing.Size(90, 24)
        Me.BtnAc.TabIndex = 2
        Me.BtnAc.Text = "Vardiya Aç"
        Me.BtnAc.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(376, 7)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(100, 24)
        Me.BtnKapat.TabIndex = 3
        Me.BtnKapat.Text = "Vardiya Kapat"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(10, 42)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Vardiya ile çalış"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'LblAcik
        '
        Me.LblAcik.Location = New System.Drawing.Point(200, 44)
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
    Friend WithEvents TxtKasiyer As System.Windows.Forms.TextBox
    Friend WithEvents BtnAc As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents LblAcik As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
