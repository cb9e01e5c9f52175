' Drives a stock card form. Four price combo boxes show the current grid row's sales prices either
' as stored or with VAT added. YeniUrun prepares a blank card with a numbered stock code and
' switches the buttons and grid into entry mode, and the grid reloads details only outside that
' mode. Other handlers fill the scale PLU number, the sequence number and an EAN-13 barcode from
' counters in the database. Further handlers add, paste, clear, enlarge or save the product image.
' A right-click menu on the grid headers toggles columns, and their layout is written to a
' settings file.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ExcelDataReader
Imports System.IO

Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The price shown is the grid's current-row price: with "Kdv Dahil" it becomes price × (100 +
    ''' VAT rate) / 100, so 100 at rate 20 shows "120.00". Any error (no current row, a non-numeric
    ''' cell) is swallowed and leaves the box unchanged.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If DataGridStoklar.Rows.Count > 0 Then
            Try
                If ComboBox4.Text = "Kdv Dahil" Then
                    TxtSatisFiyati1.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati1", DataGridStoklar.CurrentRow.Index).Value * ((100 + DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentRow.Index).Value) / 100), 2)
                Else
                    TxtSatisFiyati1.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati1", DataGridStoklar.CurrentRow.Index).Value, 2)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same as ComboBox4 but for price 3; like every price box it uses Kdv_Oran1 as the rate.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If DataGridStoklar.Rows.Count > 0 Then
            Try
                If ComboBox6.Text = "Kdv Dahil" Then
                    TxtSatisFiyati3.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati3", DataGridStoklar.CurrentRow.Index).Value * ((100 + DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentRow.Index).Value) / 100), 2)
                Else
                    TxtSatisFiyati3.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati3", DataGridStoklar.CurrentRow.Index).Value, 2)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same conversion for price 4, again with the Kdv_Oran1 rate.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        If DataGridStoklar.Rows.Count > 0 Then
            Try
                If ComboBox7.Text = "Kdv Dahil" Then
                    TxtSatisFiyati4.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati4", DataGridStoklar.CurrentRow.Index).Value * ((100 + DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentRow.Index).Value) / 100), 2)
                Else
                    TxtSatisFiyati4.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati4", DataGridStoklar.CurrentRow.Index).Value, 2)
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same conversion for price 2, again with the Kdv_Oran1 rate.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        If DataGridStoklar.Rows.Count > 0 Then
            Try
                If ComboBox5.Text = "Kdv Dahil" Then
                    TxtSatisFiyati2.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati2", DataGridStoklar.CurrentRow.Index).Value * ((100 + DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentRow.Index).Value) / 100), 2)
                Else
                    TxtSatisFiyati2.Text = FormatNumber(DataGridStoklar.Item("Satis_Fiyati2", DataGridStoklar.CurrentRow.Index).Value, 2)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole barcode text on focus, so a scan or typed value replaces it instead of
    ''' being appended.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TxtBarkod.GotFocus
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
    End Sub
    ''' <summary>
    ''' Returns to browse mode with the grid enabled and BtnKaydet disabled, shows PictureBox1 over
    ''' the form while BackgroundWorker1 loads, and clears the shared stokkodu.
    ''' PBoxStokKoduara_Click sets stokkodu before starting the same worker. RunWorkerAsync needs
    ''' the worker to be idle.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles BtnTumUrunler.Click
        SplitContainer1.Visible = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.Visible = True
        Hizala_Temizle()
        stokkodu = Nothing
        TxtStokAdi.Clear()
        DataGridStoklar.Enabled = True
        BtnDuzelt.Enabled = True
        BtnSil.Enabled = True
        BtnKaydet.Enabled = False

        BackgroundWorker1.RunWorkerAsync()


    End Sub

    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TxtBarkod.Click
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
    End Sub

    ''' <summary>
    ''' Switches to new-card mode: save enabled, edit, delete and the grid disabled, so selection
    ''' changes won't call BilgileriGetir. The stock code is the concatenation of seri, kod1, ayrac
    ''' and kod2 as passed to Numara_Getir. That number is recorded through Numara_Kaydet right
    ''' away, before the card itself is saved.
    ''' </summary>
    Public Sub YeniUrun()
        Hizala_Temizle()
        BtnDuzelt.Enabled = False
        BtnSil.Enabled = False
        BtnKaydet.Enabled = True
        DataGridStoklar.Enabled = False
        Numara_Getir("STOK KODU", sirketkodu, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK KODU", sirketkodu)
        TxtStokKodu.Text = seri & kod1 & ayrac & kod2
        TxtStokAdi.Clear()
        ' New cards default to a VAT rate of 20 and the first unit, price and warehouse entries.
        CBoxKdv.Text = 20
        CBoxBirim.SelectedIndex = 0
        TxtStMiktar.Text = 0
        ' Emptied through SelectedIndex (blanking only its text under Mono kept the last group selected, so
        ' picking it again changed nothing); twice, as the first -1 moves the bound list back to its first group.
        CboxGrupKodu.SelectedIndex = -1
        CboxGrupKodu.SelectedIndex = -1
        CboxPluTipi.SelectedIndex = 0
        TxtAlisFiyati.Text = FormatNumber(0, 2)
        TxtSatisFiyati1.Text = FormatNumber(0, 2)
        TxtSatisFiyati2.Text = FormatNumber(0, 2)
        TxtSatisFiyati3.Text = FormatNumber(0, 2)
        TxtSatisFiyati4.Text = FormatNumber(0, 2)
        PicBoxResim.Image = Nothing
        CBoxDepo.SelectedIndex = 0
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
        TxtBarkod.Focus()
    End Sub

    ''' <summary>
    ''' Only checked in new-card mode (BtnKaydet enabled). It counts existing cards with this code
    ''' for the current company and, on a match, warns and puts focus back on the code box. Single
    ''' quotes in the code are doubled so they stay inside the SQL literal.
    ''' </summary>
    Private Sub TxtStokKodu_LostFocus(sender As Object, e As EventArgs) Handles TxtStokKodu.LostFocus

        If BtnKaydet.Enabled = True Then
            Dim Ksayi As Integer
            anadeger_al("SELECT COUNT(*) AS Ksayi FROM TBLSTOK WHERE Stok_Kodu='" & Replace(TxtStokKodu.Text, "'", "''") & "' AND  Sirket_Kodu='" & sirketkodu & "'", "Ksayi", -1, Ksayi)
            If Ksayi > 0 Then
                MsgBox("Yazdığınız Kod Daha Once Kullanılmış", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                TxtStokKodu.Focus()
            Else

            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Searches by the typed stock code: stokkodu carries the code to the background load, and the
    ''' stock name is cleared first.
    ''' </summary>
    Private Sub PBoxStokKoduara_Click(sender As Object, e As EventArgs) Handles PBoxStokKoduara.Click
        TxtStokAdi.Clear()
        stokkodu = TxtStokKodu.Text
        BackgroundWorker1.RunWorkerAsync()
        SplitContainer1.Visible = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.Visible = True
    End Sub

    ''' <summary>
    ''' Name search: stokkodu is cleared, so the load isn't tied to a code, and the name box keeps
    ''' its text.
    ''' </summary>
    Private Sub PBoxStokAdiAra_Click(sender As Object, e As EventArgs) Handles PBoxStokAdiAra.Click
        stokkodu = Nothing

        BackgroundWorker1.RunWorkerAsync()
        SplitContainer1.Visible = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.Visible = True


    End Sub

    ''' <summary>
    ''' Paints 1-based row numbers into the row header (column index -1), e.g. row index 0 shows
    ''' "1". Setting Handled stops the default header painting from drawing over the number.
    ''' </summary>
    Private Sub DataGridStoklar_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridStoklar.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso
   e.RowIndex < DataGridStoklar.Rows.Count Then
            Dim rowIdx = (e.RowIndex + 1).ToString
            Dim ortala = e.Graphics.MeasureString(rowIdx, DataGridStoklar.Font) 'metnin pikselini ölçüyor
            Dim ok = New PointF(e.CellBounds.Width - ortala.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (ortala.Height / 2))) 'metin yatayda sağa hizalanıyor, dikeyde hücrenin ortasına yerleştiriliyor
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridStoklar.Font, Brushes.Black, ok)
            e.Handled = True
        End If
    End Sub

    Private Sub TxtBarkod_TextChanged(sender As Object, e As EventArgs) Handles TxtBarkod.TextChanged

    End Sub

    ''' <summary>
    ''' Runs BilgileriGetir only in browse mode. YeniUrun enables BtnKaydet for a new card, and a
    ''' null CurrentRow (empty grid) is ignored.
    ''' </summary>
    Private Sub DataGridStoklar_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridStoklar.SelectionChanged
        If DataGridStoklar.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If BtnKaydet.Enabled = False Then
            BilgileriGetir()
        End If
    End Sub

    Private Sub RafEtiketiYazdırToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub UrunEtiketiYazdırToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Checked: proposes the next PLU number for the company, that is the highest existing PLU + 1,
    ''' or 1 when none exist, and selects the first time unit and PLU type. Unchecked: resets the
    ''' PLU to 0, clears the time unit and PLU type, and sets risk to 0.
    ''' </summary>
    Private Sub CheckTerazi_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTerazi.CheckedChanged
        If CheckTerazi.Checked = True Then
            Dim maxsayi As Integer
            anadeger_al("SELECT case when MAX(PLU_No) IS NULL  THEN 1 ELSE MAX(PLU_No)+1 END AS maxsayi FROM TBLSTOK WHERE Sirket_Kodu='" & sirketkodu & "'", "maxsayi", -1, maxsayi)
            TxtPLUNo.Text = maxsayi
            CboxZamanBirimi.SelectedIndex = 0
            CboxPluTipi.SelectedIndex = 0
        Else
            TxtPLUNo.Text = 0
            CboxZamanBirimi.SelectedIndex = -1
            CboxPluTipi.Text = ""
            TxtRisk.Text = 0

        End If
    End Sub

    Private Sub RafEtiketiTasarımToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub UrunEtiketiTasarimToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub


    ''' <summary>
    ''' Builds an EAN-13 from the 12-digit company counter Kod1. Even positions are weighted 3 and
    ''' odd positions 1, and the check digit is (10 − last digit of the sum) mod 10. For
    ''' "123456789012": 22×3 + 26 = 92, check 8, giving "1234567890128".
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles BtnBarkodHazirla.Click
        strdeger_al("SELECT Kod1 FROM TBLNO WHERE Modul='EAN13' AND Sirket_Kodu='" & sirketkodu & "'", "Kod1", "-1", EAN13)
        Dim teklerToplam As Long
        Dim tekler As Long = CLng(Mid(EAN13, 2, 1)) + CLng(Mid(EAN13, 4, 1)) + CLng(Mid(EAN13, 6, 1)) + CLng(Mid(EAN13, 8, 1)) + CLng(Mid(EAN13, 10, 1)) + CLng(Mid(EAN13, 12, 1))
        Dim ciftler As Long = CLng(Mid(EAN13, 1, 1)) + CLng(Mid(EAN13, 3, 1)) + CLng(Mid(EAN13, 5, 1)) + CLng(Mid(EAN13, 7, 1)) + CLng(Mid(EAN13, 9, 1)) + CLng(Mid(EAN13, 11, 1))
        teklerToplam = (tekler * 3) + ciftler
        Dim check As Long
        If CInt(Microsoft.VisualBasic.Right(CStr(teklerToplam), 1)) <> 0 Then
            check = 10 - CInt(Microsoft.VisualBasic.Right(CStr(teklerToplam), 1))
        Else
            check = 0
        End If
        TxtBarkod.Text = EAN13 & check
        ' Advances the counter so the next press gets the next base number. It runs on baglanti,
        ' which must already be open.
        Dim guncelle As String = "UPDATE TBLNO SET Kod1 = Kod1 + 1  WHERE Sirket_Kodu='" & sirketkodu & "' AND Modul='EAN13'"
        Dim guncellesorgu As New SqlCommand(guncelle, baglanti)
        guncellesorgu.ExecuteNonQuery()

    End Sub

    Private Sub ContextMenuGenel_Opening(sender As Object, e As CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Checked: the next sequence number for the company is MAX(Sira) + 1, or 1 when none exist.
    ''' Unchecked stores "-1".
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            Dim maxsayi As Integer
            anadeger_al("SELECT case when MAX(Sira) IS NULL  THEN 1 ELSE MAX(Sira)+1 END AS maxsayi FROM TBLSTOK WHERE Sirket_Kodu='" & sirketkodu & "'", "maxsayi", -1, maxsayi)
            txtsira.Text = maxsayi
        Else
            txtsira.Text = "-1"

        End If
    End Sub
    ''' <summary>
    ''' Sets the shared resimindex to 1 before opening the picker. JPG is the first filter, so it is
    ''' the default type.
    ''' </summary>
    Private Sub SfBtnResimEkle_Click(sender As Object, e As EventArgs) Handles SfBtnResimEkle.Click
        resimindex = 1
        OpenFileResim.Filter = "JPG Dosyaları (*.jpg)|*.jpg|PNG Dosyaları (*.png)|*.png|BMP Dosyaları (*.bmp)|*.bmp|GIF Dosyaları (*.gif)|*.gif|Tüm Dosyalar (*.*)|*.*"
        OpenFileResim.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, only the picture shown on the form is cleared.
    ''' </summary>
    Private Sub SfBtnResimSil_Click(sender As Object, e As EventArgs) Handles SfBtnResimSil.Click

        Dim sonuc As Integer = MsgBox("Resim Kaldırılacaktır. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Stok Kartı", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If sonuc = vbYes Then
            PicBoxResim.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reuses the default FrmResimGoster instance and shows the current image maximized, filling
    ''' the window.
    ''' </summary>
    Private Sub BtnResimBuyut_Click(sender As Object, e As EventArgs) Handles BtnResimBuyut.Click
        FrmResimGoster.PictureBox1.Image = PicBoxResim.Image
        FrmResimGoster.WindowState = FormWindowState.Maximized
        FrmResimGoster.PictureBox1.Dock = DockStyle.Fill
        FrmResimGoster.Show()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the clipboard actually holds an image. Otherwise the current
    ''' picture stays and a message is shown.
    ''' </summary>
    Private Sub BtnResimYapistir_Click(sender As Object, e As EventArgs) Handles BtnResimYapistir.Click

        If Clipboard.GetImage IsNot Nothing Then
            Dim sonuc As Integer = MsgBox("Resim Değiştirilecektir. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Stok Kartı", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            If sonuc = vbYes Then
                PicBoxResim.Image = Clipboard.GetImage
            End If
        Else
            MsgBox("Panoda Resim Bulunamadı")
        End If

    End Sub

    ''' <summary>
    ''' Redraws the image unscaled onto a new bitmap of the same size and saves that as JPEG to
    ''' filename, so the output is JPEG whatever the source format.
    ''' </summary>
    Sub SaveImage(filename As String, image As Image)
        Dim imagePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, filename & ".jpg")
        Dim bmp As New Bitmap(image.Width, image.Height) ' bitmap oluşturuluyor ve boyutları resmin boyutlarına ayarlanıyor
        Dim g As Graphics = Graphics.FromImage(bmp) ' bitmap üzerine çizim yapmak için Graphics nesnesi oluşturuluyor
        g.DrawImageUnscaled(image, Point.Empty) ' resim (0,0) noktasından çiziliyor
        g.Dispose() ' çiziciyi dispose ediyoruz
        bmp.Save(filename, Imaging.ImageFormat.Jpeg) ' bmp'yi kaydediyoruz
        bmp.Dispose() ' resim kaydedilince bmp'yi dispose ediyoruz
    End Sub

    ''' <summary>
    ''' Saves the picture as &lt;StartupPath&gt;\Dosya\&lt;stock code&gt;.jpg, then opens that
    ''' folder in the shell. Nothing happens when there is no image.
    ''' </summary>
    Private Sub BtnResimFarklıKaydet_Click(sender As Object, e As EventArgs) Handles BtnResimFarklıKaydet.Click
        If PicBoxResim.Image Is Nothing Then Exit Sub
        SaveImage(Application.StartupPath & "\Dosya\" & TxtStokKodu.Text & ".jpg", PicBoxResim.Image)
        Process.Start(Application.StartupPath & "\Dosya")
    End Sub


    Private Sub DataGridStoklar_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridStoklar.MouseClick


        ' Only a right-click on a column header or the top-left header cell opens the menu. The
        ' menu is rebuilt on each click, so its ticks always match the current column visibility.
        If e.Button = Windows.Forms.MouseButtons.Right And (DataGridStoklar.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridStoklar.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then

            Dim c As New ContextMenu

            ' The first entry saves the layout through TasarimKaydetToolStripMenuItem_Click.
            ' Birim_Fiyat gets no entry, so it can't be toggled from this menu.
            Dim TasarimKaydet As New MenuItem
            TasarimKaydet.Name = "TasarimKaydet"
            TasarimKaydet.Text = "Tasarım Kaydet"
            AddHandler TasarimKaydet.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            c.MenuItems.Add(TasarimKaydet)

            For Each Column As DataGridViewColumn In DataGridStoklar.Columns
                If Column.Name <> "Birim_Fiyat" Then
                    Dim m As New MenuItem
                    m.Name = Column.Name
                    m.Text = Column.HeaderText
                    m.Checked = Column.Visible 'sütunun görünürlüğüne göre kutucuk işaretleniyor veya kaldırılıyor
                    AddHandler m.Click, AddressOf Item_Click
                    c.MenuItems.Add(m)
                End If
            Next

            c.Show(DataGridStoklar, e.Location)

        Else
        End If
    End Sub

    ''' <summary>
    ''' A column item flips that column's Visible from the tick's current state and then syncs the
    ''' tick to the result.
    ''' </summary>
    Private Sub Item_Click(sender As Object, e As EventArgs)
        Dim s As Windows.Forms.MenuItem = CType(sender, MenuItem)
        Dim datas As String
        If s.Name <> "TasarimKaydet" Then
            DataGridStoklar.Columns(s.Name).Visible = Not s.Checked
            s.Checked = DataGridStoklar.Columns(s.Name).Visible
        Else
            s.Checked = False
            For i = 0 To DataGridStoklar.Columns.Count - 1 Step 1
                ' Each column is written as Name-Visible-DisplayIndex-Width, separated by commas,
                ' e.g. "Stok_Kodu-True-0-100,Stok_Adi-False-1-200", and the trailing comma is
                ' removed afterwards.
                datas &= DataGridStoklar.Columns(i).Name & "-" & DataGridStoklar.Columns(i).Visible & "-" & DataGridStoklar.Columns(i).DisplayIndex & "-" & DataGridStoklar.Columns(i).Width & ","
            Next
            datas = datas.Remove(datas.Length - 1, 1)
            ' The file is deleted first, so the append-mode write produces a file holding only the
            ' new layout.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtStKart.dat")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtStKart.dat", datas, True)


        End If

    End Sub
    Private Sub TasarimKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs) 'sanki silmiş ve tekrar yazmış gibi yaptık. Sildik ve yazıyoruz.
        ' Writes the same Name-Visible-DisplayIndex-Width list as Item_Click. With no columns, the
        ' string stays empty and Remove(-1, 1) throws.
        Dim datas As String
        For i = 0 To DataGridStoklar.Columns.Count - 1 Step 1
            datas &= DataGridStoklar.Columns(i).Name & "-" & DataGridStoklar.Columns(i).Visible & "-" & DataGridStoklar.Columns(i).DisplayIndex & "-" & DataGridStoklar.Columns(i).Width & ","
        Next
        datas = datas.Remove(datas.Length - 1, 1)
        ' The delete may fail, for example when the file doesn't exist yet. That is ignored so the
        ' write below still creates the file.
        Try
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtStKart.dat")
        Catch ex As Exception
        End Try
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtStKart.dat", datas, True)

    End Sub

End Class
