<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCokSatilanlar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCokSatilanlar))
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnTasarim = New System.Windows.Forms.Button()
        Me.BtnOnizleme = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioMiktar = New System.Windows.Forms.RadioButton()
        Me.RadioTutar = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(130, 46)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker2.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(130, 21)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Bitis Tarihi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Baslangıc Tarihi"
        '
        'BtnTasarim
        '
        Me.BtnTasarim.Image = CType(resources.GetObject("BtnTasarim.Image"), System.Drawing.Image)
        Me.BtnTasarim.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnTasarim.Location = New System.Drawing.Point(21, 133)
        Me.BtnTasarim.Name = "BtnTasarim"
        Me.BtnTasarim.Size = New System.Drawing.Size(84, 30)
        Me.BtnTasarim.TabIndex = 3
        Me.BtnTasarim.Text = "Tasarı&m"
        Me.BtnTasarim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnTasarim.UseVisualStyleBackColor = True
        '
        'BtnOnizleme
        '
        Me.BtnOnizleme.Image = CType(resources.GetObject("BtnOnizleme.Image"), System.Drawing.Image)
        Me.BtnOnizleme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOnizleme.Location = New System.Drawing.Point(156, 133)
        Me.BtnOnizleme.Name = "BtnOnizleme"
        Me.BtnOnizleme.Size = New System.Drawing.Size(84, 30)
        Me.BtnOnizleme.TabIndex = 2
        Me.BtnOnizleme.Text = "Ö&nizleme"
        Me.BtnOnizleme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOnizleme.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKapat.Location = New System.Drawing.Point(246, 133)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(84, 30)
        Me.BtnKapat.TabIndex = 1
        Me.BtnKapat.Text = "   &Kapat"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Rapor Türü"
        '
        'RadioMiktar
        '
        Me.RadioMiktar.AutoSize = True
        Me.RadioMiktar.Checked = True
        Me.RadioMiktar.Location = New System.Drawing.Point(130, 78)
        Me.RadioMiktar.Name = "RadioMiktar"
        Me.RadioMiktar.Size = New System.Drawing.Size(54, 17)
        Me.RadioMiktar.TabIndex = 84
        Me.RadioMiktar.TabStop = True
        Me.RadioMiktar.Text = "Miktar"
        Me.RadioMiktar.UseVisualStyleBackColor = True
        '
        'RadioTutar
        '
        Me.RadioTutar.AutoSize = True
        Me.RadioTutar.Location = New System.Drawing.Point(213, 78)
        Me.RadioTutar.Name = "RadioTutar"
        Me.RadioTutar.Size = New System.Drawing.Size(50, 17)
        Me.RadioTutar.TabIndex = 85
        Me.RadioTutar.Text = "Tutar"
        Me.RadioTutar.UseVisualStyleBackColor = True
        '
        'FrmCokSatilanlar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 172)
        Me.Controls.Add(Me.BtnTasarim)
        Me.Controls.Add(Me.RadioTutar)
        Me.Controls.Add(Me.BtnOnizleme)
        Me.Controls.Add(Me.RadioMiktar)
        Me.Controls.Add(Me.BtnKapat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCokSatilanlar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "En Çok Satılan Ürünler"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnTasarim As Button
    Friend WithEvents BtnOnizleme As Button
    Friend WithEvents BtnKapat As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents RadioMiktar As RadioButton
    Friend WithEvents RadioTutar As RadioButton
End Class
