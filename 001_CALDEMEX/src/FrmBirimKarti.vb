Imports System.Data.SqlClient
''' <summary>
''' Form that edits two lookup lists, each filtered by the company code in FrmGiris.txtsubekodu:
''' units from TBLSTBIRIM in DataGridView1, and time units from TBLSTZMBIRIM in DataGridView3. Each
''' list has its own BindingSource, navigator and edit boxes. Renaming an entry also rewrites the
''' matching text stored in TBLSTOK.
''' </summary>
Public Class FrmBirimKarti
    ''' <summary>
    ''' Unit list state: Baglan fills dsbirim once, and every later refresh points binbirim at a new
    ''' DataSet. BindingNavigator1 and DataGridView1 both use binbirim, so the grid's current row
    ''' follows binbirim's position.
    ''' </summary>
    Dim binbirim As New BindingSource
    Dim dsbirim As New DataSet
    Dim binkaydet As New BindingSource
    Dim dskaydet As New DataSet
    Dim mesaj As Integer
    Dim mesaj2 As Integer
    ''' <summary>
    ''' Time-unit list state for DataGridView3 and BindingNavigator2, handled the same way as
    ''' binbirim and dsbirim.
    ''' </summary>
    Dim binzm As New BindingSource
    Dim dszm As New DataSet
    Dim binzmkaydet As New BindingSource
    Dim uyari As Integer
    ''' <summary>
    ''' Loads the company's units into the grid and shows the current row in TextBox1, TextBox2 and
    ''' TextBox5. Fill appends to the existing dsbirim table, so calling this a second time would
    ''' add the rows again; the save, update and delete refreshes avoid this by filling a new
    ''' DataSet.
    ''' </summary>
    Sub Baglan()

        Dim cmd As String
        cmd = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@sirket"
        Dim baglantim As New SqlCommand(cmd, baglanti)
        ' The company code is sent as a parameter, and the same code scopes every query, insert,
        ' update and delete in this form.
        baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp As New SqlDataAdapter(baglantim)
        adp.Fill(dsbirim, "TBLSTBIRIM")
        binbirim.DataSource = dsbirim.Tables("TBLSTBIRIM")
        BindingNavigator1.BindingSource = binbirim
        DataGridView1.DataSource = binbirim
        DataGridView1.Refresh()
        ' The Count guard stops the read from a current row when the company has no units.
        If binbirim.Count > 0 Then
            TextBox1.Text = DataGridView1.Item("Birim", DataGridView1.CurrentCell.RowIndex).Value
            TextBox2.Text = DataGridView1.Item("Aciklama", DataGridView1.CurrentCell.RowIndex).Value
            TextBox5.Text = DataGridView1.Item("Birim_Kodu", DataGridView1.CurrentCell.RowIndex).Value
        End If
    End Sub

    ''' <summary>
    ''' Loads the company's time units into DataGridView3 under the table name "ZM". Unlike Baglan,
    ''' it leaves TextBox3 and TextBox4 empty until a row is clicked or navigated to.
    ''' </summary>
    Sub Zaman_Baglan()
        Dim cmd As String
        cmd = "SELECT * FROM TBLSTZMBIRIM WHERE Sirket_Kodu=@sirket"
        Dim baglantim As New SqlCommand(cmd, baglanti)
        baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp As New SqlDataAdapter(baglantim)
        adp.Fill(dszm, "ZM")
        binzm.DataSource = dszm.Tables("ZM")
        BindingNavigator2.BindingSource = binzm
        DataGridView3.DataSource = binzm
        DataGridView3.Refresh()
    End Sub

    ''' <summary>
    ''' Must run after Baglan and Zaman_Baglan, because the columns it sizes and hides only exist
    ''' once the grids are bound.
    ''' </summary>
    Sub Hizala()
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Birim").Width = 300
        DataGridView1.Columns("Birim_Kodu").Width = 200
        DataGridView1.Columns("Birim_Kodu").HeaderText = "Birim Kodu"
        DataGridView1.Columns("Aciklama").Width = 440
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        ' DataGridView3 is laid out by position. The rest of the form treats column 0 as the key,
        ' 1 as Zaman_Birimi, 2 as Aciklama and 3 as the company code, which matches the column
        ' order in Zm_Kaydet's insert.
        DataGridView3.Columns(0).Visible = False
        DataGridView3.Columns(1).Width = 300
        DataGridView3.Columns(2).Width = 440
        DataGridView3.Columns(3).Visible = False
    End Sub

    ''' <summary>
    ''' Clears only the unit boxes. The time-unit boxes TextBox3 and TextBox4 are cleared by
    ''' ToolStripButton6 instead.
    ''' </summary>
    Sub Temizle()
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox5.Clear()
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the unit edit boxes. Navigation moves binbirim, and the
    ''' grid's current row follows it, so after a Move this reads the newly selected record.
    ''' </summary>
    Sub Bilgileri_Getir()
        If binbirim.Count > 0 Then
            TextBox1.Text = DataGridView1.Item("Birim", DataGridView1.CurrentCell.RowIndex).Value
            TextBox2.Text = DataGridView1.Item("Aciklama", DataGridView1.CurrentCell.RowIndex).Value
            TextBox5.Text = DataGridView1.Item("Birim_Kodu", DataGridView1.CurrentCell.RowIndex).Value
        End If
    End Sub

    ''' <summary>
    ''' Column 2 (Aciklama) goes to TextBox3 and column 1 (Zaman_Birimi) to TextBox4. This is the
    ''' same pairing Zm_Kaydet and Zm_Guncelle use when writing back.
    ''' </summary>
    Sub Zm_Bilgileri_Getir()
        If binzm.Count > 0 Then
            TextBox3.Text = DataGridView3.Item(2, DataGridView3.CurrentCell.RowIndex).Value
            TextBox4.Text = DataGridView3.Item(1, DataGridView3.CurrentCell.RowIndex).Value
        End If
    End Sub

    Sub Zm_Ilk_Kayıt()
        ' BindingSource clamps Position to the list, so moving past either end leaves the current
        ' row where it is; on an empty list the guard in Zm_Bilgileri_Getir leaves the boxes
        ' untouched.
        binzm.MoveFirst()
        Zm_Bilgileri_Getir()
    End Sub

    Sub Zm_Son_Kayıt()
        binzm.MoveLast()
        Zm_Bilgileri_Getir()
    End Sub

    Sub Zm_Sonraki_Kayit()
        binzm.MoveNext()
        Zm_Bilgileri_Getir()
    End Sub

    Sub Zm_Onceki_Kayıt()
        binzm.MovePrevious()
        Zm_Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Clears the boxes before moving, so an empty list leaves them blank instead of showing the
    ''' last record.
    ''' </summary>
    Sub Ilk_Kayıt()
        Temizle()
        binbirim.MoveFirst()
        Bilgileri_Getir()

    End Sub
    ''' <summary>
    ''' At the last row MoveNext keeps the position, so the same record is reloaded into the boxes.
    ''' </summary>
    Sub Sonraki_Kayıt()
        Temizle()
        binbirim.MoveNext()
        Bilgileri_Getir()
    End Sub
    ''' <summary>
    ''' At the first row MovePrevious keeps the position, so the same record is reloaded into the
    ''' boxes.
    ''' </summary>
    Sub Onceki_Kayıt()
        Temizle()
        binbirim.MovePrevious()
        Bilgileri_Getir()
    End Sub
    Sub Son_Kayıt()
        Temizle()
        binbirim.MoveLast()
        Bilgileri_Getir()
    End Sub
    ''' <summary>
    ''' Inserts a new unit from the three edit boxes, then reloads the whole company list and
    ''' selects the first row. The text is stored as typed, and nothing here checks for empty boxes
    ''' or repeated unit names.
    ''' </summary>
    Sub Kaydet()

        Dim cmd1 As String

        ' Primary_Key is not in the column list, so its value is left to the database.
        cmd1 = "INSERT INTO [TBLSTBIRIM] ([Birim],[Birim_Kodu],[Aciklama],[Sirket_Kodu]) VALUES(@birim,@kod,@aciklama,@sirket)"
        Dim baglantim1 As New SqlCommand(cmd1, baglanti)
        baglantim1.Parameters.AddWithValue("@birim", TextBox1.Text)
        baglantim1.Parameters.AddWithValue("@kod", TextBox5.Text)
        baglantim1.Parameters.AddWithValue("@aciklama", TextBox2.Text)
        baglantim1.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp1 As New SqlDataAdapter(baglantim1)
        ' ExecuteNonQuery needs baglanti to be open already. Fill, in contrast, opens and closes a
        ' closed connection by itself.
        baglantim1.ExecuteNonQuery()
        Dim ds As New DataSet
        Dim cmd As String
        cmd = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@sirket "
        Dim baglantim As New SqlCommand(cmd, baglanti)
        baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp As New SqlDataAdapter(baglantim)
        ' The refresh uses a new DataSet each time, so rows are not appended to an existing table.
        adp.Fill(ds, "BIRIMLER")
        binbirim.DataSource = ds.Tables("BIRIMLER")
        BindingNavigator1.BindingSource = binbirim
        DataGridView1.DataSource = binbirim
        DataGridView1.Refresh()
        Ilk_Kayıt()
        Bilgileri_Getir()

    End Sub
    ''' <summary>
    ''' Same flow as Kaydet for time units: insert from TextBox4 and TextBox3, reload TBLSTZMBIRIM
    ''' for the company, then show the first row.
    ''' </summary>
    Sub Zm_Kaydet()
        Dim primary_key As Integer
        anadeger_al("Select Max(Primary_Key) as Primary_Key From TBLSTZMBIRIM", "primary_Key", "1", primary_key)
        primary_key += 1
        Dim ds As New DataSet
        Dim cmd1 As String

        cmd1 = "INSERT INTO [TBLSTZMBIRIM] ([Zaman_Birimi] ,[Aciklama] ,[Sirket_Kodu]) VALUES (@zaman ,@aciklama ,@sirket)"
        Dim baglantim1 As New SqlCommand(cmd1, baglanti)
        baglantim1.Parameters.AddWithValue("@zaman", TextBox4.Text)
        baglantim1.Parameters.AddWithValue("@aciklama", TextBox3.Text)
        baglantim1.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp1 As New SqlDataAdapter(baglantim1)
        ' Requires baglanti to be open, as in Kaydet.
        baglantim1.ExecuteNonQuery()
        Dim ds1 As New DataSet
        Dim cmd As String
        cmd = "SELECT * FROM TBLSTZMBIRIM WHERE Sirket_Kodu=@sirket"
        Dim baglantim As New SqlCommand(cmd, baglanti)
        baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp As New SqlDataAdapter(baglantim)
        adp.Fill(ds1, "ZM")
        binzm.DataSource = ds1.Tables("ZM")
        BindingNavigator2.BindingSource = binzm
        DataGridView3.DataSource = binzm
        DataGridView3.Refresh()
        ' Moving to the first row before Zm_Bilgileri_Getir makes the boxes show the top record
        ' after the reload, not the one just inserted.
        binzm.MoveFirst()

        Zm_Bilgileri_Getir()

    End Sub
    ''' <summary>
    ''' Renames or edits the selected unit after a Yes/No confirmation. Stock rows that use the old
    ''' unit name are updated first, then the unit row itself, then the list is reloaded sorted by
    ''' name.
    ''' </summary>
    Sub Guncelle()
        ' This local uyari hides the class-level field of the same name, so the answer is not kept
        ' after the method returns.
        Dim uyari As Integer
        ' With no current cell there is no row to update, so the method warns and leaves before
        ' asking for confirmation.
        If DataGridView1.CurrentCell Is Nothing Then
            mesaj = MsgBox("Uyarı : " & vbCr & "Kayıtlı Olmayan Bir Veriyi Güncelleyemezsiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Kartı", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
            Exit Sub
        End If
        uyari = MsgBox("Uyarı : " & vbCr & "Birim Kartı Güncelleme İslemi Yapılacak.Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Kartı", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If uyari = vbYes Then
            Dim ds1 As New DataSet
            Dim cmd1 As String
            ' Four UPDATE statements run as one batch, so all four unit columns of TBLSTOK follow
            ' the rename. Example: renaming "KG" to "KILO" turns every company stock row whose
            ' Birim1, Birim2, Birim3 or Fiyat_Birimi is "KG" into "KILO".
            cmd1 = "UPDATE [TBLSTOK] SET [Birim1] = @yeni WHERE [Sirket_Kodu]=@sirket AND [Birim1]=@eski   UPDATE [TBLSTOK] SET [Birim2] = @yeni WHERE [Sirket_Kodu]=@sirket AND [Birim2]=@eski  UPDATE [TBLSTOK] SET [Birim3] = @yeni WHERE [Sirket_Kodu]=@sirket AND [Birim3]=@eski  UPDATE [TBLSTOK] SET [Fiyat_Birimi] = @yeni WHERE [Sirket_Kodu]=@sirket AND [Fiyat_Birimi]=@eski"
            Dim baglantim1 As New SqlCommand(cmd1, baglanti)
            baglantim1.Parameters.AddWithValue("@yeni", TextBox1.Text)
            baglantim1.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            ' The old name is read from the grid, not from TextBox1. The grid still holds the
            ' stored value because it is only refreshed after both updates, so the stock update
            ' must stay before the unit update and the reload.
            baglantim1.Parameters.AddWithValue("@eski", Convert.ToString(DataGridView1.Item("Birim", DataGridView1.CurrentCell.RowIndex).Value))
            Dim adp1 As New SqlDataAdapter(baglantim1)
            baglantim1.ExecuteNonQuery()

            Dim cmd As String
            cmd = "UPDATE [TBLSTBIRIM]  SET [Birim] = @birim ,[Birim_Kodu]=@kod ,[Aciklama] =@aciklama WHERE Primary_Key=@pk AND Sirket_Kodu=@sirket"
            Dim baglantim As New SqlCommand(cmd, baglanti)
            baglantim.Parameters.AddWithValue("@birim", TextBox1.Text)
            baglantim.Parameters.AddWithValue("@kod", TextBox5.Text)
            baglantim.Parameters.AddWithValue("@aciklama", TextBox2.Text)
            ' Column 0 of DataGridView1 is taken as Primary_Key, so the key must stay the first
            ' column returned by SELECT *.
            baglantim.Parameters.AddWithValue("@pk", DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value)
            baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            Dim adp As New SqlDataAdapter(baglantim)
            Dim ds As New DataSet
            Dim bn As New BindingSource
            baglantim.ExecuteNonQuery()
            Dim ds2 As New DataSet
            Dim cmd2 As String
            ' This reload sorts by Birim. Baglan, Kaydet and Sil do not sort, so row order and the
            ' row numbers in the header change after an update.
            cmd2 = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@sirket ORDER BY Birim ASC"
            Dim baglantim2 As New SqlCommand(cmd2, baglanti)
            baglantim2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            Dim adp2 As New SqlDataAdapter(baglantim2)
            Dim ds3 As New DataSet
            adp2.Fill(ds3, "BIRIMLER")
            binbirim.DataSource = ds3.Tables("BIRIMLER")
            BindingNavigator1.BindingSource = binbirim
            DataGridView1.DataSource = binbirim
            DataGridView1.Refresh()
            Ilk_Kayıt()
            Bilgileri_Getir()
        End If
    End Sub

    ''' <summary>
    ''' Time-unit counterpart of Guncelle, but with no confirmation prompt. With no current cell it
    ''' returns without a message.
    ''' </summary>
    Sub Zm_Guncelle()
        If DataGridView3.CurrentCell Is Nothing Then Exit Sub
        Dim ds1 As New DataSet
        Dim cmd1 As String
        ' The old name from column 1 of the grid, which is not refreshed yet, is replaced in
        ' TBLSTOK.Zaman_Birimi before the time-unit row itself changes.
        cmd1 = "UPDATE [TBLSTOK] SET [Zaman_Birimi] = @yeni WHERE [Sirket_Kodu]=@sirket AND [Zaman_Birimi]=@eski"
        Dim baglantim1 As New SqlCommand(cmd1, baglanti)
        baglantim1.Parameters.AddWithValue("@yeni", TextBox4.Text)
        baglantim1.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        baglantim1.Parameters.AddWithValue("@eski", Convert.ToString(DataGridView3.Item(1, DataGridView3.CurrentCell.RowIndex).Value))
        Dim adp1 As New SqlDataAdapter(baglantim1)
        baglantim1.ExecuteNonQuery()
        Dim cmd As String
        cmd = "UPDATE [TBLSTZMBIRIM] SET [Zaman_Birimi] =@zaman ,[Aciklama] = @aciklama WHERE [Sirket_Kodu] =@sirket AND [Primary_Key] =@pk"
        Dim baglantim As New SqlCommand(cmd, baglanti)
        baglantim.Parameters.AddWithValue("@zaman", TextBox4.Text)
        baglantim.Parameters.AddWithValue("@aciklama", TextBox3.Text)
        baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        ' Column 0 of DataGridView3 is used as Primary_Key.
        baglantim.Parameters.AddWithValue("@pk", DataGridView3.Item(0, DataGridView3.CurrentCell.RowIndex).Value)
        Dim adp As New SqlDataAdapter(baglantim)
        Dim ds As New DataSet
        Dim bn As New BindingSource
        baglantim.ExecuteNonQuery()
        Dim ds2 As New DataSet
        Dim cmd2 As String
        cmd2 = "SELECT * FROM TBLSTZMBIRIM WHERE Sirket_Kodu=@sirket"
        Dim baglantim2 As New SqlCommand(cmd2, baglanti)
        baglantim2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim adp2 As New SqlDataAdapter(baglantim2)
        adp2.Fill(ds2, "ZM")
        binzm.DataSource = ds2.Tables("ZM")
        BindingNavigator2.BindingSource = binzm
        DataGridView3.DataSource = binzm
        DataGridView3.Refresh()
        binzm.MoveFirst()

        Zm_Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Focus highlighting: the box turns light yellow and its label blue. LostFocus restores white
    ''' and black.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        TextBox1.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' F5 saves a new unit if permission code "103" is granted, and F4 updates the selected one if
    ''' "105" is granted. Each key checks its own permission, and a denial shows the warning box
    ''' instead.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim yetki1 As Boolean
        If e.KeyCode = Keys.F5 Then
            Call Yetki_Sorgula("103", yetki1)
            If yetki1 = True Then
                Kaydet()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                            & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If
        Dim yetki2 As Boolean
        If e.KeyCode = Keys.F4 Then
            Call Yetki_Sorgula("105", yetki2)
            If yetki2 = True Then
                Guncelle()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                             & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If

    End Sub
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        TextBox1.BackColor = Color.White
        Label1.ForeColor = Color.Black
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Same F5 save and F4 update handling as TextBox1_KeyDown, so either unit box triggers the
    ''' actions.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Dim yetki1 As Boolean
        If e.KeyCode = Keys.F5 Then
            Call Yetki_Sorgula("103", yetki1)
            If yetki1 = True Then
                Kaydet()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                             & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If
        Dim yetki2 As Boolean
        If e.KeyCode = Keys.F4 Then
            Call Yetki_Sorgula("105", yetki2)
            If yetki2 = True Then
                Guncelle()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                             & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If
    End Sub
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub FrmBirimKarti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    ''' <summary>
    ''' Both lists are bound before Hizala runs, because it looks up columns that exist only after
    ''' binding.
    ''' </summary>
    Private Sub FrmBirimKarti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Baglan()
        Zaman_Baglan()
        Hizala()
    End Sub

    ''' <summary>
    ''' Deletes the selected unit after confirmation, reloads the list and shows the first row. The
    ''' closing Temizle and Ilk_Kayıt run even when the user declines, so the boxes always return to
    ''' the first record.
    ''' </summary>
    Sub Sil()
        ' MsgBoxStyle.OkCancel (1) plus AbortRetryIgnore (2) gives 3, which is YesNoCancel. The
        ' dialog therefore has Yes, No and Cancel buttons, and only Yes leads to the delete.
        mesaj2 = MsgBox("Bu Kaydi Silmek Istediginizden Emin Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If mesaj2 = vbYes Then
            Dim cmd As String
            Dim anahtar As Object
            Dim baglantim As SqlCommand
            Dim adp As SqlDataAdapter
            Dim ds As DataSet
            ' With no current cell, reading RowIndex throws NullReferenceException. The catch
            ' turns that into a warning and exits before any delete runs.
            Try
                anahtar = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value
                cmd = "DELETE FROM [TBLSTBIRIM] WHERE Primary_Key=@pk AND Sirket_Kodu=@sirket"
            Catch ex As NullReferenceException
                mesaj = MsgBox("Uyarı : " & vbCr & "Kayıtlı Olmayan Bir Veriyi Silemezsiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                Exit Sub
            End Try
            baglantim = New SqlCommand(cmd, baglanti)
            baglantim.Parameters.AddWithValue("@pk", anahtar)
            baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            adp = New SqlDataAdapter(baglantim)
            ds = New DataSet
            baglantim.ExecuteNonQuery()
            Dim ds2 As New DataSet
            Dim cmd2 As String
            cmd2 = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@sirket"
            Dim baglantim2 As New SqlCommand(cmd2, baglanti)
            baglantim2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            Dim adp2 As New SqlDataAdapter(baglantim2)
            adp2.Fill(ds2, "TBLSTBIRIM2")
            ' The position is reset to the first row while the old table is still bound, and then
            ' the source is swapped to the freshly filled table.
            binbirim.MoveFirst()
            binbirim.DataSource = ds2.Tables("TBLSTBIRIM2")
            DataGridView1.DataSource = binbirim
            DataGridView1.Refresh()
        End If
        Temizle()
        Ilk_Kayıt()
    End Sub
    ''' <summary>
    ''' Same confirm, delete and reload flow as Sil for time units, with the same YesNoCancel
    ''' dialog. The final Zm_Ilk_Kayıt does not clear TextBox3 and TextBox4 first, so if the list
    ''' becomes empty they keep the deleted values.
    ''' </summary>
    Sub Zm_Sil()
        mesaj2 = MsgBox("Bu Kaydi Silmek Istediginizden Emin Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If mesaj2 = vbYes Then
            Dim cmd As String
            Dim anahtar As Object
            Dim baglantim As SqlCommand
            Dim adp As SqlDataAdapter
            Dim ds As DataSet
            Try
                ' A missing current cell raises NullReferenceException here, which the catch turns
                ' into a warning and an early exit.
                anahtar = DataGridView3.Item(0, DataGridView3.CurrentCell.RowIndex).Value
                cmd = "DELETE FROM [TBLSTZMBIRIM] WHERE Primary_Key=@pk AND Sirket_Kodu=@sirket"
            Catch ex As NullReferenceException
                mesaj = MsgBox("Uyarı : " & vbCr & "Kayıtlı Olmayan Bir Veriyi Silemezsiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                Exit Sub
            End Try
            baglantim = New SqlCommand(cmd, baglanti)
            baglantim.Parameters.AddWithValue("@pk", anahtar)
            baglantim.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            adp = New SqlDataAdapter(baglantim)
            ds = New DataSet
            baglantim.ExecuteNonQuery()
            Dim ds2 As New DataSet
            Dim cmd2 As String
            cmd2 = "SELECT * FROM TBLSTZMBIRIM WHERE Sirket_Kodu=@sirket"
            Dim baglantim2 As New SqlCommand(cmd2, baglanti)
            baglantim2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
            Dim adp2 As New SqlDataAdapter(baglantim2)
            adp2.Fill(ds2, "TBLSTBIRIMzmsil")
            binzm.MoveFirst()
            binzm.DataSource = ds2.Tables("TBLSTBIRIMzmsil")
            DataGridView3.DataSource = binzm
            DataGridView3.Refresh()
        End If
        Zm_Ilk_Kayıt()
    End Sub
    Private Sub BindingNavigatorDeleteItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sil()
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Temizle()
        ToolStripButton1.Enabled = False
        BindingNavigatorAddNewItem.Enabled = True
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Kaydet()
        BindingNavigatorAddNewItem.Enabled = False
        ToolStripButton1.Enabled = True
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ilk_Kayıt()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Onceki_Kayıt()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sonraki_Kayıt()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Son_Kayıt()
    End Sub

    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        TextBox3.BackColor = Color.LightYellow
        Label3.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' AndAlso calls Zm_Yetkili only when the key matches, so other keys neither check permissions
    ''' nor show the denial message. F5 saves with code "103" and F4 updates with code "105".
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.F5 AndAlso Zm_Yetkili("103") Then
            Zm_Kaydet()
        End If
        If e.KeyCode = Keys.F4 AndAlso Zm_Yetkili("105") Then
            Zm_Guncelle()
        End If
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        TextBox3.BackColor = Color.White
        Label3.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Same key handling as TextBox3_KeyDown, so either time-unit box triggers save and update.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.F5 AndAlso Zm_Yetkili("103") Then
            Zm_Kaydet()
        End If
        If e.KeyCode = Keys.F4 AndAlso Zm_Yetkili("105") Then
            Zm_Guncelle()
        End If
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The unit navigator's add button saves the typed values with Kaydet, gated by "103". It then
    ''' disables itself and enables ToolStripButton1, which clears the boxes for the next entry and
    ''' enables add again, so the two buttons take turns.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim yetki3 As Boolean
        Call Yetki_Sorgula("103", yetki3)
        If yetki3 = True Then
            ToolStripButton1.Enabled = True
            BindingNavigatorAddNewItem.Enabled = False
            Kaydet()
            ' The grid returns to the tab order once the record is saved. ToolStripButton1 removes
            ' it while a new record is being typed.
            DataGridView1.TabStop = True
        Else
            Dim mesaj As Integer
            mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                         & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Clearing the boxes for a new unit requires permission "102". The add button is then enabled
    ''' so the typed values can be saved.
    ''' </summary>
    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim yetki3 As Boolean
        Call Yetki_Sorgula("102", yetki3)
        If yetki3 = True Then
            ToolStripButton1.Enabled = False
            BindingNavigatorAddNewItem.Enabled = True
            Temizle()
            DataGridView1.TabStop = False
        Else
            Dim mesaj As Integer
            mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                         & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Deletion requires permission "104". Sil then asks for its own confirmation.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim yetki3 As Boolean
        Call Yetki_Sorgula("104", yetki3)
        If yetki3 = True Then
            Sil()
        Else
            Dim mesaj As Integer
            mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                         & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        Ilk_Kayıt()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        Onceki_Kayıt()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        Sonraki_Kayıt()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        Son_Kayıt()
    End Sub

    ''' <summary>
    ''' Starts a new time-unit entry by clearing its boxes and handing the turn to ToolStripButton7.
    ''' No permission check is made here, unlike ToolStripButton1 for units.
    ''' </summary>
    Private Sub ToolStripButton6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        TextBox3.Clear()
        TextBox4.Clear()
        ToolStripButton6.Enabled = False
        ToolStripButton7.Enabled = True
        DataGridView3.TabStop = False
    End Sub

    ''' <summary>
    ''' Saves the new time unit with permission "103" and gives the clear button back its turn. If
    ''' permission is denied the button states stay unchanged.
    ''' </summary>
    Private Sub ToolStripButton7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If Not Zm_Yetkili("103") Then Exit Sub
        ToolStripButton6.Enabled = True
        ToolStripButton7.Enabled = False
        Zm_Kaydet()
        DataGridView3.TabStop = True
    End Sub

    Private Sub ToolStripButton8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If Zm_Yetkili("104") Then
            Zm_Sil()
        End If
    End Sub

    ''' <summary>
    ''' Runs Yetki_Sorgula for the given code, shows the standard denial warning when it returns
    ''' False, and passes the result on. Callers only decide whether to proceed.
    ''' </summary>
    Private Function Zm_Yetkili(ByVal kod As String) As Boolean
        Dim yetki As Boolean
        Call Yetki_Sorgula(kod, yetki)
        If yetki = False Then
            mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                         & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
        Return yetki
    End Function

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Zm_Ilk_Kayıt()
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Zm_Onceki_Kayıt()
    End Sub

    Private Sub ToolStripButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Zm_Sonraki_Kayit()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Zm_Son_Kayıt()

    End Sub
    ''' <summary>
    ''' Draws 1-based row numbers in the row header. ColumnIndex -1 selects header cells, and
    ''' RowIndex &gt; -1 skips the column header row.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView1.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, Me.DataGridView1.Font)
            ' The number is right-aligned and centred vertically. For example, a 22-pixel-high
            ' cell with 14-pixel-high text gives Y + (11 - 7) = Y + 4.
            Dim pos As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2))
            ' The default header is painted first so the number sits on top of the normal
            ' background. Setting Handled stops the grid from painting over it afterwards.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, Me.DataGridView1.Font, Brushes.Black, pos)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking a row loads it into the edit boxes. KeyUp does the same after keyboard movement,
    ''' once the grid has moved its current cell.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Gives the grid the same F5 save and F4 update keys as the unit text boxes.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim yetki1 As Boolean
        If e.KeyCode = Keys.F5 Then
            Call Yetki_Sorgula("103", yetki1)
            If yetki1 = True Then
                Kaydet()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                             & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If
        Dim yetki2 As Boolean
        If e.KeyCode = Keys.F4 Then
            Call Yetki_Sorgula("105", yetki2)
            If yetki2 = True Then
                Guncelle()
            Else
                Dim mesaj As Integer
                mesaj = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr _
                             & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            End If
        End If

    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Row numbering for the time-unit grid, using the same header positioning as
    ''' DataGridView1_CellPainting.
    ''' </summary>
    Private Sub DataGridView3_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView3.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView3.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, Me.DataGridView3.Font)
            Dim pos As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, Me.DataGridView3.Font, Brushes.Black, pos)
            e.Handled = True
        End If

    End Sub

    Private Sub DataGridView3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView3.Click
        Zm_Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Same permission-gated F5 and F4 handling as the time-unit text boxes.
    ''' </summary>
    Private Sub DataGridView3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyCode = Keys.F5 AndAlso Zm_Yetkili("103") Then
            Zm_Kaydet()
        End If
        If e.KeyCode = Keys.F4 AndAlso Zm_Yetkili("105") Then
            Zm_Guncelle()
        End If
    End Sub

    ''' <summary>
    ''' Keeps TextBox3 and TextBox4 in step with the row reached by the arrow keys.
    ''' </summary>
    Private Sub DataGridView3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyUp
        Zm_Bilgileri_Getir()
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
