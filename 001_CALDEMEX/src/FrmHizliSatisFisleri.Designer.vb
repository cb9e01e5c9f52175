<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHizliSatisFisleri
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
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.BtnListele = New System.Windows.Forms.Button()
        Me.BtnAc = New System.Windows.Forms.Button()
        Me.LblToplam = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridKalemler = New System.Windows.Forms.DataGridView()
        Me.DataGridFisler = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridFisler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblToplam)
        Me.Panel1.Controls.Add(Me.BtnAc)
        Me.Panel1.Controls.Add(Me.BtnListele)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tarih"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(50, 9)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(156, 9)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 2
        '
        'BtnListele
        '
        Me.BtnListele.Location = New System.Drawing.Point(266, 7)
        Me.BtnListele.Name = "BtnListele"
        Me.BtnListele.Size = New System.Drawing.Size(90, 24)
        Me.BtnListele.TabIndex = 3
        Me.BtnListele.Text = "Listele"
        Me.BtnListele.UseVisualStyleBackColor = True
        '
        'BtnAc
        '
        Me.BtnAc.Location = New System.Drawing.Point(362, 7)
        Me.BtnAc.Name = "BtnAc"
        Me.BtnAc.Size = New System.Drawing.Size(90, 24)
        Me.BtnAc.TabIndex = 4
        Me.BtnAc.Text = "Fişi Aç"
        Me.BtnAc.UseVisualStyleBackColor = True
        '
        'LblToplam
        '
        Me.LblToplam.Location = New System.Drawing.Point(470, 12)
        Me.LblToplam.Name = "LblToplam"
        Me.LblToplam.AutoSize = True
        Me.LblToplam.TabIndex = 5
        Me.LblToplam.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridKalemler)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 300)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 160)
        Me.Panel2.TabIndex = 1
        '
        'DataGridKalemler
        '
        Me.DataGridKalemler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridKalemler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridKalemler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridKalemler.Name = "DataGridKalemler"
        Me.DataGridKalemler.ReadOnly = True
        Me.DataGridKalemler.AllowUserToDeleteRows = False
        Me.DataGridKalemler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridKalemler.MultiSelect = False
        Me.DataGridKalemler.AllowUserToAddRows = False
        Me.DataGridKalemler.Size = New System.Drawing.Size(800, 300)
        Me.DataGridKalemler.TabIndex = 0
        '
        'DataGridFisler
        '
        Me.DataGridFisler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFisler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridFisler.Location = New System.Drawing.Point(0, 0)
        Me.DataGridFisler.Name = "DataGridFisler"
        Me.DataGridFisler.ReadOnly = True
        Me.DataGridFisler.AllowUserToDeleteRows = False
        Me.DataGridFisler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridFisler.MultiSelect = False
        Me.DataGridFisler.AllowUserToAddRows = False
        Me.DataGridFisler.Size = New System.Drawing.Size(800, 300)
        Me.DataGridFisler.TabIndex = 2
        '
        'FrmHizliSatisFisleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridFisler)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FrmHizliSatisFisleri"
        Me.Text = "Hızlı Satış Fişleri"
        CType(Me.DataGridFisler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridKalemler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnListele As System.Windows.Forms.Button
    Friend WithEvents BtnAc As System.Windows.Forms.Button
    Friend WithEvents LblToplam As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridKalemler As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridFisler As System.Windows.Forms.DataGridView
End Class
