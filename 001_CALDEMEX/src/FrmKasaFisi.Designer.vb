<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKasaFisi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKasaFisi))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBelgeNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtaciklama = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttutar = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txthedefkasaadi = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txthedefkasakodu = New System.Windows.Forms.TextBox()
        Me.CBoxKDF_Turu = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtTarih = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIslemNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.txtkaynakkasaadi = New System.Windows.Forms.TextBox()
        Me.txtkaynakkasakodu = New System.Windows.Forms.TextBox()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtBelgeNo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtaciklama)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txttutar)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 217)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 120)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Belge No"
        '
        'TxtBelgeNo
        '
        Me.TxtBelgeNo.Location = New System.Drawing.Point(65, 37)
        Me.TxtBelgeNo.Name = "TxtBelgeNo"
        Me.TxtBelgeNo.Size = New System.Drawing.Size(100, 20)
        Me.TxtBelgeNo.TabIndex = 67
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Acıklama"
        '
        'txtaciklama
        '
        Me.txtaciklama.Location = New System.Drawing.Point(65, 59)
        Me.txtaciklama.Multiline = True
        Me.txtaciklama.Name = "txtaciklama"
        Me.txtaciklama.Size = New System.Drawing.Size(385, 51)
        Me.txtaciklama.TabIndex = 62
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Tutar"
        '
        'txttutar
        '
        Me.txttutar.Location = New System.Drawing.Point(65, 15)
        Me.txttutar.Name = "txttutar"
        Me.txttutar.Size = New System.Drawing.Size(100, 20)
        Me.txttutar.TabIndex = 61
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txthedefkasaadi)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txthedefkasakodu)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 117)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(456, 74)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Virman Yapılacak Kasa"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.Location = New System.Drawing.Point(171, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "..."
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Kasa Adı"
        '
        'txthedefkasaadi
        '
        Me.txthedefkasaadi.Location = New System.Drawing.Point(65, 41)
        Me.txthedefkasaadi.Name = "txthedefkasaadi"
        Me.txthedefkasaadi.Size = New System.Drawing.Size(200, 20)
        Me.txthedefkasaadi.TabIndex = 70
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Kasa Kodu"
        '
        'txthedefkasakodu
        '
        Me.txthedefkasakodu.Location = New System.Drawing.Point(65, 19)
        Me.txthedefkasakodu.Name = "txthedefkasakodu"
        Me.txthedefkasakodu.Size = New System.Drawing.Size(100, 20)
        Me.txthedefkasakodu.TabIndex = 68
        '
        'CBoxKDF_Turu
        '
        Me.CBoxKDF_Turu.FormattingEnabled = True
        Me.CBoxKDF_Turu.Location = New System.Drawing.Point(65, 69)
        Me.CBoxKDF_Turu.Name = "CBoxKDF_Turu"
        Me.CBoxKDF_Turu.Size = New System.Drawing.Size(121, 21)
        Me.CBoxKDF_Turu.TabIndex = 70
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBoxKDF_Turu)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.DtTarih)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtIslemNo)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(456, 96)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "K. F.D. Turu"
        '
        'DtTarih
        '
        Me.DtTarih.Location = New System.Drawing.Point(65, 43)
        Me.DtTarih.Name = "DtTarih"
        Me.DtTarih.Size = New System.Drawing.Size(200, 20)
        Me.DtTarih.TabIndex = 66
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Tarih"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Islem No"
        '
        'txtIslemNo
        '
        Me.txtIslemNo.Enabled = False
        Me.txtIslemNo.Location = New System.Drawing.Point(65, 17)
        Me.txtIslemNo.Name = "txtIslemNo"
        Me.txtIslemNo.Size = New System.Drawing.Size(100, 20)
        Me.txtIslemNo.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(201, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Kasa Adı"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Kasa Kodu"
        '
        'BtnIptal
        '
        Me.BtnIptal.Image = CType(resources.GetObject("BtnIptal.Image"), System.Drawing.Image)
        Me.BtnIptal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnIptal.Location = New System.Drawing.Point(374, 337)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(93, 35)
        Me.BtnIptal.TabIndex = 64
        Me.BtnIptal.Text = "Iptal"
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'txtkaynakkasaadi
        '
        Me.txtkaynakkasaadi.Enabled = False
        Me.txtkaynakkasaadi.Location = New System.Drawing.Point(253, 3)
        Me.txtkaynakkasaadi.Name = "txtkaynakkasaadi"
        Me.txtkaynakkasaadi.Size = New System.Drawing.Size(221, 20)
        Me.txtkaynakkasaadi.TabIndex = 66
        Me.txtkaynakkasaadi.TabStop = False
        '
        'txtkaynakkasakodu
        '
        Me.txtkaynakkasakodu.Enabled = False
        Me.txtkaynakkasakodu.Location = New System.Drawing.Point(69, 3)
        Me.txtkaynakkasakodu.Name = "txtkaynakkasakodu"
        Me.txtkaynakkasakodu.Size = New System.Drawing.Size(100, 20)
        Me.txtkaynakkasakodu.TabIndex = 65
        Me.txtkaynakkasakodu.TabStop = False
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKaydet.Location = New System.Drawing.Point(261, 337)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(93, 35)
        Me.BtnKaydet.TabIndex = 63
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(5, 363)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(141, 16)
        Me.DataGridView1.TabIndex = 69
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        '
        'FrmKasaFisi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 383)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnIptal)
        Me.Controls.Add(Me.txtkaynakkasaadi)
        Me.Controls.Add(Me.txtkaynakkasakodu)
        Me.Controls.Add(Me.BtnKaydet)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmKasaFisi"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtaciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttutar As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txthedefkasaadi As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txthedefkasakodu As System.Windows.Forms.TextBox
    Friend WithEvents CBoxKDF_Turu As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtTarih As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIslemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnIptal As System.Windows.Forms.Button
    Friend WithEvents txtkaynakkasaadi As System.Windows.Forms.TextBox
    Friend WithEvents txtkaynakkasakodu As System.Windows.Forms.TextBox
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtBelgeNo As System.Windows.Forms.TextBox
End Class
