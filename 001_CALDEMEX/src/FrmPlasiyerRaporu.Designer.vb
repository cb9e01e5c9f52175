<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlasiyerRaporu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlasiyerRaporu))
        Me.DataGridListe = New System.Windows.Forms.DataGridView()
        Me.ContextMenuHareketler = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InceleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DtTarih2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtTarih1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnYazdir = New System.Windows.Forms.Button()
        Me.BtnYenile = New System.Windows.Forms.Button()
        Me.CBoxPlasiyer = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupPlasiyerRaporu = New System.Windows.Forms.GroupBox()
        Me.BtnTasarimBankaKredileri = New System.Windows.Forms.Button()
        Me.BtnOnizlemeBankaKredileri = New System.Windows.Forms.Button()
        Me.BtnKapatBankaKredileri = New System.Windows.Forms.Button()
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuHareketler.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupPlasiyerRaporu.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridListe
        '
        Me.DataGridListe.AllowUserToAddRows = False
        Me.DataGridListe.AllowUserToDeleteRows = False
        Me.DataGridListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridListe.ContextMenuStrip = Me.ContextMenuHareketler
        Me.DataGridListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridListe.Location = New System.Drawing.Point(0, 0)
        Me.DataGridListe.Name = "DataGridListe"
        Me.DataGridListe.ReadOnly = True
        Me.DataGridListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridListe.Size = New System.Drawing.Size(800, 349)
        Me.DataGridListe.TabIndex = 63
        '
        'ContextMenuHareketler
        '
        Me.ContextMenuHareketler.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InceleToolStripMenuItem})
        Me.ContextMenuHareketler.Name = "ContextMenuHareketler"
        Me.ContextMenuHareketler.Size = New System.Drawing.Size(106, 26)
        '
        'InceleToolStripMenuItem
        '
        Me.InceleToolStripMenuItem.Image = CType(resources.GetObject("InceleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InceleToolStripMenuItem.Name = "InceleToolStripMenuItem"
        Me.InceleToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.InceleToolStripMenuItem.Text = "Incele"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DtTarih2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DtTarih1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYazdir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYenile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CBoxPlasiyer)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridListe)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 97
        Me.SplitContainer1.TabIndex = 2
        '
        'DtTarih2
        '
        Me.DtTarih2.Location = New System.Drawing.Point(269, 22)
        Me.DtTarih2.Name = "DtTarih2"
        Me.DtTarih2.Size = New System.Drawing.Size(150, 20)
        Me.DtTarih2.TabIndex = 69
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(247, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "-"
        '
        'DtTarih1
        '
        Me.DtTarih1.Location = New System.Drawing.Point(86, 22)
        Me.DtTarih1.Name = "DtTarih1"
        Me.DtTarih1.Size = New System.Drawing.Size(150, 20)
        Me.DtTarih1.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Tarih Aralıgı :"
        '
        'BtnYazdir
        '
        Me.BtnYazdir.FlatAppearance.BorderSize = 0
        Me.BtnYazdir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnYazdir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYazdir.Image = CType(resources.GetObject("BtnYazdir.Image"), System.Drawing.Image)
        Me.BtnYazdir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYazdir.Location = New System.Drawing.Point(514, 13)
        Me.BtnYazdir.Name = "BtnYazdir"
        Me.BtnYazdir.Size = New System.Drawing.Size(68, 56)
        Me.BtnYazdir.TabIndex = 45
        Me.BtnYazdir.Text = "Yazdır"
        Me.BtnYazdir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYazdir.UseVisualStyleBackColor = True
        '
        'BtnYenile
        '
        Me.BtnYenile.FlatAppearance.BorderSize = 0
        Me.BtnYenile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnYenile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnYenile.Image = CType(resources.GetObject("BtnYenile.Image"), System.Drawing.Image)
        Me.BtnYenile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYenile.Location = New System.Drawing.Point(440, 13)
        Me.BtnYenile.Name = "BtnYenile"
        Me.BtnYenile.Size = New System.Drawing.Size(68, 56)
        Me.BtnYenile.TabIndex = 44
        Me.BtnYenile.Text = "Listele"
        Me.BtnYenile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYenile.UseVisualStyleBackColor = True
        '
        'CBoxPlasiyer
        '
        Me.CBoxPlasiyer.FormattingEnabled = True
        Me.CBoxPlasiyer.Location = New System.Drawing.Point(86, 48)
        Me.CBoxPlasiyer.Name = "CBoxPlasiyer"
        Me.CBoxPlasiyer.Size = New System.Drawing.Size(333, 21)
        Me.CBoxPlasiyer.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plasiyer Adı"
        '
        'GroupPlasiyerRaporu
        '
        Me.GroupPlasiyerRaporu.Controls.Add(Me.BtnTasarimBankaKredileri)
        Me.GroupPlasiyerRaporu.Controls.Add(Me.BtnOnizlemeBankaKredileri)
        Me.GroupPlasiyerRaporu.Controls.Add(Me.BtnKapatBankaKredileri)
        Me.GroupPlasiyerRaporu.Location = New System.Drawing.Point(225, 197)
        Me.GroupPlasiyerRaporu.Name = "GroupPlasiyerRaporu"
        Me.GroupPlasiyerRaporu.Size = New System.Drawing.Size(350, 56)
        Me.GroupPlasiyerRaporu.TabIndex = 56
        Me.GroupPlasiyerRaporu.TabStop = False
        Me.GroupPlasiyerRaporu.Text = "Plasiyer Raporu"
        Me.GroupPlasiyerRaporu.Visible = False
        '
        'BtnTasarimBankaKredileri
        '
        Me.BtnTasarimBankaKredileri.Image = CType(resources.GetObject("BtnTasarimBankaKredileri.Image"), System.Drawing.Image)
        Me.BtnTasarimBankaKredileri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnTasarimBankaKredileri.Location = New System.Drawing.Point(7, 19)
        Me.BtnTasarimBankaKredileri.Name = "BtnTasarimBankaKredileri"
        Me.BtnTasarimBankaKredileri.Size = New System.Drawing.Size(84, 30)
        Me.BtnTasarimBankaKredileri.TabIndex = 3
        Me.BtnTasarimBankaKredileri.Text = "Tasarı&m"
        Me.BtnTasarimBankaKredileri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnTasarimBankaKredileri.UseVisualStyleBackColor = True
        '
        'BtnOnizlemeBankaKredileri
        '
        Me.BtnOnizlemeBankaKredileri.Image = CType(resources.GetObject("BtnOnizlemeBankaKredileri.Image"), System.Drawing.Image)
        Me.BtnOnizlemeBankaKredileri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOnizlemeBankaKredileri.Location = New System.Drawing.Point(170, 19)
        Me.BtnOnizlemeBankaKredileri.Name = "BtnOnizlemeBankaKredileri"
        Me.BtnOnizlemeBankaKredileri.Size = New System.Drawing.Size(84, 30)
        Me.BtnOnizlemeBankaKredileri.TabIndex = 2
        Me.BtnOnizlemeBankaKredileri.Text = "Ö&nizleme"
        Me.BtnOnizlemeBankaKredileri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOnizlemeBankaKredileri.UseVisualStyleBackColor = True
        '
        'BtnKapatBankaKredileri
        '
        Me.BtnKapatBankaKredileri.Image = CType(resources.GetObject("BtnKapatBankaKredileri.Image"), System.Drawing.Image)
        Me.BtnKapatBankaKredileri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnKapatBankaKredileri.Location = New System.Drawing.Point(260, 19)
        Me.BtnKapatBankaKredileri.Name = "BtnKapatBankaKredileri"
        Me.BtnKapatBankaKredileri.Size = New System.Drawing.Size(84, 30)
        Me.BtnKapatBankaKredileri.TabIndex = 1
        Me.BtnKapatBankaKredileri.Text = "   &Kapat"
        Me.BtnKapatBankaKredileri.UseVisualStyleBackColor = True
        '
        'FrmPlasiyerRaporu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GroupPlasiyerRaporu)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmPlasiyerRaporu"
        Me.Text = "Plasiyer Raporu"
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuHareketler.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupPlasiyerRaporu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridListe As DataGridView
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents BtnYazdir As Button
    Friend WithEvents BtnYenile As Button
    Friend WithEvents CBoxPlasiyer As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ContextMenuHareketler As ContextMenuStrip
    Friend WithEvents DtTarih2 As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DtTarih1 As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupPlasiyerRaporu As GroupBox
    Friend WithEvents BtnTasarimBankaKredileri As Button
    Friend WithEvents BtnOnizlemeBankaKredileri As Button
    Friend WithEvents BtnKapatBankaKredileri As Button
    Friend WithEvents InceleToolStripMenuItem As ToolStripMenuItem
End Class
