<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSayimGirisi
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSayimGirisi))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.TextBox7 = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.DataGridView3 = New System.Windows.Forms.DataGridView()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.TextBox8 = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
		Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
		Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
		Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.DataGridView4 = New System.Windows.Forms.DataGridView()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.TextBox26 = New System.Windows.Forms.TextBox()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.Label71 = New System.Windows.Forms.Label()
		Me.TextBox64 = New System.Windows.Forms.TextBox()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.Label70 = New System.Windows.Forms.Label()
		Me.Label69 = New System.Windows.Forms.Label()
		Me.TextBox63 = New System.Windows.Forms.TextBox()
		Me.TextBox62 = New System.Windows.Forms.TextBox()
		Me.Label68 = New System.Windows.Forms.Label()
		CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BindingNavigator1.SuspendLayout()
		CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel3.SuspendLayout()
		Me.SuspendLayout()
		'
		'TextBox7
		'
		Me.TextBox7.Enabled = False
		Me.TextBox7.Location = New System.Drawing.Point(95, 195)
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New System.Drawing.Size(109, 20)
		Me.TextBox7.TabIndex = 19
		Me.TextBox7.TabStop = False
		Me.TextBox7.Text = "0"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(28, 198)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(53, 13)
		Me.Label9.TabIndex = 18
		Me.Label9.Text = "Fiili Miktar"
		'
		'DataGridView3
		'
		Me.DataGridView3.AllowUserToAddRows = False
		Me.DataGridView3.AllowUserToDeleteRows = False
		Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView3.Location = New System.Drawing.Point(565, 183)
		Me.DataGridView3.Name = "DataGridView3"
		Me.DataGridView3.ReadOnly = True
		Me.DataGridView3.Size = New System.Drawing.Size(131, 45)
		Me.DataGridView3.TabIndex = 17
		Me.DataGridView3.Visible = False
		'
		'ComboBox2
		'
		Me.ComboBox2.FormattingEnabled = True
		Me.ComboBox2.Items.AddRange(New Object() {"Manuel", "El Terminali"})
		Me.ComboBox2.Location = New System.Drawing.Point(95, 58)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(172, 21)
		Me.ComboBox2.TabIndex = 0
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(28, 61)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(64, 13)
		Me.Label8.TabIndex = 15
		Me.Label8.Text = "Sayım Islemi"
		'
		'Button2
		'
		Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.Location = New System.Drawing.Point(273, 140)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(26, 21)
		Me.Button2.TabIndex = 5
		Me.Button2.Text = "..."
		Me.Button2.UseVisualStyleBackColor = True
		'
		'TextBox6
		'
		Me.TextBox6.Location = New System.Drawing.Point(95, 112)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(172, 20)
		Me.TextBox6.TabIndex = 3
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox8)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
		Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.BindingNavigator1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox7)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
		Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView3)
		Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox6)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
		Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox5)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox3)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox4)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView4)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
		Me.SplitContainer1.Size = New System.Drawing.Size(847, 503)
		Me.SplitContainer1.SplitterDistance = 282
		Me.SplitContainer1.TabIndex = 1
		'
		'Button4
		'
		Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
		Me.Button4.Location = New System.Drawing.Point(273, 111)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(26, 24)
		Me.Button4.TabIndex = 30
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Button3
		'
		Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
		Me.Button3.Location = New System.Drawing.Point(210, 32)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(26, 21)
		Me.Button3.TabIndex = 29
		Me.Button3.Text = "..."
		Me.Button3.UseVisualStyleBackColor = True
		'
		'TextBox8
		'
		Me.TextBox8.Location = New System.Drawing.Point(95, 32)
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New System.Drawing.Size(109, 20)
		Me.TextBox8.TabIndex = 28
		Me.TextBox8.TabStop = False
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(28, 35)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(37, 13)
		Me.Label11.TabIndex = 27
		Me.Label11.Text = "Fis No"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(313, 58)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(31, 13)
		Me.Label10.TabIndex = 26
		Me.Label10.Text = "Tarih"
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.Location = New System.Drawing.Point(370, 54)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
		Me.DateTimePicker1.TabIndex = 25
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(210, 198)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(0, 13)
		Me.Label2.TabIndex = 24
		'
		'Button1
		'
		Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
		Me.Button1.Location = New System.Drawing.Point(273, 85)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(26, 21)
		Me.Button1.TabIndex = 23
		Me.Button1.Text = "..."
		Me.Button1.UseVisualStyleBackColor = True
		'
		'BindingNavigator1
		'
		Me.BindingNavigator1.AddNewItem = Nothing
		Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
		Me.BindingNavigator1.CountItemFormat = "/ {0}"
		Me.BindingNavigator1.DeleteItem = Nothing
		Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButton3, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.ToolStripSeparator1})
		Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
		Me.BindingNavigator1.MoveFirstItem = Nothing
		Me.BindingNavigator1.MoveLastItem = Nothing
		Me.BindingNavigator1.MoveNextItem = Nothing
		Me.BindingNavigator1.MovePreviousItem = Nothing
		Me.BindingNavigator1.Name = "BindingNavigator1"
		Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
		Me.BindingNavigator1.Size = New System.Drawing.Size(847, 25)
		Me.BindingNavigator1.TabIndex = 22
		Me.BindingNavigator1.Text = "Cyletix Yazılım"
		'
		'BindingNavigatorCountItem
		'
		Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
		Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(29, 22)
		Me.BindingNavigatorCountItem.Text = "/ {0}"
		Me.BindingNavigatorCountItem.ToolTipText = "Toplam Kayıt Sayısı"
		'
		'BindingNavigatorMoveFirstItem
		'
		Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveFirstItem.Enabled = False
		Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
		Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveFirstItem.Text = "Ilk Kayıt"
		'
		'BindingNavigatorMovePreviousItem
		'
		Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMovePreviousItem.Enabled = False
		Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
		Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMovePreviousItem.Text = "Onceki Kayıt"
		'
		'BindingNavigatorSeparator
		'
		Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
		Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
		'
		'BindingNavigatorPositionItem
		'
		Me.BindingNavigatorPositionItem.AccessibleName = "Position"
		Me.BindingNavigatorPositionItem.AutoSize = False
		Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
		Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
		Me.BindingNavigatorPositionItem.Text = "0"
		Me.BindingNavigatorPositionItem.ToolTipText = "Aktif Kayıt"
		'
		'BindingNavigatorSeparator1
		'
		Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
		Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'BindingNavigatorMoveNextItem
		'
		Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveNextItem.Enabled = False
		Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
		Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveNextItem.Text = "Sonraki Kayıt"
		'
		'BindingNavigatorMoveLastItem
		'
		Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveLastItem.Enabled = False
		Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
		Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveLastItem.Text = "Son Kayıt"
		'
		'BindingNavigatorSeparator2
		'
		Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
		Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton3
		'
		Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton3.Enabled = False
		Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
		Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton3.Text = "Yeni Kayıt"
		'
		'BindingNavigatorAddNewItem
		'
		Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorAddNewItem.Enabled = False
		Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
		Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorAddNewItem.Text = "Kaydet"
		'
		'BindingNavigatorDeleteItem
		'
		Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorDeleteItem.Enabled = False
		Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
		Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorDeleteItem.Text = "Sil"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(28, 115)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(69, 13)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Barkod Kodu"
		'
		'ComboBox1
		'
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.Location = New System.Drawing.Point(370, 163)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(172, 21)
		Me.ComboBox1.TabIndex = 8
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(313, 167)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(29, 13)
		Me.Label6.TabIndex = 10
		Me.Label6.Text = "Birim"
		'
		'TextBox5
		'
		Me.TextBox5.Location = New System.Drawing.Point(95, 164)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(172, 20)
		Me.TextBox5.TabIndex = 7
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(28, 166)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(36, 13)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Miktar"
		'
		'TextBox3
		'
		Me.TextBox3.Location = New System.Drawing.Point(370, 138)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(382, 20)
		Me.TextBox3.TabIndex = 6
		'
		'TextBox4
		'
		Me.TextBox4.Location = New System.Drawing.Point(95, 138)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(172, 20)
		Me.TextBox4.TabIndex = 4
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(313, 141)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(47, 13)
		Me.Label3.TabIndex = 5
		Me.Label3.Text = "Stok Adı"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(28, 141)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(57, 13)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "Stok Kodu"
		'
		'TextBox2
		'
		Me.TextBox2.Enabled = False
		Me.TextBox2.Location = New System.Drawing.Point(370, 89)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(382, 20)
		Me.TextBox2.TabIndex = 2
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(95, 86)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(172, 20)
		Me.TextBox1.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(28, 89)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(61, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Depo Kodu"
		'
		'DataGridView4
		'
		Me.DataGridView4.AllowUserToAddRows = False
		Me.DataGridView4.AllowUserToDeleteRows = False
		Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView4.Location = New System.Drawing.Point(565, 234)
		Me.DataGridView4.Name = "DataGridView4"
		Me.DataGridView4.ReadOnly = True
		Me.DataGridView4.Size = New System.Drawing.Size(131, 45)
		Me.DataGridView4.TabIndex = 21
		Me.DataGridView4.TabStop = False
		Me.DataGridView4.Visible = False
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
		Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.Size = New System.Drawing.Size(847, 217)
		Me.DataGridView1.TabIndex = 0
		'
		'Timer1
		'
		Me.Timer1.Interval = 10000
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.White
		Me.Panel3.Controls.Add(Me.Button20)
		Me.Panel3.Controls.Add(Me.TextBox26)
		Me.Panel3.Controls.Add(Me.Label31)
		Me.Panel3.Controls.Add(Me.Label71)
		Me.Panel3.Controls.Add(Me.TextBox64)
		Me.Panel3.Controls.Add(Me.Button5)
		Me.Panel3.Controls.Add(Me.Label70)
		Me.Panel3.Controls.Add(Me.Label69)
		Me.Panel3.Controls.Add(Me.TextBox63)
		Me.Panel3.Controls.Add(Me.TextBox62)
		Me.Panel3.Controls.Add(Me.Label68)
		Me.Panel3.Location = New System.Drawing.Point(301, 176)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(245, 150)
		Me.Panel3.TabIndex = 9
		Me.Panel3.Visible = False
		'
		'Button20
		'
		Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
		Me.Button20.ForeColor = System.Drawing.Color.DarkBlue
		Me.Button20.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button20.Location = New System.Drawing.Point(201, 92)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(26, 20)
		Me.Button20.TabIndex = 26
		Me.Button20.Text = "..."
		Me.Button20.UseCompatibleTextRendering = True
		Me.Button20.UseVisualStyleBackColor = True
		'
		'TextBox26
		'
		Me.TextBox26.Location = New System.Drawing.Point(73, 70)
		Me.TextBox26.Name = "TextBox26"
		Me.TextBox26.Size = New System.Drawing.Size(122, 20)
		Me.TextBox26.TabIndex = 23
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.Location = New System.Drawing.Point(12, 95)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(51, 13)
		Me.Label31.TabIndex = 21
		Me.Label31.Text = "Depo Adı"
		'
		'Label71
		'
		Me.Label71.AutoSize = True
		Me.Label71.Location = New System.Drawing.Point(12, 72)
		Me.Label71.Name = "Label71"
		Me.Label71.Size = New System.Drawing.Size(61, 13)
		Me.Label71.TabIndex = 22
		Me.Label71.Text = "Depo Kodu"
		'
		'TextBox64
		'
		Me.TextBox64.Location = New System.Drawing.Point(73, 92)
		Me.TextBox64.Name = "TextBox64"
		Me.TextBox64.Size = New System.Drawing.Size(122, 20)
		Me.TextBox64.TabIndex = 25
		'
		'Button5
		'
		Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
		Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Button5.Location = New System.Drawing.Point(158, 113)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(84, 30)
		Me.Button5.TabIndex = 9
		Me.Button5.Text = "   &Kapat"
		Me.Button5.UseVisualStyleBackColor = True
		'
		'Label70
		'
		Me.Label70.AutoSize = True
		Me.Label70.Location = New System.Drawing.Point(12, 51)
		Me.Label70.Name = "Label70"
		Me.Label70.Size = New System.Drawing.Size(36, 13)
		Me.Label70.TabIndex = 8
		Me.Label70.Text = "Miktar"
		'
		'Label69
		'
		Me.Label69.AutoSize = True
		Me.Label69.Location = New System.Drawing.Point(12, 29)
		Me.Label69.Name = "Label69"
		Me.Label69.Size = New System.Drawing.Size(41, 13)
		Me.Label69.TabIndex = 8
		Me.Label69.Text = "Barkod"
		'
		'TextBox63
		'
		Me.TextBox63.Location = New System.Drawing.Point(73, 48)
		Me.TextBox63.Name = "TextBox63"
		Me.TextBox63.Size = New System.Drawing.Size(61, 20)
		Me.TextBox63.TabIndex = 7
		Me.TextBox63.Text = "1"
		Me.TextBox63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'TextBox62
		'
		Me.TextBox62.Location = New System.Drawing.Point(73, 26)
		Me.TextBox62.Name = "TextBox62"
		Me.TextBox62.Size = New System.Drawing.Size(122, 20)
		Me.TextBox62.TabIndex = 7
		'
		'Label68
		'
		Me.Label68.AutoSize = True
		Me.Label68.BackColor = System.Drawing.Color.White
		Me.Label68.Location = New System.Drawing.Point(69, 8)
		Me.Label68.Name = "Label68"
		Me.Label68.Size = New System.Drawing.Size(66, 13)
		Me.Label68.TabIndex = 6
		Me.Label68.Text = "Barkod Girisi"
		'
		'FrmSayimGirisi
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(847, 503)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.SplitContainer1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "FrmSayimGirisi"
		Me.Text = "Sayım Girisi"
		CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.ResumeLayout(False)
		CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BindingNavigator1.ResumeLayout(False)
		Me.BindingNavigator1.PerformLayout()
		CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
	Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
	Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
	Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label71 As System.Windows.Forms.Label
	Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Label70 As System.Windows.Forms.Label
	Friend WithEvents Label69 As System.Windows.Forms.Label
	Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
	Friend WithEvents Label68 As System.Windows.Forms.Label
#End Region
End Class
