<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVtKur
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVtKur))
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtuserid = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtinitialcatalog = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDatasource = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtpath = New System.Windows.Forms.TextBox()
        Me.txtfilename = New System.Windows.Forms.TextBox()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.BtnTamam = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Radiorestore = New System.Windows.Forms.RadioButton()
        Me.Radionew = New System.Windows.Forms.RadioButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(149, 237)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.Size = New System.Drawing.Size(256, 20)
        Me.txtpass.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Password"
        '
        'txtuserid
        '
        Me.txtuserid.Location = New System.Drawing.Point(149, 216)
        Me.txtuserid.Name = "txtuserid"
        Me.txtuserid.Size = New System.Drawing.Size(256, 20)
        Me.txtuserid.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 219)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "User ID"
        '
        'txtinitialcatalog
        '
        Me.txtinitialcatalog.Enabled = False
        Me.txtinitialcatalog.Location = New System.Drawing.Point(149, 195)
        Me.txtinitialcatalog.Name = "txtinitialcatalog"
        Me.txtinitialcatalog.Size = New System.Drawing.Size(256, 20)
        Me.txtinitialcatalog.TabIndex = 23
        Me.txtinitialcatalog.Text = "master"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Initial Catalog"
        '
        'TxtDatasource
        '
        Me.TxtDatasource.Location = New System.Drawing.Point(149, 173)
        Me.TxtDatasource.Name = "TxtDatasource"
        Me.TxtDatasource.Size = New System.Drawing.Size(256, 20)
        Me.TxtDatasource.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Data Source"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(462, 280)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(31, 23)
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(149, 282)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(307, 20)
        Me.txtpath.TabIndex = 28
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(149, 259)
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(256, 20)
        Me.txtfilename.TabIndex = 27
        '
        'BtnIptal
        '
        Me.BtnIptal.Location = New System.Drawing.Point(416, 307)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(75, 23)
        Me.BtnIptal.TabIndex = 33
        Me.BtnIptal.Text = "Iptal"
        Me.BtnIptal.UseVisualStyleBackColor = True
        '
        'BtnTamam
        '
        Me.BtnTamam.Location = New System.Drawing.Point(330, 307)
        Me.BtnTamam.Name = "BtnTamam"
        Me.BtnTamam.Size = New System.Drawing.Size(75, 23)
        Me.BtnTamam.TabIndex = 31
        Me.BtnTamam.Text = "Tamam"
        Me.BtnTamam.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 285)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Database Path"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 262)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Database File Name"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(498, 157)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 32
        Me.PictureBox1.TabStop = False
        '
        'Radiorestore
        '
        Me.Radiorestore.AutoSize = True
        Me.Radiorestore.Enabled = False
        Me.Radiorestore.Location = New System.Drawing.Point(293, 156)
        Me.Radiorestore.Name = "Radiorestore"
        Me.Radiorestore.Size = New System.Drawing.Size(62, 17)
        Me.Radiorestore.TabIndex = 39
        Me.Radiorestore.TabStop = True
        Me.Radiorestore.Text = "Restore"
        Me.Radiorestore.UseVisualStyleBackColor = True
        '
        'Radionew
        '
        Me.Radionew.AutoSize = True
        Me.Radionew.Checked = True
        Me.Radionew.Enabled = False
        Me.Radionew.Location = New System.Drawing.Point(130, 156)
        Me.Radionew.Name = "Radionew"
        Me.Radionew.Size = New System.Drawing.Size(96, 17)
        Me.Radionew.TabIndex = 38
        Me.Radionew.TabStop = True
        Me.Radionew.Text = "New Database"
        Me.Radionew.UseVisualStyleBackColor = True
        '
        'FrmVtKur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(498, 330)
        Me.Controls.Add(Me.txtpass)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtuserid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtinitialcatalog)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDatasource)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txtpath)
        Me.Controls.Add(Me.txtfilename)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BtnIptal)
        Me.Controls.Add(Me.BtnTamam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Radiorestore)
        Me.Controls.Add(Me.Radionew)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmVtKur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Veritabanı Kurulumu"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtpass As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtuserid As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtinitialcatalog As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtDatasource As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents txtpath As TextBox
    Friend WithEvents txtfilename As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BtnIptal As Button
    Friend WithEvents BtnTamam As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FileDialog As OpenFileDialog
    Friend WithEvents Radiorestore As RadioButton
    Friend WithEvents Radionew As RadioButton
End Class
