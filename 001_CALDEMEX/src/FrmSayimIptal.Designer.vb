<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSayimIptal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSayimIptal))
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtfisno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.BtnTamam = New System.Windows.Forms.Button()
        Me.DtTarih = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(256, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 29)
        Me.Button3.TabIndex = 48
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtfisno
        '
        Me.txtfisno.Location = New System.Drawing.Point(128, 18)
        Me.txtfisno.Name = "txtfisno"
        Me.txtfisno.Size = New System.Drawing.Size(117, 20)
        Me.txtfisno.TabIndex = 47
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Fis No"
        '
        'BtnIptal
        '
        Me.BtnIptal.Image = CType(resources.GetObject("BtnIptal.Image"), System.Drawing.Image)
        Me.BtnIptal.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnIptal.Location = New System.Drawing.Point(229, 112)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(75, 45)
        Me.BtnIptal.TabIndex = 45
        Me.BtnIptal.Text = "Iptal"
        Me.BtnIptal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'BtnTamam
        '
        Me.BtnTamam.Image = CType(resources.GetObject("BtnTamam.Image"), System.Drawing.Image)
        Me.BtnTamam.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTamam.Location = New System.Drawing.Point(126, 112)
        Me.BtnTamam.Name = "BtnTamam"
        Me.BtnTamam.Size = New System.Drawing.Size(75, 45)
        Me.BtnTamam.TabIndex = 44
        Me.BtnTamam.Text = "Tamam"
        Me.BtnTamam.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTamam.UseVisualStyleBackColor = True
        '
        'DtTarih
        '
        Me.DtTarih.Location = New System.Drawing.Point(128, 44)
        Me.DtTarih.Name = "DtTarih"
        Me.DtTarih.Size = New System.Drawing.Size(200, 20)
        Me.DtTarih.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Sayım Tarihi"
        '
        'FrmSayimIptal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 171)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtfisno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnIptal)
        Me.Controls.Add(Me.BtnTamam)
        Me.Controls.Add(Me.DtTarih)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSayimIptal"
        Me.Text = "Sayım Iptal Islemi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button3 As Button
    Friend WithEvents txtfisno As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnIptal As Button
    Friend WithEvents BtnTamam As Button
    Friend WithEvents DtTarih As DateTimePicker
    Friend WithEvents Label1 As Label
End Class
