<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVtIslemleri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVtIslemleri))
        Me.BtnVtKur = New System.Windows.Forms.Button()
        Me.BtnVtYukle = New System.Windows.Forms.Button()
        Me.BtnBaglantiGoster = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnVtKur
        '
        Me.BtnVtKur.Image = CType(resources.GetObject("BtnVtKur.Image"), System.Drawing.Image)
        Me.BtnVtKur.Location = New System.Drawing.Point(12, 35)
        Me.BtnVtKur.Name = "BtnVtKur"
        Me.BtnVtKur.Size = New System.Drawing.Size(111, 81)
        Me.BtnVtKur.TabIndex = 0
        Me.BtnVtKur.Text = "Yeni VT Kur"
        Me.BtnVtKur.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVtKur.UseVisualStyleBackColor = True
        '
        'BtnVtYukle
        '
        Me.BtnVtYukle.Image = CType(resources.GetObject("BtnVtYukle.Image"), System.Drawing.Image)
        Me.BtnVtYukle.Location = New System.Drawing.Point(129, 35)
        Me.BtnVtYukle.Name = "BtnVtYukle"
        Me.BtnVtYukle.Size = New System.Drawing.Size(111, 81)
        Me.BtnVtYukle.TabIndex = 1
        Me.BtnVtYukle.Text = "VT Yükle"
        Me.BtnVtYukle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVtYukle.UseVisualStyleBackColor = True
        '
        'BtnBaglantiGoster
        '
        Me.BtnBaglantiGoster.Image = CType(resources.GetObject("BtnBaglantiGoster.Image"), System.Drawing.Image)
        Me.BtnBaglantiGoster.Location = New System.Drawing.Point(246, 35)
        Me.BtnBaglantiGoster.Name = "BtnBaglantiGoster"
        Me.BtnBaglantiGoster.Size = New System.Drawing.Size(111, 81)
        Me.BtnBaglantiGoster.TabIndex = 2
        Me.BtnBaglantiGoster.Text = "Bağlantı Kur"
        Me.BtnBaglantiGoster.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBaglantiGoster.UseVisualStyleBackColor = True
        '
        'FrmVtIslemleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 150)
        Me.Controls.Add(Me.BtnBaglantiGoster)
        Me.Controls.Add(Me.BtnVtYukle)
        Me.Controls.Add(Me.BtnVtKur)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVtIslemleri"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Veritabanı İşlemleri"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnVtKur As Button
    Friend WithEvents BtnVtYukle As Button
    Friend WithEvents BtnBaglantiGoster As Button
End Class
