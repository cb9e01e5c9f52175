<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStokHareketleri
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
        Me.TxtStokKodu = New System.Windows.Forms.TextBox()
        Me.BtnStokSec = New System.Windows.Forms.Button()
        Me.TxtStokAdi = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBoxKaynDepo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBoxHedefDepo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBoxIslem = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMiktar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtFiyat = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtAciklama = New System.Windows.Forms.TextBox()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnAra = New System.Windows.Forms.Button()
        Me.LblBakiye = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblBakiye)
        Me.Panel1.Controls.Add(Me.BtnAra)
        Me.Panel1.Controls.Add(Me.BtnKaydet)
        Me.Panel1.Controls.Add(Me.TxtAciklama)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TxtFiyat)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxtMiktar)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.CBoxIslem)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.CBoxHedefDepo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.CBoxKaynDepo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxtStokAdi)
        Me.Panel1.Controls.Add(Me.BtnStokSec)
        Me.Panel1.Controls.Add(Me.TxtStokKodu)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 118)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stok Kodu"
        '
        'TxtStokKodu
        '
        Me.TxtStokKodu.Location = New System.Drawing.Point(90, 9)
        Me.TxtStokKodu.Name = "TxtStokKodu"
        Me.TxtStokKodu.Size = New System.Drawing.Size(120, 20)
        Me.TxtStokKodu.TabIndex = 1
        '
        'BtnStokSec
        '
        Me.BtnStokSec.Location = New System.Drawing.Point(212, 8)
        Me.BtnStokSec.Name = "BtnStokSec"
        Me.BtnStokSec.Size = New System.Drawing.Size(30, 24)
        Me.BtnStokSec.TabIndex = 2
        Me.BtnStokSec.Text = "..."
        Me.BtnStokSec.UseVisualStyleBackColor = True
        '
        'TxtStokAdi
        '
        Me.TxtStokAdi.Location = New System.Drawing.Point(246, 9)
        Me.TxtStokAdi.Name = "TxtStokAdi"
        Me.TxtStokAdi.ReadOnly = True
        Me.TxtStokAdi.Size = New System.Drawing.Size(250, 20)
        Me.TxtStokAdi.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Depo"
        '
        'CBoxKaynDepo
        '
        Me.CBoxKaynDepo.Location = New System.Drawing.Point(90, 37)
        Me.CBoxKaynDepo.Name = "CBoxKaynDepo"
        Me.CBoxKaynDepo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxKaynDepo.FormattingEnabled = True
        Me.CBoxKaynDepo.Size = New System.Drawing.Size(150, 21)
        Me.CBoxKaynDepo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(250, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Hedef Depo"
        '
        'CBoxHedefDepo
        '
        Me.CBoxHedefDepo.Location = New System.Drawing.Point(330, 37)
        Me.CBoxHedefDepo.Name = "CBoxHedefDepo"
        Me.CBoxHedefDepo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxHedefDepo.FormattingEnabled = True
        Me.CBoxHedefDepo.Size = New System.Drawing.Size(150, 21)
        Me.CBoxHedefDepo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(500, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "İşlem"
        '
        'CBoxIslem
        '
        Me.CBoxIslem.Location = New System.Drawing.Point(540, 37)
        Me.CBoxIslem.Name = "CBoxIslem"
        Me.CBoxIslem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIslem.FormattingEnabled = True
        Me.CBoxIslem.Size = New System.Drawing.Size(120, 21)
        Me.CBoxIslem.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Tarih"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(90, 65)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(200, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Miktar"
        '
        'TxtMiktar
        '
        Me.TxtMiktar.Location = New System.Drawing.Point(250, 65)
        Me.TxtMiktar.Name = "TxtMiktar"
        Me.TxtMiktar.Size = New System.Drawing.Size(70, 20)
        Me.TxtMiktar.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(330, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Fiyat"
        '
        'TxtFiyat
        '
        Me.TxtFiyat.Location = New System.Drawing.Point(370, 65)
        Me.TxtFiyat.Name = "TxtFiyat"
        Me.TxtFiyat.Size = New System.Drawing.Size(80, 20)
        Me.TxtFiyat.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(460, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Açıklama"
        '
        'TxtAciklama
        '
        Me.TxtAciklama.Location = New System.Drawing.Point(520, 65)
        Me.TxtAciklama.Name = "TxtAciklama"
        Me.TxtAciklama.Size = New System.Drawing.Size(260, 20)
        Me.TxtAciklama.TabIndex = 17
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Location = New System.Drawing.Point(90, 90)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(90, 24)
        Me.BtnKaydet.TabIndex = 18
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnAra
        '
        Me.BtnAra.Location = New System.Drawing.Point(186, 90)
        Me.BtnAra.Name = "BtnAra"
        Me.BtnAra.Size = New System.Drawing.Size(120, 24)
        Me.BtnAra.TabIndex = 19
        Me.BtnAra.Text = "Hareketleri Göster"
        Me.BtnAra.UseVisualStyleBackColor = True
        '
        'LblBakiye
        '
        Me.LblBakiye.Location = New System.Drawing.Point(320, 96)
        Me.LblBakiye.Name = "LblBakiye"
        Me.LblBakiye.AutoSize = True
        Me.LblBakiye.TabIndex = 20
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
        'FrmStokHareketleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmStokHareketleri"
        Me.Text = "Stok Hareket Giriş/Çıkış"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtStokKodu As System.Windows.Forms.TextBox
    Friend WithEvents BtnStokSec As System.Windows.Forms.Button
    Friend WithEvents TxtStokAdi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBoxKaynDepo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBoxHedefDepo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBoxIslem As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtMiktar As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtFiyat As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtAciklama As System.Windows.Forms.TextBox
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnAra As System.Windows.Forms.Button
    Friend WithEvents LblBakiye As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
