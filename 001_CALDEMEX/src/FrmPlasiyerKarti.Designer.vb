<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlasiyerKarti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlasiyerKarti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.BtnDuzelt = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnSil = New System.Windows.Forms.Button()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnYeni = New System.Windows.Forms.Button()
        Me.TxtPlasiyerKodu = New System.Windows.Forms.TextBox()
        Me.TxtPlasiyerAdi = New System.Windows.Forms.TextBox()
        Me.DataGridListe = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnKapat
        '
        Me.BtnKapat.Image = CType(resources.GetObject("BtnKapat.Image"), System.Drawing.Image)
        Me.BtnKapat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKapat.Location = New System.Drawing.Point(338, 97)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(75, 46)
        Me.BtnKapat.TabIndex = 23
        Me.BtnKapat.Text = "Kapat"
        Me.BtnKapat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plasiyer Kodu"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKapat)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnDuzelt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnSil)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnKaydet)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnYeni)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtPlasiyerKodu)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TxtPlasiyerAdi)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridListe)
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 450)
        Me.SplitContainer1.SplitterDistance = 159
        Me.SplitContainer1.TabIndex = 27
        '
        'BtnDuzelt
        '
        Me.BtnDuzelt.Image = CType(resources.GetObject("BtnDuzelt.Image"), System.Drawing.Image)
        Me.BtnDuzelt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDuzelt.Location = New System.Drawing.Point(257, 97)
        Me.BtnDuzelt.Name = "BtnDuzelt"
        Me.BtnDuzelt.Size = New System.Drawing.Size(75, 46)
        Me.BtnDuzelt.TabIndex = 22
        Me.BtnDuzelt.Text = "Düzelt"
        Me.BtnDuzelt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDuzelt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Plasiyer Adı"
        '
        'BtnSil
        '
        Me.BtnSil.Image = CType(resources.GetObject("BtnSil.Image"), System.Drawing.Image)
        Me.BtnSil.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSil.Location = New System.Drawing.Point(176, 97)
        Me.BtnSil.Name = "BtnSil"
        Me.BtnSil.Size = New System.Drawing.Size(75, 46)
        Me.BtnSil.TabIndex = 21
        Me.BtnSil.Text = "Sil"
        Me.BtnSil.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSil.UseVisualStyleBackColor = True
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Enabled = False
        Me.BtnKaydet.Image = CType(resources.GetObject("BtnKaydet.Image"), System.Drawing.Image)
        Me.BtnKaydet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnKaydet.Location = New System.Drawing.Point(95, 97)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(75, 46)
        Me.BtnKaydet.TabIndex = 20
        Me.BtnKaydet.Text = "Kaydet"
        Me.BtnKaydet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnYeni
        '
        Me.BtnYeni.Image = CType(resources.GetObject("BtnYeni.Image"), System.Drawing.Image)
        Me.BtnYeni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnYeni.Location = New System.Drawing.Point(14, 97)
        Me.BtnYeni.Name = "BtnYeni"
        Me.BtnYeni.Size = New System.Drawing.Size(75, 46)
        Me.BtnYeni.TabIndex = 19
        Me.BtnYeni.Text = "Yeni"
        Me.BtnYeni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnYeni.UseVisualStyleBackColor = True
        '
        'TxtPlasiyerKodu
        '
        Me.TxtPlasiyerKodu.Location = New System.Drawing.Point(119, 27)
        Me.TxtPlasiyerKodu.Name = "TxtPlasiyerKodu"
        Me.TxtPlasiyerKodu.Size = New System.Drawing.Size(157, 20)
        Me.TxtPlasiyerKodu.TabIndex = 1
        '
        'TxtPlasiyerAdi
        '
        Me.TxtPlasiyerAdi.Location = New System.Drawing.Point(119, 50)
        Me.TxtPlasiyerAdi.Name = "TxtPlasiyerAdi"
        Me.TxtPlasiyerAdi.Size = New System.Drawing.Size(294, 20)
        Me.TxtPlasiyerAdi.TabIndex = 1
        '
        'DataGridListe
        '
        Me.DataGridListe.AllowUserToAddRows = False
        Me.DataGridListe.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridListe.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridListe.Location = New System.Drawing.Point(0, 0)
        Me.DataGridListe.Name = "DataGridListe"
        Me.DataGridListe.ReadOnly = True
        Me.DataGridListe.Size = New System.Drawing.Size(800, 287)
        Me.DataGridListe.TabIndex = 13
        '
        'FrmPlasiyerKarti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmPlasiyerKarti"
        Me.Text = "Plasiyer Kartı"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnKapat As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents BtnDuzelt As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnSil As Button
    Friend WithEvents BtnKaydet As Button
    Friend WithEvents BtnYeni As Button
    Friend WithEvents TxtPlasiyerKodu As TextBox
    Friend WithEvents TxtPlasiyerAdi As TextBox
    Friend WithEvents DataGridListe As DataGridView
End Class
