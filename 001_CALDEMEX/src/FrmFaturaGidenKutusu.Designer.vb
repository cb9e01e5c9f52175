<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFaturaGidenKutusu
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
        Me.BtnYenile = New System.Windows.Forms.Button()
        Me.BtnGonder = New System.Windows.Forms.Button()
        Me.BtnDurum = New System.Windows.Forms.Button()
        Me.ChkGonderilenler = New System.Windows.Forms.CheckBox()
        Me.LblDurum = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblDurum)
        Me.Panel1.Controls.Add(Me.ChkGonderilenler)
        Me.Panel1.Controls.Add(Me.BtnDurum)
        Me.Panel1.Controls.Add(Me.BtnGonder)
        Me.Panel1.Controls.Add(Me.BtnYenile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.TabIndex = 0
        '
        'BtnYenile
        '
        Me.BtnYenile.Location = New System.Drawing.Point(10, 7)
        Me.BtnYenile.Name = "BtnYenile"
        Me.BtnYenile.Size = New System.Drawing.Size(90, 24)
        Me.BtnYenile.TabIndex = 0
        Me.BtnYenile.Text = "Yenile"
        Me.BtnYenile.UseVisualStyleBackColor = True
        '
        'BtnGonder
        '
        Me.BtnGonder.Location = New System.Drawing.Point(106, 7)
        Me.BtnGonder.Name = "BtnGonder"
        Me.BtnGonder.Size = New System.Drawing.Size(90, 24)
        Me.BtnGonder.TabIndex = 1
        Me.BtnGonder.Text = "Gönder"
        Me.BtnGonder.UseVisualStyleBackColor = True
        '
        'BtnDurum
        '
        Me.BtnDurum.Location = New System.Drawing.Point(202, 7)
        Me.BtnDurum.Name = "BtnDurum"
        Me.BtnDurum.Size = New System.Drawing.Size(110, 24)
        Me.BtnDurum.TabIndex = 2
        Me.BtnDurum.Text = "Durum Sorgula"
        Me.BtnDurum.UseVisualStyleBackColor = True
        '
        'ChkGonderilenler
        '
        Me.ChkGonderilenler.Location = New System.Drawing.Point(325, 11)
        Me.ChkGonderilenler.Name = "ChkGonderilenler"
        Me.ChkGonderilenler.AutoSize = True
        Me.ChkGonderilenler.TabIndex = 3
        Me.ChkGonderilenler.Text = "Gönderilenler"
        Me.ChkGonderilenler.UseVisualStyleBackColor = True
        '
        'LblDurum
        '
        Me.LblDurum.Location = New System.Drawing.Point(440, 12)
        Me.LblDurum.Name = "LblDurum"
        Me.LblDurum.AutoSize = True
        Me.LblDurum.TabIndex = 4
        Me.LblDurum.Text = ""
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
        'FrmFaturaGidenKutusu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmFaturaGidenKutusu"
        Me.Text = "Giden Kutusu (e-Fatura / e-Arşiv)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnYenile As System.Windows.Forms.Button
    Friend WithEvents BtnGonder As System.Windows.Forms.Button
    Friend WithEvents BtnDurum As System.Windows.Forms.Button
    Friend WithEvents ChkGonderilenler As System.Windows.Forms.CheckBox
    Friend WithEvents LblDurum As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
