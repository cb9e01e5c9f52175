<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsRaporu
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
        Me.label5 = New System.Windows.Forms.Label()
        Me.cevap = New System.Windows.Forms.RichTextBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.ttarih = New System.Windows.Forms.DateTimePicker()
        Me.tid = New System.Windows.Forms.TextBox()
        Me.btarih = New System.Windows.Forms.Button()
        Me.bid = New System.Windows.Forms.Button()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(147, 85)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(36, 13)
        Me.label5.TabIndex = 30
        Me.label5.Text = "Rapor"
        '
        'cevap
        '
        Me.cevap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cevap.Location = New System.Drawing.Point(30, 101)
        Me.cevap.Name = "cevap"
        Me.cevap.Size = New System.Drawing.Size(275, 325)
        Me.cevap.TabIndex = 31
        Me.cevap.Text = ""
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.ttarih)
        Me.groupBox1.Controls.Add(Me.tid)
        Me.groupBox1.Controls.Add(Me.btarih)
        Me.groupBox1.Controls.Add(Me.bid)
        Me.groupBox1.Location = New System.Drawing.Point(24, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(281, 66)
        Me.groupBox1.TabIndex = 29
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Rapor İşlemleri"
        '
        'ttarih
        '
        Me.ttarih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ttarih.Location = New System.Drawing.Point(6, 40)
        Me.ttarih.Name = "ttarih"
        Me.ttarih.Size = New System.Drawing.Size(163, 20)
        Me.ttarih.TabIndex = 1
        '
        'tid
        '
        Me.tid.Location = New System.Drawing.Point(6, 18)
        Me.tid.MaxLength = 10
        Me.tid.Name = "tid"
        Me.tid.Size = New System.Drawing.Size(163, 20)
        Me.tid.TabIndex = 0
        '
        'btarih
        '
        Me.btarih.Location = New System.Drawing.Point(175, 37)
        Me.btarih.Name = "btarih"
        Me.btarih.Size = New System.Drawing.Size(83, 23)
        Me.btarih.TabIndex = 3
        Me.btarih.Text = "Tarih Sorgula"
        Me.btarih.UseVisualStyleBackColor = True
        '
        'bid
        '
        Me.bid.Location = New System.Drawing.Point(175, 15)
        Me.bid.Name = "bid"
        Me.bid.Size = New System.Drawing.Size(83, 23)
        Me.bid.TabIndex = 2
        Me.bid.Text = "ID Sorgula"
        Me.bid.UseVisualStyleBackColor = True
        '
        'SmsRaporu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(327, 450)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.cevap)
        Me.Controls.Add(Me.groupBox1)
        Me.Name = "SmsRaporu"
        Me.Text = "Sms Raporu"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents cevap As System.Windows.Forms.RichTextBox
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents ttarih As System.Windows.Forms.DateTimePicker
    Private WithEvents tid As System.Windows.Forms.TextBox
    Private WithEvents btarih As System.Windows.Forms.Button
    Private WithEvents bid As System.Windows.Forms.Button
End Class
