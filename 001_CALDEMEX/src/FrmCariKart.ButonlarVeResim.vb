' Runs the current-account card form's buttons, record navigation and picture handling. The save,
' new and edit buttons each first ask Yetki_Sorgula for a permission code and read the answer back
' from Result. Save and edit then check the required fields before calling Kaydet or Guncelle.
' Menu items open other forms for the row selected in DataGridCariListe. The picture buttons
' change PicBoxResim and can write its image as a JPEG to the Dosya folder under the startup path.
Partial Public Class FrmCariKart
    Inherits System.Windows.Forms.Form

    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        Dim Result As Boolean
        ' Permission code 203 guards saving; Result is read only after the call returns, and a
        ' False value falls to the warning box at the end.
        Yetki_Sorgula("203", Result)
        If Result = True Then

            ' The required identity fields depend on the checkbox: an 11-character TC number and a
            ' name for CheckSahisSirketi, otherwise a 10-character tax number and an account name.
            ' Only the length is checked, so any 11 or 10 characters pass.
            If CheckSahisSirketi.Checked = True Then
                If TxtTCKNo.Text.Length <> 11 Then
                    MsgBox("Lütfen TC Kimlik No Alanını Duzeltiniz")
                    Exit Sub
                ElseIf TxtAd.Text = "" And TxtSoyad.Text = "" Then
                    MsgBox("Lütfen Ad Soyad Alanlarını Doldurunuz")
                    Exit Sub
                End If
            Else
                If TxtVKN.Text.Length <> 10 Then
                    MsgBox("Lütfen Vergi Kimlik No Alanını Duzeltiniz")
                    Exit Sub
                ElseIf TxtCariAdi.Text = "" Then
                    MsgBox("Lütfen Cari Ad Alanını Doldurunuz")
                    Exit Sub
                End If
            End If

            ' Because Or is used, every box is tested, and any single empty one among the five
            ' rejects the save.
            If TxtAdres.Text = "" Or CBoxIl.Text = "" Or CBoxIlce.Text = "" Or CBoxUlke.Text = "" Or CBoxUlkeKodu.Text = "" Then
                MsgBox("Lütfen Adres/Ilce/Il/Ulke Alanını Doldurunuz")
                Exit Sub
            End If

            If TxtTelefon1.Text = "" Then
                MsgBox("Lütfen Telefon1 Alanını Doldurunuz")
                Exit Sub
            End If

            ' At least one of the four radio buttons must be checked. Tab index 1 is shown so the
            ' user lands where they are.
            If RadioButton1.Checked = False And RadioButton2.Checked = False And RadioButton3.Checked = False And RadioButton4.Checked = False Then
                MsgBox("Lütfen Cari Tipini Seçiniz...", , "Lumera Soft")
                TabControl1.SelectedIndex = 1
                Exit Sub
            End If


            ' The button states are switched before Kaydet runs: edit, delete and new are enabled
            ' and save is disabled, the opposite of what BtnYeni sets.
            BtnDuzelt.Enabled = True
            BtnSil.Enabled = True
            BtnKaydet.Enabled = False
            BtnYeni.Enabled = True

            Kaydet()

            DataGridCariListe.TabStop = True
            ' Ilk_Kayıt runs after the save, so the form moves to the first record.
            Ilk_Kayıt()

        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Lumera Soft")
        End If
    End Sub

    Private Sub BtnYeni_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        Dim Result As Boolean
        ' Code 202 guards starting a new record; it sets the buttons the opposite way from a save,
        ' then YeniKayıt prepares the form.
        Yetki_Sorgula("202", Result)
        If Result = True Then
            BtnDuzelt.Enabled = False
            BtnSil.Enabled = False
            BtnKaydet.Enabled = True
            BtnYeni.Enabled = False

            YeniKayıt()

        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Lumera Soft")
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Ilk_Kayıt()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Onceki_Kayıt()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Sonraki_Kayıt()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Son_Kayıt()
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

    Private Sub BtnDuzelt_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        Dim Result As Boolean
        ' Code 205 guards editing. The checks are the same as for saving except for the
        ' account-type radio buttons, which are not checked here.
        Yetki_Sorgula("205", Result)
        If Result = True Then

            If CheckSahisSirketi.Checked = True Then
                If TxtTCKNo.Text.Length <> 11 Then
                    MsgBox("Lütfen TC Kimlik No Alanını Duzeltiniz")
                    Exit Sub
                ElseIf TxtAd.Text = "" And TxtSoyad.Text = "" Then
                    MsgBox("Lütfen Ad Soyad Alanlarını Doldurunuz")
                    Exit Sub
                End If
            Else
                If TxtVKN.Text.Length <> 10 Then
                    MsgBox("Lütfen Vergi Kimlik No Alanını Duzeltiniz")
                    Exit Sub
                ElseIf TxtCariAdi.Text = "" Then
                    MsgBox("Lütfen Cari Ad Alanını Doldurunuz")
                    Exit Sub
                End If
            End If

            If TxtAdres.Text = "" Or CBoxIl.Text = "" Or CBoxIlce.Text = "" Or CBoxUlke.Text = "" Or CBoxUlkeKodu.Text = "" Then
                MsgBox("Lütfen Adres/Ilce/Il/Ulke Alanını Doldurunuz")
                Exit Sub
            End If

            If TxtTelefon1.Text = "" Then
                MsgBox("Lütfen Telefon1 Alanını Doldurunuz")
                Exit Sub
            End If

            Guncelle()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Lumera Soft")
        End If
    End Sub

    Private Sub SMSGönderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSGönderToolStripMenuItem.Click
        SMSGondermeFormu.MdiParent = Me.MdiParent
        SMSGondermeFormu.Show()

        ' The account code is taken from the row of the grid's current cell, so a current cell
        ' must exist. Row 0 of the SMS form is then marked selected before its numbers are loaded.
        SMSGondermeFormu.Carileri_Getir(CStr(DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value))
        SMSGondermeFormu.DataGridView1.Item("StIrsSec", 0).Value = "True"
        SMSGondermeFormu.NumaralariGetir()
    End Sub

    Private Sub HesapEkstreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HesapEkstreToolStripMenuItem.Click
        FrmCariHesapHareketleri.MdiParent = Me.MdiParent
        FrmCariHesapHareketleri.Show()
        ' The code and name are filled in before Goster is called, so that call works on the
        ' selected account.
        FrmCariHesapHareketleri.TxtCariKodu.Text = DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value
        FrmCariHesapHareketleri.TxtCariAdi.Text = DataGridCariListe.Item("Cari_Adi", DataGridCariListe.CurrentCell.RowIndex).Value
        FrmCariHesapHareketleri.Goster()
    End Sub

    Private Sub FrmCariKart_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The data is loaded on Shown rather than Load, so the form is already visible while
        ' Bilgileri_Getir runs.
        Bilgileri_Getir()
    End Sub

    Private Sub SfBtnResimEkle_Click(sender As Object, e As EventArgs) Handles SfBtnResimEkle.Click
        OpenFileResim.Filter = "JPG Dosyaları (*.jpg)|*.jpg|PNG Dosyaları (*.png)|*.png|BMP Dosyaları (*.bmp)|*.bmp|GIF Dosyaları (*.gif)|*.gif|Tüm Dosyalar (*.*)|*.*"
        ' The dialog result is not checked in this handler.
        OpenFileResim.ShowDialog()
    End Sub

    Private Sub SfBtnResimSil_Click(sender As Object, e As EventArgs) Handles SfBtnResimSil.Click
        Dim SilinsinMi As Integer = MsgBox("Resim Kaldırılacaktır. Devam Edilsin Mi ?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Stok Kartı", +MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Lumera Soft")
        ' MsgBox returns the button the user pressed; only Yes replaces the picture, pointing
        ' ImageLocation at the default Resim.jpg file.
        If SilinsinMi = vbYes Then
            PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
        End If
    End Sub

    Private Sub BtnResimBuyut_Click(sender As Object, e As EventArgs) Handles BtnResimBuyut.Click
        ' The viewer gets the same Image object as PicBoxResim, not a copy.
        FrmResimGoster.PictureBox1.Image = PicBoxResim.Image
        FrmResimGoster.WindowState = FormWindowState.Maximized
        FrmResimGoster.PictureBox1.Dock = DockStyle.Fill
        FrmResimGoster.Show()
    End Sub

    Private Sub BtnResimYapistir_Click(sender As Object, e As EventArgs) Handles BtnResimYapistir.Click
        ' The clipboard is read once here to test for an image, and again when the user confirms.
        If Clipboard.GetImage Is Nothing Then
            MsgBox("Panoda Resim Bulunamadı")
        Else
            Dim YapistirilsinMi As Integer = MsgBox("Resim Değiştirilecektir. Devam Edilsin Mi ?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Stok Kartı", +MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Lumera Soft")
            If YapistirilsinMi = vbYes Then
                PicBoxResim.Image = Clipboard.GetImage
            End If
        End If
    End Sub

    Private Sub BtnResimFarklıKaydet_Click(sender As Object, e As EventArgs) Handles BtnResimFarklıKaydet.Click
        ' The file is named after the account code, for example C001 gives Dosya\C001.jpg. Passing
        ' the folder to Process.Start then opens it in the shell.
        SaveImage(Application.StartupPath & "\Dosya\" & TxtCariKodu.Text & ".jpg", PicBoxResim.Image)
        Process.Start(Application.StartupPath & "\Dosya")
    End Sub

    ''' <summary>
    ''' Copies the image into a new Bitmap of the same width and height with DrawImageUnscaled at
    ''' the origin, then encodes that copy as JPEG to filename. A Nothing image fails at
    ''' image.Width.
    ''' </summary>
    Public Sub SaveImage(filename As String, image As Image)

        Dim path As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, filename & ".jpg")
        Dim bmp As New Bitmap(image.Width, image.Height)
        Dim graphic As Graphics = Graphics.FromImage(bmp)
        graphic.DrawImageUnscaled(image, Point.Empty)
        ' The Graphics object is released before saving, and the bitmap right after, so neither
        ' stays open.
        graphic.Dispose()

        bmp.Save(filename, System.Drawing.Imaging.ImageFormat.Jpeg)
        bmp.Dispose()

    End Sub

End Class
