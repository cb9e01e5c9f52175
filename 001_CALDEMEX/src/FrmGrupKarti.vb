' Maintains stock group records (code, name, description) in TBLSTGRUP for the branch code typed
' on FrmGiris, showing them in a grid with a BindingSource and three edit boxes. Each SQL action
' first asks Yetki_Sorgula for a permission code: 107 for starting a new record, 108 for Kaydet,
' 109 for Sil and 110 for Guncelle. Kaydet, Guncelle and Sil each run their command on the shared
' connection baglanti, reload the branch's rows into a fresh DataSet and rebind bin, the navigator
' and the grid. Navigation and grid clicks copy the current row into the text boxes through
' Bilgileri_Getir.
Imports System.Data.SqlClient

Public Class FrmGrupKarti


    ''' <summary>
    ''' Filled only at load. Later reloads bind bin to a new DataSet instead, so after any save,
    ''' update or delete this one no longer backs the grid.
    ''' </summary>
    Dim ds As New DataSet
    Dim bin As New BindingSource

    Dim dskaydet As New DataSet
    Dim binkaydet As New BindingSource

    Dim mesaj2 As Integer
    Dim uyari As Integer
    ''' <summary>
    ''' Number parts filled by Numara_Getir when a new record is started and passed again to
    ''' Numara_Kaydet by Kaydet. Until the new-record button is used they are still Nothing.
    ''' </summary>
    Dim seri, kod1, ayrac, kod2 As String

    ''' <summary>
    ''' Focus handlers highlight the active box and its label, and LostFocus restores them; each of
    ''' the three boxes repeats this pattern.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        TextBox1.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' The F5 and F4 keys act in the same way in every text box and in the grid. F5 saves a new row
    ''' and F4 updates the selected row, each behind its own permission code.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Dim izin As Boolean
            ' The permission result comes back in izin, which is tested after the call.
            Yetki_Sorgula("108", izin)
            If izin = True Then
                Kaydet()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If


        ' F4 takes the values now in the boxes and writes them over the row selected in the grid.
        If e.KeyCode = Keys.F4 Then
            Dim izin As Boolean
            Yetki_Sorgula("110", izin)
            If izin = True Then
                Guncelle()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If

    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        TextBox1.BackColor = Color.White
        Label1.ForeColor = Color.Black
    End Sub
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Same key handling as TextBox1, so F5 and F4 behave the same whichever box has focus.
    ''' </summary>
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.F5 Then
            Dim izin As Boolean
            Yetki_Sorgula("108", izin)
            If izin = True Then
                Kaydet()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If


        If e.KeyCode = Keys.F4 Then
            Dim izin As Boolean
            Yetki_Sorgula("110", izin)
            If izin = True Then
                Guncelle()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If

    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        TextBox3.BackColor = Color.LightYellow
        Label3.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Same key handling as TextBox1 and TextBox2.
    ''' </summary>
    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.F5 Then
            Dim izin As Boolean
            Yetki_Sorgula("108", izin)
            If izin = True Then
                Kaydet()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If


        If e.KeyCode = Keys.F4 Then
            Dim izin As Boolean
            Yetki_Sorgula("110", izin)
            If izin = True Then
                Guncelle()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If

    End Sub
    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TextBox3.LostFocus
        TextBox3.BackColor = Color.White
        Label3.ForeColor = Color.Black
    End Sub
    Sub Hizala()
        DataGridView1.Columns("Grup_Kodu").HeaderText = "Grup Kodu"
        DataGridView1.Columns("Grup_Adi").HeaderText = "Grup Adı"
        DataGridView1.Columns("Aciklama").HeaderText = "Açıklama"
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Grup_Kodu").Width = 100
        DataGridView1.Columns("Grup_Adi").Width = 300
        DataGridView1.Columns("Aciklama").Width = 400
        DataGridView1.Columns("Sirket_Kodu").Visible = False

    End Sub
    ''' <summary>
    ''' Loads only the rows for the branch code on the login form, binds them, then shows the first
    ''' row in the edit boxes.
    ''' </summary>
    Private Sub FrmGrupKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Sorgula As String = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim Komut As New SqlCommand(Sorgula, baglanti)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Da As New SqlDataAdapter(Komut)
        ' The DataSet table name is local to this form; every reload uses the same name for the
        ' TBLSTGRUP rows.
        Da.Fill(ds, "TBLSTBIRIM")
        bin.DataSource = ds.Tables("TBLSTBIRIM")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()

        ' Row 0 is read straight from the grid cells here, not through Bilgileri_Getir.
        If DataGridView1.Rows.Count > 0 Then
            TextBox1.Text = DataGridView1.Item("Grup_Kodu", 0).Value
            TextBox2.Text = DataGridView1.Item("Grup_Adi", 0).Value
            TextBox3.Text = DataGridView1.Item("Aciklama", 0).Value
        End If
    End Sub

    ''' <summary>
    ''' Inserts the edit box values as a new group for the current branch, reloads the grid, then
    ''' records the number parts through Numara_Kaydet.
    ''' </summary>
    Sub Kaydet()
        Dim sorgu As String = "INSERT INTO [TBLSTGRUP] ([Grup_Kodu],[Grup_Adi],[Aciklama],[Sirket_Kodu]) VALUES(@Grup_Kodu, @Grup_Adi, @Aciklama, @Sirket_Kodu)"

        Dim Komut As New SqlCommand(sorgu, baglanti)
        Komut.Parameters.AddWithValue("@Grup_Kodu", TextBox1.Text)
        Komut.Parameters.AddWithValue("@Grup_Adi", TextBox2.Text)
        Komut.Parameters.AddWithValue("@Aciklama", TextBox3.Text)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Da As New SqlDataAdapter(Komut)
        ' ExecuteNonQuery needs baglanti to be open already, unlike Fill, which opens and closes a
        ' closed connection by itself.
        Komut.ExecuteNonQuery()

        ' The reload goes into a new DataSet, so the grid shows the rows as stored, including
        ' database-generated values such as Primary_Key.
        Dim dsd1 As New DataSet
        Dim sorgula As String = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut1 As New SqlCommand(sorgula, baglanti)
        komut1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da1 As New SqlDataAdapter(komut1)
        da1.Fill(dsd1, "TBLSTBIRIM")
        bin.DataSource = dsd1.Tables("TBLSTBIRIM")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()

        ' Uses the seri, kod1, ayrac and kod2 fields as they were last set by Numara_Getir.
        Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK GRUP KODU", FrmGiris.txtsubekodu.Text)
    End Sub
    ''' <summary>
    ''' Renames or edits the selected group. Stock rows that point to the old code are repointed
    ''' first, then the group row itself is updated by its key.
    ''' </summary>
    Sub Guncelle()
        ' With no selected cell there is no row to take the old code or key from.
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub

        ' Runs before the TBLSTGRUP update and before the grid reload, while the grid row still
        ' holds the old code.
        Dim sor As String = "UPDATE [TBLSTOK] SET [Grup_Kodu] = @Yeni_Grup_Kodu WHERE [Sirket_Kodu]=@Sirket_Kodu AND [Grup_Kodu]=@Eski_Grup_Kodu"
        Dim kom As New SqlCommand(sor, baglanti)
        kom.Parameters.AddWithValue("@Yeni_Grup_Kodu", TextBox1.Text)
        kom.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Column index 1 of the current row is used as the old group code, and index 0 below as
        ' Primary_Key. This depends on the SELECT * column order of TBLSTGRUP.
        kom.Parameters.AddWithValue("@Eski_Grup_Kodu", DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value)
        Dim dak As New SqlDataAdapter(kom)
        kom.ExecuteNonQuery()

        ' Matches on Primary_Key instead of the code, so the code itself can be changed by this
        ' statement.
        Dim sorgu As String = "UPDATE [TBLSTGRUP] SET [Grup_Kodu] = @Grup_Kodu,[Grup_Adi] = @Grup_Adi ,[Aciklama] =@Aciklama WHERE [Sirket_Kodu]=@Sirket_Kodu AND [Primary_Key]=@Primary_Key"
        Dim Komut As New SqlCommand(sorgu, baglanti)
        Komut.Parameters.AddWithValue("@Grup_Kodu", TextBox1.Text)
        Komut.Parameters.AddWithValue("@Grup_Adi", TextBox2.Text)
        Komut.Parameters.AddWithValue("@Aciklama", TextBox3.Text)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Komut.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value)
        Dim Da As New SqlDataAdapter(Komut)
        Komut.ExecuteNonQuery()

        ' Rebinding resets the grid columns, so Hizala runs again afterwards.
        Dim dsd1 As New DataSet
        Dim sorgula As String = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut1 As New SqlCommand(sorgula, baglanti)
        komut1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da1 As New SqlDataAdapter(komut1)
        da1.Fill(dsd1, "TBLSTBIRIM")
        bin.DataSource = dsd1.Tables("TBLSTBIRIM")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and deletes the selected row by key within the current branch. It then
    ''' reloads and moves to the first record whatever the answer was.
    ''' </summary>
    Sub Sil()


        mesaj2 = MsgBox("Bu Kaydi Silmek Istediginizden Emin Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
        ' Only Yes deletes; No and Cancel skip straight to Ilk_Kayit.
        If mesaj2 = Microsoft.VisualBasic.MsgBoxResult.Yes Then
            Dim sor As String
            Dim anahtar As Object
            Try
                sor = "DELETE FROM [TBLSTGRUP] WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"
                ' If the grid has no current cell, CurrentCell.RowIndex throws
                ' NullReferenceException. The Catch turns that into a message and leaves before
                ' any SQL runs.
                anahtar = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value

            Catch ex As NullReferenceException
                mesaj2 = MsgBox("Uyarı : " & vbCr & "Kayıtlı Olmayan Bir Veriyi Silemezsiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, _
 "© Demo Soft")
                Exit Sub
            End Try


            Dim kom As New SqlCommand(sor, baglanti)
            kom.Parameters.AddWithValue("@Primary_Key", anahtar)
            kom.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim dak As New SqlDataAdapter(kom)
            Dim dst As New DataSet
            ' Like Kaydet, this needs baglanti to be open.
            kom.ExecuteNonQuery()

            Dim dsd1 As New DataSet
            Dim sorgula As String = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu"
            Dim komut1 As New SqlCommand(sorgula, baglanti)
            komut1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da1 As New SqlDataAdapter(komut1)
            da1.Fill(dsd1, "TBLSTBIRIM")
            ' Moves to the first position of the old list before bin is switched to the reloaded
            ' table.
            bin.MoveFirst()
            bin.DataSource = dsd1.Tables("TBLSTBIRIM")
            BindingNavigator1.BindingSource = bin
            DataGridView1.DataSource = bin
            DataGridView1.Refresh()
            Hizala()
        End If
        ' Refills the edit boxes from the first row, both after a delete and after a refusal.
        Ilk_Kayit()
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the boxes. It relies on the grid's current row following
    ''' bin's position, which holds for a grid bound to bin. With zero rows it leaves the boxes
    ''' unchanged.
    ''' </summary>
    Sub Bilgileri_Getir()
        If bin.Count > 0 Then
            TextBox1.Text = DataGridView1.Item("Grup_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            TextBox2.Text = DataGridView1.Item("Grup_Adi", DataGridView1.CurrentCell.RowIndex).Value
            TextBox3.Text = DataGridView1.Item("Aciklama", DataGridView1.CurrentCell.RowIndex).Value
        End If
    End Sub
    ''' <summary>
    ''' Each navigation helper moves bin and then refreshes the boxes. The Move calls stop at the
    ''' ends of the list, so pressing Next on the last row leaves the position unchanged.
    ''' </summary>
    Sub Ilk_Kayit()
        bin.MoveFirst()
        Bilgileri_Getir()

    End Sub

    Sub Son_Kayit()
        bin.MoveLast()
        Bilgileri_Getir()
    End Sub

    Sub Sonraki_Kayit()
        bin.MoveNext()
        Bilgileri_Getir()

    End Sub

    Sub Onceki_Kayit()
        bin.MovePrevious()
        Bilgileri_Getir()

    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        Ilk_Kayit()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        Onceki_Kayit()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        Sonraki_Kayit()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        Son_Kayit()
    End Sub

    ''' <summary>
    ''' Starts new-record mode: clears the boxes and proposes the next group code. It also swaps
    ''' which of the two toolbar buttons is enabled, so only AddNewItem can finish the entry.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim izin As Boolean
        ' Code 107 gates the start of entry, while saving it is gated separately by 108.
        Yetki_Sorgula("107", izin)
        If izin = True Then
            DataGridView1.TabStop = False
            BindingNavigatorAddNewItem.Enabled = True
            ToolStripButton1.Enabled = False

            TextBox1.Clear()
            TextBox2.Clear()
            TextBox3.Clear()

            ' Numara_Getir returns the four code parts through the class fields.
            Numara_Getir("STOK GRUP KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            ' The code is the plain concatenation of the four parts in this order. For example
            ' "G", "0001", "-" and "A" would give "G0001-A".
            TextBox1.Text = seri & kod1 & ayrac & kod2
            ' Numara_Kaydet is called here as soon as the number is shown and again in Kaydet when
            ' the row is saved.
            Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK GRUP KODU", FrmGiris.txtsubekodu.Text)
            TextBox1.Focus()
            ' Selects the whole proposed code, so typing replaces it.
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = 100
        Else
            uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
        End If
    End Sub

    ''' <summary>
    ''' Saves the new record and leaves new-record mode by reversing the button and TabStop changes
    ''' made in ToolStripButton1_Click. A refused permission leaves the form in new-record mode.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim izin As Boolean
        Yetki_Sorgula("108", izin)
        If izin = True Then
            Kaydet()
            DataGridView1.TabStop = True
            BindingNavigatorAddNewItem.Enabled = False
            ToolStripButton1.Enabled = True
        Else
            uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
        End If
    End Sub

    ''' <summary>
    ''' Code 109 gates deletion. Sil then asks its own confirmation.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim izin As Boolean
        Yetki_Sorgula("109", izin)
        If izin = True Then
            Sil()
        Else
            uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
        End If

    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in each row header. Column index -1 is the header column, and
    ''' the upper bound keeps the index within the existing rows.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 And e.RowIndex > -1 And e.RowIndex < DataGridView1.Rows.Count Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridView1.Font)
            ' Right-aligns and vertically centres the number. For example, for a header 40 wide
            ' with text 8 wide, x is 32; with cell Y 100, height 22 and text height 14, y is 100 +
            ' (11 - 7) = 104.
            Dim konum As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            ' Paints the normal header first, so the number is drawn on top of it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridView1.Font, Brushes.Black, konum)
            ' Handled stops the grid from painting the header again over the number.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking a row shows it in the edit boxes.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Lets F5 and F4 work while the grid has focus. F4 then updates the row the grid has selected.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Dim izin As Boolean
            Yetki_Sorgula("108", izin)
            If izin = True Then
                Kaydet()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If


        If e.KeyCode = Keys.F4 Then
            Dim izin As Boolean
            Yetki_Sorgula("110", izin)
            If izin = True Then
                Guncelle()
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, _
"© Demo Soft")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after arrow keys have moved the current row, so the boxes follow keyboard navigation.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        Bilgileri_Getir()
    End Sub

End Class
