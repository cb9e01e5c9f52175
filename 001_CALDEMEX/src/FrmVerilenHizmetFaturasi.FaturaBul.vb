' Loads a saved record from TBL_SGFATURA and its lines from TBL_SDFATURA into the form, keyed by
' TxtIslemNo and FrmGiris.txtsubekodu. It also lists the TBLSTHARK movements of the selected
' line's stock item on the Hareketler tab. Fatura_Bul_Goster fills the header controls, runs
' Cari_Kontrol_Yap, picks the kasa, rebuilds DataGridKalemler and then calls Satirtoplamlarial.
' Every query uses the shared connection baglanti, and the header reader stays open while the
' nested lookups and the line reader run. The other handlers open FrmCariListe in a mode set
' through its TextBox6, confirm before closing, and tint focused inputs.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens FrmCariListe inside the same MDI parent. It writes the mode text into TextBox6 and
    ''' calls Temizle before Show, so the list starts clean and knows which form asked for it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Hizmet Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Does exactly the same as Button1_Click, so both buttons open the same list in the same mode.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Hizmet Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Each GotFocus/LostFocus pair below paints the box light yellow and its caption blue while
    ''' focused, then restores white and black when focus leaves.
    ''' </summary>
    Private Sub TextBox27_GotFocus(sender As Object, e As EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Color.LightYellow
        Label25.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(sender As Object, e As EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Color.White
        Label25.ForeColor = Color.Black
    End Sub

    Private Sub TextBox28_GotFocus(sender As Object, e As EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Color.LightYellow
        Label26.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(sender As Object, e As EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Color.White
        Label26.ForeColor = Color.Black
    End Sub

    Private Sub TextBox30_GotFocus(sender As Object, e As EventArgs) Handles TextBox30.GotFocus
        TextBox30.BackColor = Color.LightYellow
        Label28.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox30_LostFocus(sender As Object, e As EventArgs) Handles TextBox30.LostFocus
        TextBox30.BackColor = Color.White
        Label28.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' These handlers keep the TextBox29 names but are wired to txtirsaliyeno and Label27.
    ''' </summary>
    Private Sub TextBox29_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox29_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus
        txtirsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Here the caption being recoloured is GroupBox10, so the whole group's text turns blue rather
    ''' than a single label.
    ''' </summary>
    Private Sub TextBox31_GotFocus(sender As Object, e As EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Runs only when the Hareketler tab is selected and DataGridKalemler.RowCount - 1 &gt; 0. For
    ''' example, RowCount 1 gives 0 &gt; 0 and nothing happens, while RowCount 2 runs. The filter
    ''' values come from the Stok_Kodu and Stok_Adi of the row holding the current cell.
    ''' </summary>
    Public Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' With RadioButton1, all movements of the item for the company are shown, newest
            ' first, excluding rows whose F is not '0'.
            If RadioButton1.Checked = True Then
                Dim bindingSource1 As New BindingSource()
                Dim dataSet1 As New DataSet()

                Dim Query As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command1 As New SqlCommand(Query, baglanti)
                command1.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                command1.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                command1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim dataAdapter1 As New SqlDataAdapter(command1)
                dataAdapter1.Fill(dataSet1, "TBLSTOKhar")
                bindingSource1.DataSource = dataSet1.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingSource1
                DataGridView12.Refresh()

                ' Widths and formats are applied after binding because the grid generates these
                ' columns from the filled table. The "N2" format shows Fiyat with two decimals,
                ' for example 12.5 as 12.50.
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170

                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If
            ' RadioButton2 adds Cari_Kodu = txtcarikod.Text, limiting the list to this account's
            ' movements. If neither radio button is checked, DataGridView12 keeps its previous
            ' contents.
            If RadioButton2.Checked = True Then
                Dim bindingSource1 As New BindingSource()
                Dim dataSet1 As New DataSet()
                Dim Query As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command1 As New SqlCommand(Query, baglanti)
                command1.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                command1.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                command1.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                command1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim dataAdapter1 As New SqlDataAdapter(command1)
                dataAdapter1.Fill(dataSet1, "TBLSTOKhar")
                bindingSource1.DataSource = dataSet1.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingSource1
                DataGridView12.Refresh()

                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170

                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any click on the tab strip reloads the movements. Hareketleri_Goster itself checks whether
    ''' the Hareketler tab is the one selected.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Closes the form only when the user answers Yes. Any other answer leaves the form and its
    ''' unsaved edits as they are.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Dim Sonuc As Integer
        Sonuc = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If Sonuc = MsgBoxResult.Yes Then Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the Kilit value of the current cari, escaping quotes by doubling them because the SQL
    ''' is built by concatenation, and leaves the result in Cari_Kilit_Durumu.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        Dim Cari_Kilit_Durumu As String
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' And Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Kilit", "", Cari_Kilit_Durumu)
        If Cari_Kilit_Durumu <> "" Then
            ' A locked cari ("Etkin") clears txtcarikod and txtcariadi and exits, so
            ' Cari_Efatura_Kontrol is skipped. When no value comes back, only a warning is shown
            ' and the check continues.
            If Cari_Kilit_Durumu = "Etkin" Then
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = "" : txtcariadi.Text = "" : Exit Sub
            End If
        Else
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Hizmet Faturası", MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
        Cari_Efatura_Kontrol()
    End Sub

    ''' <summary>
    ''' Writes a different mode text into FrmCariListe.TextBox6 and shows it without Temizle or
    ''' setting MdiParent, so earlier list contents stay.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Verilen Hizmet Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' The grid and the cari fields are cleared and the date reset before the lookup. If no header
    ''' matches, they stay empty and Label30 is set to "0".
    ''' </summary>
    Sub Fatura_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = "" : txtcariadi.Text = ""
        Dtfaturatarihi.Value = Now
        Dim Query = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim Cmd As New SqlCommand
        Cmd.Connection = baglanti
        Cmd.CommandText = Query
        Cmd.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Dr As SqlDataReader
        Dr = Cmd.ExecuteReader()
        Dim Deger As String
        If Dr.Read Then
            ' faturaprimary keeps the header's Primary_Key for use elsewhere in the class.
            faturaprimary = Dr("Primary_Key").ToString
            txtfaturano.Text = Dr("Fatura_No").ToString
            TextBox2.Text = Dr("Zaman").ToString
            TextBox8.Text = Dr("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = Dr("Otv_Muafiyet_Kodu").ToString
            CBoxSenaryo.Text = Dr("Senaryo").ToString
            ComboBox6.Text = Dr("Fatura_Tipi").ToString
            ComboEtiket.Text = Dr("Etiket").ToString
            txtETTN.Text = Dr("UUID").ToString
            ' Tarih, Irsaliye_Tarihi, Odeme_Tarihi and Tasima_Tarihi are assigned as raw column
            ' values, so those columns must hold dates for these assignments to succeed.
            Dtfaturatarihi.Value = Dr("Tarih")
            txtcarikod.Text = Dr("Cari_Kodu").ToString
            txtcariadi.Text = Dr("Cari_Adi").ToString
            txtYedieminFisNo.Text = Dr("YediEminFis_No").ToString
            CBoxGonderimTipi.Text = Dr("Gonderim_Tipi").ToString
            CboxPlasiyer.Text = Dr("Plasiyer_Adi").ToString
            TextBox27.Text = Dr("Sevk_Cari_Kodu").ToString
            TextBox28.Text = Dr("Sevk_Cari_Adi").ToString
            txtirsaliyeno.Text = Dr("Irsaliye_No").ToString
            TextBox30.Text = Dr("Irsaliye_Turu").ToString
            DtIrsaliyeTarihi.Value = Dr("Irsaliye_Tarihi")
            TextBox31.Text = Dr("Aciklama").ToString
            txtnot1.Text = Dr("Notlar1").ToString
            txtnot2.Text = Dr("Notlar2").ToString
            txtnot3.Text = Dr("Notlar3").ToString
            txtnot4.Text = Dr("Notlar4").ToString
            ' The text of Internet_Satis is converted implicitly to Boolean, so it must read as
            ' True/False.
            CheckBox2.Checked = Dr("Internet_Satis").ToString
            TextBox53.Text = Dr("Website").ToString
            ComboBox4.Text = Dr("Odeme_Yontemi").ToString
            TextBox5.Text = Dr("Odeme_Yontemi_Aciklama").ToString
            DtOdemeTarihi.Value = Dr("Odeme_Tarihi")
            DtTasimaTarihi.Value = Dr("Tasima_Tarihi")
            TextBox54.Text = Dr("Tasiyici_Unvan").ToString
            TextBox55.Text = Dr("Tasiyici_VKN_TCKN").ToString
            ' Runs after txtcarikod is loaded, so a locked cari clears the code and name just read
            ' from the header.
            Cari_Kontrol_Yap()
            ' Only disables saving for a cancelled record. Nothing here re-enables BtnKaydet for
            ' the next record loaded.
            If Dr("Iptal") = True Then BtnKaydet.Enabled = False
            ' The kasa is found in TBLKASAISL by Islem_No alone. With no match, SelectedIndex -1
            ' leaves the combo with no selection instead of keeping the previous kasa.
            strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & Replace(TxtIslemNo.Text, "'", "''") & "'", "Kasa_Kodu", "", Deger)
            If Deger <> "" Then
                CBoxKasa.SelectedValue = Deger
            Else
                CBoxKasa.SelectedIndex = -1
            End If
            Dim Query2 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim Cmd2 As New SqlCommand
            Cmd2.Connection = baglanti
            Cmd2.CommandText = Query2
            Cmd2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            Cmd2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim Dr2 As SqlDataReader
            Dr2 = Cmd2.ExecuteReader()
            ' Each line goes in at index I, which increases per read, so rows appear in
            ' Primary_Key ascending order ahead of any row already in the grid.
            Dim I As Integer = 0
            Do While Dr2.Read
                DataGridKalemler.Rows.Insert(I, 1)
                DataGridKalemler.Item("Primary", I).Value = Dr2("Primary_Key").ToString
                DataGridKalemler.Item("Tur", I).Value = Dr2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", I).Value = Dr2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", I).Value = Dr2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", I).Value = Dr2("Stok_Adi").ToString
                ' CDbl of the column text needs a numeric value, because an empty string fails to
                ' convert. Indirim and Vergi_Orani are instead defaulted to 0 when blank.
                DataGridKalemler.Item("Miktar", I).Value = CDbl(Dr2("Miktar").ToString)
                DataGridKalemler.Item("Birim", I).Value = Dr2("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", I).Value = CDbl(Dr2("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", I).Value = CDbl(Dr2("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", I).Value = Dr2("Doviz_Turu").ToString
                If Dr2("Indirim").ToString = "" Or Dr2("Indirim").ToString = Nothing Then
                    DataGridKalemler.Item("Indirim", I).Value = 0
                Else
                    DataGridKalemler.Item("Indirim", I).Value = Dr2("Indirim").ToString
                End If
                DataGridKalemler.Item("Kdv", I).Value = CInt(Dr2("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", I).Value = Dr2("Vergi_Kodu").ToString
                ' Any line carrying Vergi_Kodu "9015" overrides the Fatura_Tipi read from the
                ' header, setting ComboBox6 to TEVKIFAT.
                If Dr2("Vergi_Kodu").ToString = "9015" Then ComboBox6.Text = "TEVKIFAT"
                If Dr2("Vergi_Orani").ToString = "" Or Dr2("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", I).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", I).Value = Dr2("Vergi_Orani").ToString
                End If
                DataGridKalemler.Item("ReasonCode", I).Value = Dr2("ReasonCode").ToString
                ' Tutar is stored as text rounded to two decimals, unlike the neighbouring
                ' amounts, which are stored as Double.
                DataGridKalemler.Item("Tutar", I).Value = FormatNumber(Dr2("Tutar").ToString, 2)
                DataGridKalemler.Item("Doviz_Tutari", I).Value = CDbl(Dr2("Doviz_Tutari").ToString)
                DataGridKalemler.Item("Kdv_Tutari", I).Value = CDbl(Dr2("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", I).Value = CDbl(Dr2("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Ozel_Hareket_No", I).Value = Dr2("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", I).Value = Dr2("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", I).Value = Dr2("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", I).Value = Dr2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", I).Value = Dr2("Siparis_Tarihi")
                DataGridKalemler.Item("Odeme_Sekli", I).Value = Dr2("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", I).Value = Dr2("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", I).Value = Dr2("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", I).Value = CDbl(Dr2("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", I).Value = CDbl(Dr2("Puan_Deger").ToString)
                ' When the price includes Kdv, Birim_Fiyat2 is Birim_Fiyat * (100 + Kdv) / 100.
                ' For example, 50 with Kdv 20 gives 50 * 120 / 100 = 60. Otherwise it is the raw
                ' Birim_Fiyat text.
                If Dr2("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", I).Value = Dr2("Birim_Fiyat") * ((100 + Dr2("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", I).Value = Dr2("Birim_Fiyat").ToString
                End If
                DataGridKalemler.Item("Kdv_D_H", I).Value = Dr2("Kdv_D_H").ToString
                I += 1
            Loop
            ' The line reader is closed before Satirtoplamlarial runs on the filled grid. The
            ' header reader Dr is closed last, on both the found and not-found paths.
            Dr2.Close()
            Satirtoplamlarial()
        Else
            Label30.Text = "0"
        End If
        Dr.Close()
    End Sub

    ''' <summary>
    ''' Clicking any cell of a row whose Tur is blank sets it to "Hizmet", so new lines default to
    ''' service type.
    ''' </summary>
    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Hizmet"
        End If
    End Sub

End Class
