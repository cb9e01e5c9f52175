''' <summary>
''' Maintains warehouse records in TBLDPSABIT for the company code held in FrmGiris.txtsubekodu. The
''' records are shown in a grid and edited one at a time through three text boxes plus a hidden key
''' box. yenile_ve_baglan reloads the table into depobin, which feeds both the grid and the
''' navigator. Bilgileri_Getir copies the grid's current row into the boxes and remembers its code
''' in eski_depo_Kodu. Each change (new code, save, update, delete) first asks Yetki_Sorgula for a
''' right code and shows a warning when it is refused. Saving inserts a row, deleting is refused
''' while TBLSTDEPO still holds rows for the code, and updating renames the code across related
''' tables in one transaction; all three then reload the grid.
''' </summary>
Public Class FrmDepoKarti
    ''' <summary>
    ''' Holds the MsgBox answer in DepoSil, where it is compared with vbYes.
    ''' </summary>
    Dim mesaj As Integer
    ''' <summary>
    ''' The one binding source shared by the grid and the navigator; every reload swaps its
    ''' DataSource, so both follow the newest table.
    ''' </summary>
    Private depobin As New BindingSource
    Dim uyari As Integer
    ''' <summary>
    ''' seri, kod1, ayrac and kod2 receive the parts from Numara_Getir in BtnYeni and are passed on
    ''' unchanged to Numara_Kaydet. eski_depo_Kodu holds the code of the row last loaded, taken
    ''' before any edit, so Guncelle can find references to it.
    ''' </summary>
    Dim seri, kod1, ayrac, kod2, eski_depo_Kodu As String

    ''' <summary>
    ''' Runs on Load and after every insert, delete and update, so the grid and the boxes always
    ''' return to the first row afterwards.
    ''' </summary>
    Sub yenile_ve_baglan()
        Dim ds As New DataSet
        ' The company filter keeps every read on this form to one company. SELECT * brings
        ' Primary_Key and Sirket_Kodu into the grid, where Hizala hides them and DepoSil reads a
        ' column by position.
        Dim sorgu As String = "SELECT * FROM TBLDPSABIT WHERE Sirket_Kodu=@SirketKodu"
        Dim veri_okuma_komutu As New SqlClient.SqlCommand(sorgu, baglanti)
        veri_okuma_komutu.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim veri_adaptoru As New SqlClient.SqlDataAdapter(veri_okuma_komutu)


        ' Each call fills a fresh DataSet, so rows from an earlier load are never merged in.
        veri_adaptoru.Fill(ds, "TBLDPSABIT")
        ' This MoveFirst acts on the previous table before the new one is attached; the call after
        ' binding is the one that puts the cursor on the first new row.
        depobin.MoveFirst()
        depobin.DataSource = ds.Tables("TBLDPSABIT")
        BindingNavigator1.BindingSource = depobin
        DataGridView1.DataSource = depobin
        DataGridView1.Refresh()

        depobin.MoveFirst()
        ' With zero rows Bilgileri_Getir is skipped, so the text boxes keep whatever they held
        ' before the reload, for example after the last row is deleted.
        If depobin.Count > 0 Then
            Bilgileri_Getir()
        End If
    End Sub

    Sub Hizala()
        ' Columns are looked up by name, so this needs the grid already bound; Load runs it after
        ' yenile_ve_baglan.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Depo_Kodu").Width = 200
        DataGridView1.Columns("Depo_Adi").Width = 400
        DataGridView1.Columns("Aciklama").Width = 400
        DataGridView1.Columns("Sirket_Kodu").Visible = False

        DataGridView1.Columns("Depo_Kodu").HeaderText = "Depo Kodu"
        DataGridView1.Columns("Depo_Adi").HeaderText = "Depo Adı"
        DataGridView1.Columns("Aciklama").HeaderText = "Açıklama"

    End Sub

    Sub Formu_Sifirla()
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        eski_depo_Kodu = Nothing
        ' A -1 in the hidden key box marks that no row is loaded, and an update or delete run in
        ' this state targets Primary_Key -1. The Integer becomes the text "-1".
        TextBox4.Text = -1
    End Sub

    Sub DepoKayit()
        Dim sorgu As String = "INSERT INTO [TBLDPSABIT] ([Depo_Kodu],[Depo_Adi],[Aciklama],[Sirket_Kodu]) VALUES (@Depo_Kodu,@Depo_Adi,@Aciklama,@SirketKodu)"
        Dim komut_yazici As New SqlClient.SqlCommand(sorgu, baglanti)
        ' Values are taken from the boxes as they stand. This happens both through BtnKaydet after
        ' a confirmation and through F5 in a box or the grid without one.
        komut_yazici.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
        komut_yazici.Parameters.AddWithValue("@Depo_Adi", TextBox2.Text)
        komut_yazici.Parameters.AddWithValue("@Aciklama", TextBox3.Text)
        komut_yazici.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        komut_yazici.ExecuteNonQuery()
        ' Reloading selects the first row and fills the boxes from it, so they no longer show the
        ' record just inserted.
        yenile_ve_baglan()
    End Sub

    Sub DepoSil()
        mesaj = MsgBox("Uyarı : " & Chr(13) & "Secili Kayıt Silinecektir Devam Edilsin Mi?" & Chr(13) &
  "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Stok\Stok Kartı", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.YesNo, Title:="© Cyletix Yazılım")

        ' Any answer other than Yes leaves the database untouched.
        If (mesaj = vbYes) Then

            Dim sorgu1 As String = "SELECT *  FROM [TBLSTDEPO] WHERE Depo_Kodu=@DepoKodu AND Sirket_Kodu=@SirketKodu"
            Dim veri_okuma_komutu As New SqlClient.SqlCommand(sorgu1, baglanti)
            ' The code is read by position, from column 1 of the grid's current row, which depends
            ' on the column order of SELECT *. An empty grid has no current cell, and this line
            ' throws.
            veri_okuma_komutu.Parameters.AddWithValue("@DepoKodu", Convert.ToString(DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value))
            veri_okuma_komutu.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)

            Dim veri_adaptoru As New SqlClient.SqlDataAdapter(veri_okuma_komutu)
            Dim DS As New DataSet
            Dim bs As New BindingSource

            ' The DataSet and BindingSource only count matching stock rows; a single row is enough
            ' to block the delete.
            veri_adaptoru.Fill(DS, "ara")
            bs.DataSource = DS.Tables("ara")

            If bs.Count > 0 Then
                mesaj = MsgBox("Uyarı : " & Chr(13) & "Bu Islem Gerceklestirilemez.Stokta Bu Depoya Ait Urunler Var" & Chr(13) &
"Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Stok\Depo Kartı", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
                Exit Sub
            End If

            ' The delete matches the hidden key in TextBox4, not the grid cell read above. Both
            ' refer to the same row only when Bilgileri_Getir has loaded the current row.
            Dim sorgu As String = "DELETE FROM [TBLDPSABIT] WHERE Primary_Key=@PrimaryKey AND Sirket_Kodu=@SirketKodu"
            Dim komut_yazici As New SqlClient.SqlCommand(sorgu, baglanti)
            komut_yazici.Parameters.AddWithValue("@PrimaryKey", TextBox4.Text)
            komut_yazici.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            komut_yazici.ExecuteNonQuery()
            yenile_ve_baglan()

        End If
    End Sub

    ''' <summary>
    ''' Reset first, so TextBox4 holds "-1" until a row is loaded. Then bind, then size the columns
    ''' that binding created.
    ''' </summary>
    Private Sub FrmDepoKarti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Formu_Sifirla()
        yenile_ve_baglan()
        Hizala()
    End Sub

    ''' <summary>
    ''' The three boxes tint their label blue and themselves light yellow on entry, and go back to
    ''' black and white on exit.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        Label1.ForeColor = Color.Blue
        TextBox1.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        Dim Yetki_Kaydet As Boolean

        ' F5 saves and F4 updates from any of the three boxes or the grid, under the same right
        ' codes as BtnKaydet ("113") and BtnDuzelt ("115"). Unlike BtnKaydet, F5 asks for no
        ' confirmation and leaves the button states as they are.
        If e.KeyCode = Keys.F5 Then
            ' The flag starts False, so unless Yetki_Sorgula sets it to True the warning branch
            ' runs.
            Yetki_Sorgula("113", Yetki_Kaydet)

            If Yetki_Kaydet = True Then
                DepoKayit()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

        Dim Yetki_Sil As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("115", Yetki_Sil)

            If Yetki_Sil = True Then
                Guncelle()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        Label1.ForeColor = Color.Black
        TextBox1.BackColor = Color.White
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        Label2.ForeColor = Color.Blue
        TextBox2.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown

        Dim Yetki_Kaydet As Boolean

        ' Same F5 and F4 handling as TextBox1_KeyDown.
        If e.KeyCode = Keys.F5 Then
            Yetki_Sorgula("113", Yetki_Kaydet)

            If Yetki_Kaydet = True Then
                DepoKayit()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

        Dim Yetki_Sil As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("115", Yetki_Sil)

            If Yetki_Sil = True Then
                Guncelle()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        Label2.ForeColor = Color.Black
        TextBox2.BackColor = Color.White
    End Sub

    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        Label3.ForeColor = Color.Blue
        TextBox3.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown

        Dim Yetki_Kaydet As Boolean

        ' Same F5 and F4 handling as TextBox1_KeyDown.
        If e.KeyCode = Keys.F5 Then
            Yetki_Sorgula("113", Yetki_Kaydet)

            If Yetki_Kaydet = True Then
                DepoKayit()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

        Dim Yetki_Sil As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("115", Yetki_Sil)

            If Yetki_Sil = True Then
                Guncelle()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Label3.ForeColor = Color.Black
        TextBox3.BackColor = Color.White
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        ' Because the grid is bound to depobin, moving the position moves the grid's current row,
        ' which Bilgileri_Getir then reads. On the last row MoveNext stays put and the same row is
        ' loaded again.
        depobin.MoveNext()
        Bilgileri_Getir()
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        depobin.MoveFirst()
        Bilgileri_Getir()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        depobin.MovePrevious()
        Bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' Fields are taken from the grid's current row, not from depobin, so the grid's current cell
    ''' must follow the binding position. Each assignment runs in order and any exception is
    ''' swallowed. A DBNull Aciklama is shown as an empty description box.
    ''' </summary>
    Sub Bilgileri_Getir()
        Try
            TextBox4.Text = DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value
            ' Taken before the user edits TextBox1. This is the value Guncelle matches in the
            ' related tables when a code is renamed.
            eski_depo_Kodu = DataGridView1.Item("Depo_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            TextBox1.Text = DataGridView1.Item("Depo_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            ' Assigning a cell value to Text relies on implicit conversion. A DBNull in
            ' Primary_Key, Depo_Kodu or Depo_Adi throws, and the boxes after it keep their earlier
            ' text; the grid handlers clear the form first for that reason.
            TextBox2.Text = DataGridView1.Item("Depo_Adi", DataGridView1.CurrentCell.RowIndex).Value
            TextBox3.Text = Convert.ToString(DataGridView1.Item("Aciklama", DataGridView1.CurrentCell.RowIndex).Value)

        Catch ex As Exception


        End Try

    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        depobin.MoveLast()
        Bilgileri_Getir()
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        ' Only row-header cells (column -1) of existing rows are drawn here. Column headers have
        ' RowIndex -1 and keep default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count Then

            ' Numbers are 1-based: grid row 0 is labelled "1".
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            Dim textsize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView1.Font)
            ' The number is right-aligned against the header width and centred vertically. For a
            ' 22-pixel cell and 14-pixel text, the top is CellBounds.Y + 11 - 7 = Y + 4.
            Dim location As New PointF(e.CellBounds.Width - textsize.Width, CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - (textsize.Height / 2))))
            ' Background and borders are painted first and the number is drawn over them. Handled
            ' stops the grid from painting the cell again on top.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridView1.Font, Brushes.Black, location)
            e.Handled = True


        End If

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' Clearing first means a row whose values fail to convert shows blank boxes rather than
        ' the previous row's values.
        Formu_Sifirla()
        Bilgileri_Getir()
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim Yetki_Kaydet As Boolean

        If e.KeyCode = Keys.F5 Then
            Yetki_Sorgula("113", Yetki_Kaydet)

            If Yetki_Kaydet = True Then
                DepoKayit()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If

        Dim Yetki_Sil As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("115", Yetki_Sil)

            If Yetki_Sil = True Then
                Guncelle()
            Else
                Dim uyari As Integer
                uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
    "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' FrmDepoListesi is the form's default instance, so repeated clicks reuse one window,
        ' opened under the same MDI parent as this form.
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
        ' The text is set after Show, so the list form's Load has already run on its first
        ' opening.
        FrmDepoListesi.TextBox1.Text = "Depo Kartı"
        FrmDepoListesi.TextBox3.Focus()
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Formu_Sifirla()
        Bilgileri_Getir()
    End Sub

    Private Sub BtnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        Dim Kurl_Yetki_Yeni As Boolean
        ' Right "112" governs starting a new record.
        Yetki_Sorgula("112", Kurl_Yetki_Yeni)

        If Kurl_Yetki_Yeni = True Then

            Formu_Sifirla()
            ' Numara_Getir gets the counter name "DEPO KODU" and the company code and fills the
            ' four parts. They are joined in that order with no separator beyond ayrac itself.
            Numara_Getir("DEPO KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            TextBox1.Text = seri & kod1 & ayrac & kod2
            ' Numara_Kaydet runs as soon as the code is shown, before BtnKaydet writes any record.
            Numara_Kaydet(seri, kod1, ayrac, kod2, "DEPO KODU", FrmGiris.txtsubekodu.Text)
            ' While a new record is open only BtnKaydet is enabled and the grid is disabled, so no
            ' row can be selected over the boxes. Only a confirmed save in BtnKaydet turns them
            ' back on.
            BtnDuzelt.Enabled = False
            BtnKaydet.Enabled = True
            BtnYeni.Enabled = False
            BtnSil.Enabled = False
            DataGridView1.Enabled = False

        Else
            Dim uyari As Integer
            uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
  "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")

        End If
    End Sub

    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        Dim Kurl_Yetki_Yeni As Boolean
        ' Deleting uses right "114".
        Yetki_Sorgula("114", Kurl_Yetki_Yeni)

        If Kurl_Yetki_Yeni = True Then
            DepoSil()
        Else
            Dim uyari As Integer
            uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
  "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")

        End If
    End Sub

    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim Kurl_Yetki_Yeni As Boolean
        Yetki_Sorgula("113", Kurl_Yetki_Yeni)

        If Kurl_Yetki_Yeni = True Then

            Dim secim As Integer
            secim = MsgBox("Bilgiler Kayıt Edilecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo, Title:="Cyletix Yazılım")
            ' Answering No leaves the form in new-record mode with only BtnKaydet enabled.
            If secim = vbYes Then
                DepoKayit()
                ' Buttons and grid are re-enabled only after DepoKayit has inserted and reloaded.
                BtnDuzelt.Enabled = True
                BtnKaydet.Enabled = False
                BtnYeni.Enabled = True
                BtnSil.Enabled = True
                DataGridView1.Enabled = True
            End If


        Else
            Dim uyari As Integer
            uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
 "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")

        End If

    End Sub
    Private Sub BtnDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        Dim Kurl_Yetki_Duzelt As Boolean
        ' Right "115" is the same one F4 checks in the key handlers.
        Yetki_Sorgula("115", Kurl_Yetki_Duzelt)

        If Kurl_Yetki_Duzelt = True Then
            Guncelle()
        Else
            Dim uyari As Integer
            uyari = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
  "Dizin : " & Chr(13) & Application.ExecutablePath.ToString & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, Title:="© Cyletix Yazılım")

        End If
    End Sub

    Sub Guncelle()
        Dim secim As Integer = MsgBox("Düzeltme İşlemi Yapılacaktır.Devam Edilsin Mi?", MsgBoxStyle.YesNo, Title:="Cyletix Yazılım")

        If secim = vbYes Then
            ' The whole batch is one command. With SET XACT_ABORT ON, a runtime error rolls back
            ' the transaction, so the warehouse row and the eight other tables change together or
            ' not at all.
            Dim sorgu As String = " SET XACT_ABORT ON  BEGIN TRAN  UPDATE [TBLDPSABIT] " & vbCr &
"SET [Depo_Kodu] = @Depo_Kodu " & vbCr &
"   ,[Depo_Adi] = @Depo_Adi " & vbCr &
"   ,[Aciklama] = @Aciklama " & vbCr &
" WHERE  Primary_Key=@PrimaryKey" & vbCr &
" UPDATE [dbo].[TBLSTHARK] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBL_ADFATURA] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBL_SDFATURA] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBL_ADIRSALIYE] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBL_SDIRSALIYE] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBL_HSDFIS] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBLSTSAYIM] SET [depo_kodu] =@depo_kodu ,[depo_adi] =@depo_adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu" & vbCr &
" UPDATE [dbo].[TBLSTDEPO] SET [Depo_Kodu] = @Depo_Kodu ,[Depo_Adi] = @Depo_Adi  WHERE [depo_kodu]=@Eskidepo_kodu  AND Sirket_Kodu=@SirketKodu " & vbCr &
" COMMIT TRAN "

            Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
            ' Parameters carry explicit VarChar types and sizes: 50 for the key and the codes, 250
            ' for the name and the description. The key goes as text, so after Formu_Sifirla it is
            ' "-1".
            Dim PrimaryKey_ As SqlClient.SqlParameter = komut.Parameters.Add("@PrimaryKey", SqlDbType.VarChar, 50)
            PrimaryKey_.Value = TextBox4.Text

            Dim SirketKodu_ As SqlClient.SqlParameter = komut.Parameters.Add("@SirketKodu", SqlDbType.VarChar, 50)
            SirketKodu_.Value = FrmGiris.txtsubekodu.Text

            Dim Depo_Kodu_ As SqlClient.SqlParameter = komut.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50)
            Depo_Kodu_.Value = TextBox1.Text
            Dim Depo_Adi_ As SqlClient.SqlParameter = komut.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250)
            Depo_Adi_.Value = TextBox2.Text
            Dim Aciklama_ As SqlClient.SqlParameter = komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250)
            Aciklama_.Value = TextBox3.Text

            ' The old code comes from the last row loaded by Bilgileri_Getir. Opening a new record
            ' with BtnYeni clears it, so no other table is matched until a row is loaded.
            Dim EskiDepoKodu As SqlClient.SqlParameter = komut.Parameters.Add("@EskiDepo_Kodu", SqlDbType.VarChar, 50)
            ' CObj gives both If operands the type Object, since a String and DBNull have no
            ' common type.
            EskiDepoKodu.Value = If(CObj(eski_depo_Kodu), DBNull.Value)

            komut.CommandType = CommandType.Text
            komut.ExecuteNonQuery()
            ' The reload selects the first row, so the boxes and eski_depo_Kodu then describe that
            ' row, not the one just edited.
            yenile_ve_baglan()
        End If
    End Sub
End Class
