<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SMSGondermeFormu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SMSGondermeFormu))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBakiye = New System.Windows.Forms.TextBox()
        Me.txtOrjinator = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.txtnumaralar = New System.Windows.Forms.TextBox()
        Me.turkce = New System.Windows.Forms.RadioButton()
        Me.label7 = New System.Windows.Forms.Label()
        Me.normal = New System.Windows.Forms.RadioButton()
        Me.label8 = New System.Windows.Forms.Label()
        Me.cevap = New System.Windows.Forms.TextBox()
        Me.gonder = New System.Windows.Forms.Button()
        Me.mesaj = New System.Windows.Forms.TextBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 345
        Me.SplitContainer1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(345, 450)
        Me.DataGridView1.TabIndex = 50
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtBakiye)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.mesaj)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtOrjinator)
        Me.SplitContainer2.Panel2.Controls.Add(Me.label4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.label5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtnumaralar)
        Me.SplitContainer2.Panel2.Controls.Add(Me.turkce)
        Me.SplitContainer2.Panel2.Controls.Add(Me.label7)
        Me.SplitContainer2.Panel2.Controls.Add(Me.normal)
        Me.SplitContainer2.Panel2.Controls.Add(Me.gonder)
        Me.SplitContainer2.Panel2.Controls.Add(Me.label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cevap)
        Me.SplitContainer2.Size = New System.Drawing.Size(451, 450)
        Me.SplitContainer2.SplitterDistance = 57
        Me.SplitContainer2.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Bilgileriniz :"
        '
        'txtBakiye
        '
        Me.txtBakiye.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtBakiye.Location = New System.Drawing.Point(92, 4)
        Me.txtBakiye.Multiline = True
        Me.txtBakiye.Name = "txtBakiye"
        Me.txtBakiye.Size = New System.Drawing.Size(243, 50)
        Me.txtBakiye.TabIndex = 36
        '
        'txtOrjinator
        '
        Me.txtOrjinator.Location = New System.Drawing.Point(136, 10)
        Me.txtOrjinator.Name = "txtOrjinator"
        Me.txtOrjinator.Size = New System.Drawing.Size(225, 20)
        Me.txtOrjinator.TabIndex = 37
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(72, 13)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(49, 13)
        Me.label4.TabIndex = 36
        Me.label4.Text = "Orjinatör:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(72, 44)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(58, 13)
        Me.label5.TabIndex = 27
        Me.label5.Text = "Numaralar:"
        '
        'txtnumaralar
        '
        Me.txtnumaralar.Location = New System.Drawing.Point(136, 41)
        Me.txtnumaralar.Multiline = True
        Me.txtnumaralar.Name = "txtnumaralar"
        Me.txtnumaralar.Size = New System.Drawing.Size(225, 108)
        Me.txtnumaralar.TabIndex = 35
        Me.txtnumaralar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'turkce
        '
        Me.turkce.AutoSize = True
        Me.turkce.Location = New System.Drawing.Point(258, 159)
        Me.turkce.Name = "turkce"
        Me.turkce.Size = New System.Drawing.Size(59, 17)
        Me.turkce.TabIndex = 30
        Me.turkce.Text = "Türkçe"
        Me.turkce.UseVisualStyleBackColor = True
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(92, 186)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(38, 13)
        Me.label7.TabIndex = 28
        Me.label7.Text = "Mesaj:"
        '
        'normal
        '
        Me.normal.AutoSize = True
        Me.normal.Checked = True
        Me.normal.Location = New System.Drawing.Point(184, 159)
        Me.normal.Name = "normal"
        Me.normal.Size = New System.Drawing.Size(58, 17)
        Me.normal.TabIndex = 29
        Me.normal.TabStop = True
        Me.normal.Text = "Normal"
        Me.normal.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(89, 357)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(41, 13)
        Me.label8.TabIndex = 32
        Me.label8.Text = "Cevap:"
        '
        'cevap
        '
        Me.cevap.Location = New System.Drawing.Point(139, 354)
        Me.cevap.Name = "cevap"
        Me.cevap.Size = New System.Drawing.Size(225, 20)
        Me.cevap.TabIndex = 34
        '
        'gonder
        '
        Me.gonder.Image = CType(resources.GetObject("gonder.Image"), System.Drawing.Image)
        Me.gonder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.gonder.Location = New System.Drawing.Point(276, 286)
        Me.gonder.Name = "gonder"
        Me.gonder.Size = New System.Drawing.Size(86, 53)
        Me.gonder.TabIndex = 33
        Me.gonder.Text = "Gönder"
        Me.gonder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.gonder.UseVisualStyleBackColor = True
        '
        'mesaj
        '
        Me.mesaj.Location = New System.Drawing.Point(136, 183)
        Me.mesaj.Multiline = True
        Me.mesaj.Name = "mesaj"
        Me.mesaj.Size = New System.Drawing.Size(225, 97)
        Me.mesaj.TabIndex = 38
        '
        'SMSGondermeFormu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "SMSGondermeFormu"
        Me.Text = "SMS Gonderme Formu"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents DataGridView1 As DataGridView
    Private WithEvents txtnumaralar As TextBox
    Private WithEvents turkce As RadioButton
    Private WithEvents normal As RadioButton
    Private WithEvents label8 As Label
    Private WithEvents cevap As TextBox
    Private WithEvents gonder As Button
    Private WithEvents label7 As Label
    Private WithEvents label5 As Label
    Friend WithEvents SplitContainer2 As SplitContainer
    Private WithEvents Label1 As Label
    Private WithEvents txtBakiye As TextBox
    Private WithEvents txtOrjinator As TextBox
    Private WithEvents label4 As Label
    Friend WithEvents mesaj As TextBox
End Class
