<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAna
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SirketlerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KullanicilarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDonusumMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EpostaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EarsSeriMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmmSeriMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IlIlceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrelerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazicilarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LisansMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SirketlerMenuItem, Me.KullanicilarMenuItem, Me.EDonusumMenuItem, Me.EpostaMenuItem, Me.EarsSeriMenuItem, Me.SmmSeriMenuItem, Me.IlIlceMenuItem, Me.ParametrelerMenuItem, Me.YazicilarMenuItem, Me.LisansMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.SirketlerMenuItem.Name = "SirketlerMenuItem"
        Me.SirketlerMenuItem.Text = "Şirketler"
        Me.KullanicilarMenuItem.Name = "KullanicilarMenuItem"
        Me.KullanicilarMenuItem.Text = "Kullanıcılar ve Yetkiler"
        Me.EDonusumMenuItem.Name = "EDonusumMenuItem"
        Me.EDonusumMenuItem.Text = "E-Dönüşüm Kullanıcı Bilgileri"
        Me.EpostaMenuItem.Name = "EpostaMenuItem"
        Me.EpostaMenuItem.Text = "Eposta Ayarları"
        Me.EarsSeriMenuItem.Name = "EarsSeriMenuItem"
        Me.EarsSeriMenuItem.Text = "E-Arşiv Fatura Serileri"
        Me.SmmSeriMenuItem.Name = "SmmSeriMenuItem"
        Me.SmmSeriMenuItem.Text = "E-Smm Serileri"
        Me.IlIlceMenuItem.Name = "IlIlceMenuItem"
        Me.IlIlceMenuItem.Text = "İl - İlçe Parametreleri"
        Me.ParametrelerMenuItem.Name = "ParametrelerMenuItem"
        Me.ParametrelerMenuItem.Text = "Parametreler"
        Me.YazicilarMenuItem.Name = "YazicilarMenuItem"
        Me.YazicilarMenuItem.Text = "Yazıcılar"
        Me.LisansMenuItem.Name = "LisansMenuItem"
        Me.LisansMenuItem.Text = "Lisans Bilgileri"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmAna"
        Me.Text = "ElroVan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SirketlerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KullanicilarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDonusumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EpostaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EarsSeriMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmmSeriMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IlIlceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametrelerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YazicilarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LisansMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
