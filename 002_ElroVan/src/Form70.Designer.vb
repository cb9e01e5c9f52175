<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form70
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtsirket = New System.Windows.Forms.TextBox()
        Me.txtsubekodu = New System.Windows.Forms.TextBox()
        Me.txtkullaniciadi = New System.Windows.Forms.TextBox()
        Me.txtsifre = New System.Windows.Forms.TextBox()
        Me.BtnGiris = New System.Windows.Forms.Button()
        Me.BtnIptal = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Veritabanı"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Şube Kodu"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Kullanıcı Adı"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Şifre"
        Me.txtsirket.Location = New System.Drawing.Point(110, 20)
        Me.txtsirket.Name = "txtsirket"
        Me.txtsirket.Size = New System.Drawing.Size(170, 20)
        Me.txtsirket.TabIndex = 0
        Me.txtsubekodu.Location = New System.Drawing.Point(110, 50)
        Me.txtsubekodu.Name = "txtsubekodu"
        Me.txtsubekodu.Size = New System.Drawing.Size(170, 20)
        Me.txtsubekodu.TabIndex = 1
        Me.txtkullaniciadi.Location = New System.Drawing.Point(110, 80)
        Me.txtkullaniciadi.Name = "txtkullaniciadi"
        Me.txtkullaniciadi.Size = New System.Drawing.Size(170, 20)
        Me.txtkullaniciadi.TabIndex = 2
        Me.txtsifre.Location = New System.Drawing.Point(110, 110)
        Me.txtsifre.Name = "txtsifre"
        Me.txtsifre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsifre.Size = New System.Drawing.Size(170, 20)
        Me.txtsifre.TabIndex = 3
        Me.BtnGiris.Location = New System.Drawing.Point(110, 145)
        Me.BtnGiris.Name = "BtnGiris"
        Me.BtnGiris.Size = New System.Drawing.Size(80, 25)
        Me.BtnGiris.TabIndex = 4
        Me.BtnGiris.Text = "Giriş"
        Me.BtnIptal.Location = New System.Drawing.Point(200, 145)
        Me.BtnIptal.Name = "BtnIptal"
        Me.BtnIptal.Size = New System.Drawing.Size(80, 25)
        Me.BtnIptal.TabIndex = 5
        Me.BtnIptal.Text = "İptal"
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.Location = New System.Drawing.Point(12, 180)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(268, 20)
        Me.DataGridView2.TabStop = False
        Me.DataGridView2.Visible = False
        Me.AcceptButton = Me.BtnGiris
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtsirket)
        Me.Controls.Add(Me.txtsubekodu)
        Me.Controls.Add(Me.txtkullaniciadi)
        Me.Controls.Add(Me.txtsifre)
        Me.Controls.Add(Me.BtnGiris)
        Me.Controls.Add(Me.BtnIptal)
        Me.Controls.Add(Me.DataGridView2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form70"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Giriş"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtsirket As System.Windows.Forms.TextBox
    Friend WithEvents txtsubekodu As System.Windows.Forms.TextBox
    Friend WithEvents txtkullaniciadi As System.Windows.Forms.TextBox
    Friend WithEvents txtsifre As System.Windows.Forms.TextBox
    Friend WithEvents BtnGiris As System.Windows.Forms.Button
    Friend WithEvents BtnIptal As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
End Class
