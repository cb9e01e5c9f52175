' Handles a return waybill form's carrier details, its postings to the account and stock movement
' tables, and the per-user column layout of the item grid. Button19 opens FrmCariListe tagged for
' the carrier section, while TasiyiciBilgileriSorgula fills the carrier textboxes and the
' class-level tasiyici_ fields from TBLCARI. Irsaliyeyi_Cariye_Isle writes one TBLCARIHAR row for
' the whole document, and STOK_HAREKETLERINE_ISLE writes one TBLSTHARK row per item. Both share
' the Baglanti connection, which must be open for their direct ExecuteNonQuery calls. Column
' visibility is kept as a comma-separated list in TBLKLLNC.IrsaliyeAlanlari: a click on the grid's
' top-left header cell loads it into two list boxes, the link labels move names between them, and
' BtnKolonKaydet applies and stores it.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reuses FrmCariListe's default instance as a child of the same MDI parent. TextBox6 gets a
    ''' fixed text naming this form and its carrier section before Temizle and Show run. The search
    ''' box then gets focus with its text selected, so typing replaces it.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Iade Irsaliyesi - TasiyiciBilgileri"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()

    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ' All four carrier fields are checked after trimming, so whitespace-only input counts as
        ' empty. On success the button image changes to the truck icon as a visible mark that the
        ' data is complete; on failure only a warning is shown.
        If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
            MsgBox("Uyarı : " + vbCr + "Lütfen Taşıyıcı Araç Bilgilerini Eksiksiz Doldurunuz" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Irsaliye\Verilen Iade Irsaliyesi", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxHelp, "© Vega Soft")

        Else
            BtnAracBilgileri.Image = My.Resources.Resources.truck__2_
        End If


        ' The panel closes in both branches, so missing carrier data is warned about but not held
        ' back here.
        Panel4.Visible = False
    End Sub

    Sub TasiyiciBilgileriSorgula(ByVal vkntckn As String)

        ' Rows are filtered by the current company. A row matches when TC_Kimlik_No or
        ' Vergi_Kimlik_No equals the given number, or both joined do. When several rows match, each
        ' one overwrites the fields and the last row read wins. No match leaves the previous values.
        Using komut As New SqlCommand("Select * From TBLCARI WHERE (@vkntckn IN (TC_Kimlik_No + Vergi_Kimlik_No, NULLIF(TC_Kimlik_No, ''), NULLIF(Vergi_Kimlik_No, '')) ) AND Sirket_Kodu=@Sirket_Kodu", Baglanti)
            ' Nothing becomes an empty string. An empty number still matches rows whose two
            ' numbers are both empty, through the joined form in the IN list.
            komut.Parameters.AddWithValue("@vkntckn", If(vkntckn, ""))
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' ExecuteReader needs Baglanti already open. The Using closes the reader before later
            ' commands reuse the connection.
            Using oku As SqlDataReader = komut.ExecuteReader
                If oku.HasRows = True Then

                    Do While oku.Read

                        ' Sahis_Sirketi is compared as text, so a true bit reads "True". Such rows
                        ' use TC_Kimlik_No and Ad plus Soyad; the others use Vergi_Kimlik_No and
                        ' Cari_Adi.
                        If oku("Sahis_Sirketi").ToString = "True" Then
                            tasiyici_vkntckn = oku("TC_Kimlik_No").ToString
                            tasiyici_adsoyad = oku("Ad").ToString & " " & oku("Soyad").ToString
                        Else
                            tasiyici_vkntckn = oku("Vergi_Kimlik_No").ToString
                            tasiyici_adsoyad = oku("Cari_Adi").ToString
                        End If

                        ' Only the number and title reach textboxes. Tax office, address and
                        ' contact data stay in the class-level tasiyici_ fields for other code of
                        ' the form.
                        TxtTasiyiciVKNTCKN.Text = tasiyici_vkntckn
                        TxtTasiyiciUnvan.Text = tasiyici_adsoyad
                        tasiyici_vergidairesi = oku("Vergi_Dairesi").ToString
                        tasiyici_adres = oku("Adres").ToString
                        tasiyici_ilce = oku("Ilce").ToString
                        tasiyici_il = oku("Il").ToString
                        tasiyici_ulke = oku("Ulke").ToString
                        tasiyici_fax = oku("Fax").ToString
                        tasiyici_telefon = oku("Telefon1").ToString
                        tasiyici_mail = oku("E_Posta").ToString
                        tasiyici_website = oku("Web_Sayfa").ToString
                        tasiyici_postakodu = oku("Posta_Kodu").ToString
                    Loop

                End If
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Posts the document's single account movement, one row per call, so calling it twice posts
    ''' twice.
    ''' </summary>
    Sub Irsaliyeyi_Cariye_Isle()
        Dim cari_tipi As String
        Using komutTip As New SqlCommand("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_kod AND Sirket_Kodu=@Sirket_Kodu", Baglanti)
            komutTip.Parameters.AddWithValue("@Cari_kod", txtcarikod.Text)
            komutTip.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' Runs through KomutCalistir, so this lookup works whether Baglanti is open or closed.
            ' A missing account or a NULL type gives "".
            Dim sonuc As Object = KomutCalistir(komutTip, True)
            cari_tipi = If(sonuc Is Nothing OrElse IsDBNull(sonuc), "", sonuc.ToString)
        End Using

        Dim SorguCari As String = "INSERT INTO [TBLCARIHAR] (" & "[Cari_Kod]," & "[Cari_Adi]," & "[Tarih]," & "[Tip]," &
            "[IslemNo]," & "[Fis_No]," & "[Aciklama]," & "[Doviz_Turu]," & "[Vade_Tarihi]," & "[Borc_Bakiye]," & "[Alacak_Bakiye]," &
            "[Bakiye]," & "[Plasiyer_Kodu]," & "[Plasiyer_Adi]," & "[TIG_Kodu]," & "[Sirket_Kodu]," & "[F]," & "[Gun]," & "[Adat]," &
            "[Kullanici]," & "[KayitTarihi]) VALUES (" & "@Cari_Kod," & "@Cari_Adi," & "@Tarih," & "@Tip," & "@IslemNo," & "@Fis_No," &
            "@Aciklama," & "@Doviz_Turu," & "@Vade_Tarihi," & "@Borc_Bakiye," & "@Alacak_Bakiye," & "@Bakiye," & "@Plasiyer_Kodu," &
            "@Plasiyer_Adi," & "@TIG_Kodu," & "@Sirket_Kodu," & "@F," & "@Gun," & "@Adat," & "@Kullanici," & "@KayitTarihi)"

        ' Unlike the lookup above, this command calls ExecuteNonQuery directly, so Baglanti must
        ' already be open when the method is called.
        Dim komut As New SqlCommand(SorguCari, Baglanti)

        With komut
            .Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            .Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            ' Tarih and Vade_Tarihi both come from DtDTarih, so the due date equals the document
            ' date. The formatted string is converted to DateTime by the parameter.
            .Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
            ' Uses the same code 23 as Islem in STOK_HAREKETLERINE_ISLE, which ties both movements
            ' to this document type.
            .Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "23"
            .Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            .Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            .Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "VERILEN IADE IRSALIYESI"
            .Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = CboxParaBirimi.Text
            .Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")

            ' cari tipine göre hareket bilgisi gir
            If cari_tipi = "Alıcı" Or cari_tipi = "Kefil" Then
                ' The net total text is converted to Money only when the command runs, so text
                ' that isn't a number makes the insert fail at ExecuteNonQuery. Both branches book
                ' the amount as debit, with zero credit and zero balance.
                .Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                .Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                .Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            Else
                ' Satıcı, Diger and any other type, an empty one included.
                .Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                .Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                .Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

            ' Empty combo text equals Nothing in VB string comparison, so no salesperson gives an
            ' empty code and name. Otherwise the code comes from SelectedValue, which follows the
            ' combo's ValueMember binding.
            If CboxPlasiyer.Text = Nothing Then
                .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If

            .Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text

            .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

            ' F, Gun and Adat are always written as zero here.
            .Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            .Parameters.Add("@Gun", SqlDbType.Int).Value = 0
            .Parameters.Add("@Adat", SqlDbType.Money).Value = 0

            .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi is the machine clock at insert time, separate from the document date.
            .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            .CommandType = CommandType.Text
            .ExecuteNonQuery()
        End With
    End Sub

    ''' <summary>
    ''' For each item row, converts the quantity and prices to the stock card's first unit and
    ''' inserts one outgoing TBLSTHARK row. hmiktar and brfiyat are form-level fields that are reset
    ''' per row, while bfiyati is local.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()

        Dim say As Integer
        Dim brt As Double
        Dim bfiyati As Double
        Dim birimHatasi As Boolean = False

        For say = 0 To DataGridKalemler.RowCount - 1
            Try
                ' Rows with an empty code or name are skipped. Under late binding Nothing compares
                ' equal to "", so a blank row is skipped too.
                If DataGridKalemler("Stok_Kodu", say).Value <> "" And DataGridKalemler("Stok_Adi", say).Value <> "" Then

                    hmiktar = 0
                    brfiyat = 0
                    bfiyati = 0

                    Try
                        If DataGridKalemler("Stok_Kodu", say).Value <> "" Then

                            Dim bs3 As New BindingSource
                            Dim ds3 As New DataSet
                            Dim sorgu3 As String = Nothing
                            sorgu3 = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                            Dim cmd3 As New SqlCommand(sorgu3, Baglanti)
                            cmd3.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler("Stok_Kodu", say).Value.ToString)
                            cmd3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                            Dim da3 As New SqlDataAdapter(cmd3)
                            ' Fill opens and closes the connection itself if it is closed. The
                            ' matches are bound to DataGridView4, and row 0 of that grid is read
                            ' below as the stock card.
                            da3.Fill(ds3, "Ad_dsstara3")

                            bs3.DataSource = ds3.Tables("Ad_dsstara3")
                            DataGridView4.DataSource = bs3
                            DataGridView4.Refresh()

                            ' brt is the price of one unit as entered: the net amount divided by
                            ' the quantity.
                            brt = DataGridKalemler("NetTutar", say).Value / DataGridKalemler("Miktar", say).Value
                            Try
                                ' Birim1 is the base unit, Birim2 holds Birim2_Miktar base units,
                                ' and Birim3 holds Birim3_Miktar of Birim2. Example: 2 of Birim3
                                ' with Birim2_Miktar 12, Birim3_Miktar 10 and NetTutar 480 give
                                ' brt 240, hmiktar 12×10×2=240 and brfiyat (240/10)/12=2.
                                If DataGridKalemler("Birim", say).Value = DataGridView4("Birim1", 0).Value Then
                                    hmiktar = DataGridKalemler("Miktar", say).Value
                                    brfiyat = brt
                                    bfiyati = DataGridView4("Alis_Fiyati1", 0).Value
                                End If
                                ' The three checks are separate Ifs, so if the entered unit equals
                                ' more than one stock unit, the last match wins. With no match,
                                ' the quantity and prices stay zero and the row is still inserted.
                                If DataGridKalemler("Birim", say).Value = DataGridView4("Birim2", 0).Value Then
                                    hmiktar = DataGridView4("Birim2_Miktar", 0).Value * DataGridKalemler("Miktar", say).Value
                                    brfiyat = brt / DataGridView4("Birim2_Miktar", 0).Value
                                    bfiyati = DataGridView4("Alis_Fiyati1", 0).Value / DataGridView4("Birim2_Miktar", 0).Value
                                End If
                                If DataGridKalemler("Birim", say).Value = DataGridView4("Birim3", 0).Value Then
                                    hmiktar = DataGridView4("Birim2_Miktar", 0).Value * DataGridView4("Birim3_Miktar", 0).Value * DataGridKalemler("Miktar", say).Value
                                    brfiyat = (brt / DataGridView4("Birim3_Miktar", 0).Value) / DataGridView4("Birim2_Miktar", 0).Value
                                    bfiyati = (DataGridView4("Alis_Fiyati1", 0).Value / DataGridView4("Birim3_Miktar", 0).Value) / DataGridView4("Birim2_Miktar", 0).Value
                                End If
                                ' A zero factor (or quantity) divides to an endless price, not an exception.
                                ' A missing (NULL) factor fails to convert instead.
                                If Double.IsInfinity(brfiyat) OrElse Double.IsNaN(brfiyat) Then Throw New DivideByZeroException()

                            Catch myexp As Exception When TypeOf myexp Is DivideByZeroException OrElse TypeOf myexp Is InvalidCastException
                                MsgBox("Uyarı : " + vbCr + "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Vega Soft")
                                ' The row is skipped without an insert, and the loop goes on with
                                ' the next row.
                                birimHatasi = True
                                Continue For
                            End Try

                        End If

                    Catch ex As ArgumentOutOfRangeException
                    End Try

                    ' An ArgumentOutOfRangeException from the lookup or the unit reads was
                    ' swallowed just above. The insert therefore still runs with whatever quantity
                    ' and prices were set, or zero if none were.
                    Dim Sorgu As String = "INSERT INTO [TBLSTHARK] " &
                        "       ([Stok_Kodu]" &
                        "       ,[Stok_Adi] " &
                        "       ,[Tarih] " &
                        "       ,[IslemNo] " &
                        "       ,[Fis_No] " &
                        "       ,[Islem] " &
                        "       ,[Cari_Kodu] " &
                        "       ,[Cari_Adi] " &
                        "       ,[Fiyat] " &
                        "       ,[Birim] " &
                        "       ,[Giris_Miktari]" &
                        "        ,[Cikis_Miktari]" &
                        "       ,[Bakiye] " &
                        "       ,[Aciklama]" &
                        "       ,[Sirket_Kodu] " &
                        "        ,[Depo_Kodu] " &
                        "       ,[Depo_Adi] " &
                        "       ,[F] " &
                        "       ,[Alis_Fiyat] " &
                        "       ,[Kullanici]" &
                        "       ,[KayitTarihi])" &
                        " VALUES " &
                        " (@Stok_Kodu" &
                        " ,@Stok_Adi " &
                        " ,@Tarih" &
                        " ,@IslemNo" &
                        " ,@Fis_No" &
                        " ,@Islem" &
                        " ,@Cari_Kodu" &
                        " ,@Cari_Adi" &
                        " ,@Fiyat" &
                        " ,@Birim" &
                        " ,@Giris_Miktari" &
                        " ,@Cikis_Miktari" &
                        " ,@Bakiye" &
                        " ,@Aciklama" &
                        " ,@Sirket_Kodu" &
                        " ,@Depo_Kodu" &
                        " ,@Depo_Adi" &
                        " ,@F" &
                        " ,@Alis_Fiyat" &
                        " ,@Kullanici" &
                        " ,@KayitTarihi" &
                        " ) "

                    Dim komut As New SqlCommand(Sorgu, Baglanti)

                    With komut
                        .Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Stok_Kodu", say).Value
                        .Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Stok_Adi", say).Value
                        .Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
                        .Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        .Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                        .Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "23 - Verilen Iade Irsaliyesi"
                        .Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                        .Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                        .Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                        ' Birim is always the base unit name. This matches Cikis_Miktari, which is
                        ' in base units after conversion.
                        .Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4("Birim1", 0).Value
                        ' The goods leave stock, so the quantity goes to Cikis_Miktari while
                        ' Giris_Miktari and Bakiye stay zero.
                        .Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                        .Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar
                        .Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                        .Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtirsaliyeno.Text + " Nolu Verilen Iade Irsaliyesi"
                        .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        .Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Depo_Kodu", say).Value
                        .Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Depo_Adi", say).Value
                        .Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        .Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = bfiyati
                        .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With


                End If
            Catch ex As ArgumentOutOfRangeException
                ' This catch covers the whole row, so a failure here drops that row's insert and
                ' the loop continues with the next row.
                MsgBox("Uyarı : " + vbCr + "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Irsaliye\Verilen Iade Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Vega Soft")
            End Try

        Next
        ' Runs once after the loop, however many rows failed the unit conversion.
        If birimHatasi Then Irsaliye_Bul_Goster()

    End Sub

    Private Sub DataGridKalemler_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint

        ' Draws a 16×16 information icon near the grid's top-left corner on each paint. A
        ' mouse-down on the corner header cell (column -1, row -1) opens the column panel in
        ' DataGridKalemler_CellMouseDown.
        e.Graphics.DrawIcon(SystemIcons.Information, New Drawing.Rectangle(10, 5, 16, 16))
    End Sub

    ''' <summary>
    ''' KaldirilanList holds the hidden column names and SecilenList the shown ones. This handler
    ''' moves the selected name across as a string.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked

        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked

        If KaldirilanList.Items.Count > 0 Then
            ' Moves every hidden name at once, keeping their order; the source list is cleared
            ' only after the copy.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If

    End Sub

    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked

        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim kolonlar As String
        Dim i As Integer
        ' With no shown names, kolonlar becomes "" and every column in cols is hidden below.
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1
                ' Each name is put after the previous ones, so A, B, C becomes "A,B,C," and the
                ' trailing comma is cut below. The stored order is the order of the list.
                kolonlar = kolonlar & SecilenList.Items(i).ToString & ","
            Next
            ' Count > 0 guarantees at least one trailing comma to cut.
            kolonlar = kolonlar.Remove(Len(kolonlar) - 1, 1)
        Else
            kolonlar = ""
        End If

        ' This cols is a form member, not the local ListBox of the same name in
        ' DataGridKalemler_CellMouseDown. Each of its names must be a column of DataGridKalemler,
        ' or the Columns lookup fails.
        For Each item In cols.Items
            If SecilenList.Items.Contains(item) = False Then
                DataGridKalemler.Columns(item.ToString).Visible = False
            Else
                DataGridKalemler.Columns(item.ToString).Visible = True
            End If

        Next
        DataGridKalemler.ClearSelection()
        ' Birim_Fiyat is hidden after the loop, whatever the selection.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' The list is stored per user and company. Visibility is already applied to the grid
        ' before this save runs.
        Using komutKolon As New SqlCommand("UPDATE [TBLKLLNC] SET [IrsaliyeAlanlari] = @IrsaliyeAlanlari WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", Baglanti)
            komutKolon.Parameters.AddWithValue("@IrsaliyeAlanlari", kolonlar)
            komutKolon.Parameters.AddWithValue("@Kullanici_kodu", FrmGiris.KullaniciKodu)
            komutKolon.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            KomutCalistir(komutKolon, False)
        End Using

        PanelKolon.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the connection only when it was closed, and closes it in Finally only in that case, so
    ''' a caller's open connection stays open even on error. With skaler set it returns the first
    ''' column of the first row (Nothing if no rows); otherwise it returns the affected row count.
    ''' </summary>
    Private Function KomutCalistir(komut As SqlCommand, skaler As Boolean) As Object
        Dim acildi As Boolean = komut.Connection.State = ConnectionState.Closed
        If acildi Then komut.Connection.Open()
        Try
            If skaler Then Return komut.ExecuteScalar()
            Return komut.ExecuteNonQuery()
        Finally
            If acildi Then komut.Connection.Close()
        End Try
    End Function

    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one empty row at the current row's index, which pushes the current row down.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub txtirsaliyeno_TextChanged(sender As Object, e As EventArgs) Handles txtirsaliyeno.TextChanged

    End Sub

    Private Sub DataGridKalemler_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        ' Both indexes at -1 means the top-left corner header cell; clicks on other headers or
        ' cells do nothing here.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then

            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim columns As String
            Using komutAlan As New SqlCommand("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", Baglanti)
                komutAlan.Parameters.AddWithValue("@Kullanici_kodu", FrmGiris.KullaniciKodu)
                komutAlan.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim sonuc As Object = KomutCalistir(komutAlan, True)
                ' A missing user row or a NULL value gives "", so every column lands in
                ' KaldirilanList.
                columns = If(sonuc Is Nothing OrElse IsDBNull(sonuc), "", sonuc.ToString)
            End Using
            ' Holds the grid's column names in grid order. It is used only to find which names are
            ' not in the saved list.
            Dim cols As New ListBox
            Dim i As Integer
            Dim k
            For i = 0 To DataGridKalemler.Columns.Count - 1
                cols.Items.Add(DataGridKalemler.Columns(i).Name)

            Next
            ' An empty setting yields one empty entry, which is skipped.
            k = Split(columns, ",", -1, CompareMethod.Text)
            For i = 0 To UBound(k)
                ' Saved names go into SecilenList in their stored order, including names that are
                ' no longer among the grid's columns.
                If CStr(k(i)) <> "" Then SecilenList.Items.Add(k(i))
            Next

            For Each item As Object In cols.Items
                If SecilenList.Items.Contains(item) = False Then
                    KaldirilanList.Items.Add(item)
                End If
            Next
            ' Centres the panel on the form. Example: a form width of 1000 and a panel width of
            ' 400 give x 300. The division result is converted to Integer for Point.
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub
End Class
