<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKasaEkstreRaporu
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
        Me.CBoxKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.BtnListele = New System.Windows.Forms.Button()
        Me.BtnYazdir = New System.Windows.Forms.Button()
        Me.LblDevir = New System.Windows.Forms.Label()
        Me.LblBorc = New System.Windows.Forms.Label()
        Me.LblAlacak = New System.Windows.Forms.Label()
        Me.LblBakiye = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblBakiye)
        Me.Panel1.Controls.Add(Me.LblAlacak)
        Me.Panel1.Controls.Add(Me.LblBorc)
        Me.Panel1.Controls.Add(Me.LblDevir)
        Me.Panel1.Controls.Add(Me.BtnYazdir)
        Me.Panel1.Controls.Add(Me.BtnListele)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CBoxKasa)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 66)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kasa"
        '
        'CBoxKasa
        '
        Me.CBoxKasa.Location = New System.Drawing.Point(50, 9)
        Me.CBoxKasa.Name = "CBoxKasa"
        Me.CBoxKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxKasa.FormattingEnabled = True
        Me.CBoxKasa.Size = New System.Drawing.Size(160, 21)
        Me.CBoxKasa.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(220, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tarih"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(260, 9)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(366, 9)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 4
        '
        'BtnListele
        '
        Me.BtnListele.Location = New System.Drawing.Point(476, 7)
        Me.BtnListele.Name = "BtnListele"
        Me.BtnListele.Size = New System.Drawing.Size(90, 24)
        Me.BtnListele.TabIndex = 5
        Me.BtnListele.Text = "Listele"
        Me.BtnListele.UseVisualStyleBackColor = True
        '
        'BtnYazdir
        '
        Me.BtnYazdir.Location = New System.Drawing.Point(572, 7)
        Me.BtnYazdir.Name = "BtnYazdir"
        Me.BtnYazdir.Size = New System.Drawing.Size(90, 24)
        Me.BtnYazdir.TabIndex = 6
        Me.BtnYazdir.Text = "Yazdır"
        Me.BtnYazdir.UseVisualStyleBackColor = True
        '
        'LblDevir
        '
        Me.LblDevir.Location = New System.Drawing.Point(10, 42)
        Me.LblDevir.Name = "LblDevir"
        Me.LblDevir.AutoSize = True
        Me.LblDevir.TabIndex = 7
        Me.LblDevir.Text = ""
        '
        'LblBorc
        '
        Me.LblBorc.Location = New System.Drawing.Point(200, 42)
        Me.LblBorc.Name = "LblBorc"
        Me.LblBorc.AutoSize = True
        Me.LblBorc.TabIndex = 8
        Me.LblBorc.Text = ""
        '
        'LblAlacak
        '
        Me.LblAlacak.Location = New System.Drawing.Point(390, 42)
        Me.LblAlacak.Name = "LblAlacak"
        Me.LblAlacak.AutoSize = True
        Me.LblAlacak.TabIndex = 9
        Me.LblAlacak.Text = ""
        '
        'LblBakiye
        '
        Me.LblBakiye.Location = New System.Drawing.Point(580, 42)
        Me.LblBakiye.Name = "LblBakiye"
        Me.LblBakiye.AutoSize = True
        Me.LblBakiye.TabIndex = 10
        Me.LblBakiye.Text = ""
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
        'FrmKasaEkstreRaporu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmKasaEkstreRaporu"
        Me.Text = "Kasa Ekstresi"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBoxKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnListele As System.Windows.Forms.Button
    Friend WithEvents BtnYazdir As System.Windows.Forms.Button
    Friend WithEvents LblDevir As System.Windows.Forms.Label
    Friend WithEvents LblBorc As System.Windows.Forms.Label
    Friend WithEvents LblAlacak As System.Windows.Forms.Label
    Friend WithEvents LblBakiye As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
