' Posts a purchase waybill and manages the item grid's column layout. Irsaliyeyi_Cariye_Isle
' writes one credit line for the supplier account into TBLCARIHAR. STOK_HAREKETLERINE_ISLE writes
' one incoming stock movement per item row into TBLSTHARK, after converting each row's quantity
' and price to the stock card's first unit. Both run on the shared connection baglanti and read
' the header fields from the form, with company and user taken from FrmGiris. The column panel
' opens from the grid's corner header cell, its link labels move column names between SecilenList
' and KaldirilanList, and saving stores the chosen names as a comma-separated string in TBLKLLNC
' and applies them to the grid.
Imports System.Data.SqlClient

Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a single account movement for the whole waybill: the net total goes to the credit
    ''' side, and debit and balance are written as zero.
    ''' </summary>
    Sub Irsaliyeyi_Cariye_Isle()
        Dim Tipi As String
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(TxtCarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", Tipi)
        Dim kayitSorgusu = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim KayitIslemi As New SqlCommand(kayitSorgusu, baglanti)
        With KayitIslemi
            .Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
            .Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
            ' Format turns the picker value into text, which the DateTime parameter converts back
            ' when the command runs, so fractional seconds are dropped. The due date below uses
            ' the same value, so the movement is due on the document date.
            .Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
            ' Type code 17 matches the "17 - Alım Irsaliyesi" label that the stock movements
            ' carry.
            .Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "17"
            .Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            .Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            .Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "ALIM IRSALIYESI"
            .Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = CboxParaBirimi.Text
            .Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
            .Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
            ' The total is passed as the text box's text and is converted to Money only when the
            ' command runs.
            .Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
            .Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            ' In VB, a string compared with Nothing counts as equal when it is empty, so an empty
            ' combo text also writes blank salesperson fields.
            If CboxPlasiyer.Text = Nothing Then
                .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                ' The code comes from the combo's SelectedValue and the name from its displayed
                ' text.
                .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If
            .Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
            .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            .Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            .Parameters.Add("@Gun", SqlDbType.Int).Value = 0
            .Parameters.Add("@Adat", SqlDbType.Money).Value = 0
            .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' The record time is the moment of posting, not the document date.
            .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            .CommandType = CommandType.Text
            .ExecuteNonQuery()
        End With
    End Sub

    ''' <summary>
    ''' Writes one stock movement per usable item row. Rows with an empty stock code or name are
    ''' skipped, and a failed row does not stop the loop.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()
        Dim BirBirimFiyati As Double
        Dim birimHatasi As Boolean = False
        ' Each row has its own Try, so an exception caught below skips only that row.
        For I = 0 To DataGridKalemler.RowCount - 1
            Try
                If DataGridKalemler("Stok_Kodu", I).Value <> "" And DataGridKalemler("Stok_Adi", I).Value <> "" Then
                    ' hmiktar and brfiyat are fields shared outside this method, and they are
                    ' reset here so one row's values cannot carry into the next. A row whose unit
                    ' matches none of the card's units is written with zero quantity and price.
                    hmiktar = 0
                    brfiyat = 0
                    Dim a As Double = 0
                    If DataGridKalemler("Stok_Kodu", I).Value <> "" Then
                        Dim Link11 As New BindingSource
                        Dim Ds11 As New DataSet
                        Dim Sorgu11 As String
                        ' The stock card is loaded into DataGridView4, and its row 0 supplies the
                        ' unit names and factors used below. If the code is not found, reading row
                        ' 0 raises ArgumentOutOfRangeException, which the outer Catch turns into a
                        ' message.
                        Sorgu11 = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                        Dim Komut11 = New SqlCommand(Sorgu11, baglanti)
                        Komut11.Parameters.AddWithValue("@Stok_Kodu", CStr(DataGridKalemler("Stok_Kodu", I).Value))
                        Komut11.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                        Dim Da11 = New SqlDataAdapter(Komut11)
                        Da11.Fill(Ds11, "Ad_dsstara3")
                        Link11.DataSource = Ds11.Tables("Ad_dsstara3")
                        DataGridView4.DataSource = Link11
                        DataGridView4.Refresh()
                        Try
                            Dim miktarDegeri = DataGridKalemler("Miktar", I).Value
                            ' An empty, NULL or zero quantity is sent to the same Catch as a
                            ' division failure, before the division is tried.
                            If IsDBNull(miktarDegeri) OrElse CStr(miktarDegeri) = "" OrElse CDbl(miktarDegeri) = 0 Then
                                Throw New System.DivideByZeroException()
                            End If
                            ' Price of one entered unit. For example, NetTutar 120 with Miktar 2
                            ' gives 60.
                            BirBirimFiyati = DataGridKalemler("NetTutar", I).Value / DataGridKalemler("Miktar", I).Value
                            ' The three checks are independent Ifs, not ElseIf. If two unit names
                            ' on the card are equal, the last matching check sets the values.
                            If DataGridKalemler("Birim", I).Value = DataGridView4("Birim1", 0).Value Then
                                hmiktar = DataGridKalemler("Miktar", I).Value
                                brfiyat = (BirBirimFiyati)
                            End If
                            ' Second unit: quantity scales up and price scales down by
                            ' Birim2_Miktar. For example, 2 boxes at 60 with a factor of 12 become
                            ' 24 base units at 5.
                            If DataGridKalemler("Birim", I).Value = DataGridView4("Birim2", 0).Value Then
                                hmiktar = (DataGridView4("Birim2_Miktar", 0).Value * DataGridKalemler("Miktar", I).Value)
                                brfiyat = BirBirimFiyati / DataGridView4("Birim2_Miktar", 0).Value
                            End If
                            ' Third unit: both factors apply. With Birim2_Miktar 12 and
                            ' Birim3_Miktar 10, 1 unit priced 600 becomes 120 base units at 600 /
                            ' 10 / 12 = 5.
                            If DataGridKalemler("Birim", I).Value = DataGridView4("Birim3", 0).Value Then
                                hmiktar = (DataGridView4("Birim2_Miktar", 0).Value * DataGridView4("Birim3_Miktar", 0).Value) * DataGridKalemler("Miktar", I).Value
                                brfiyat = (BirBirimFiyati / DataGridView4("Birim3_Miktar", 0).Value) / DataGridView4("Birim2_Miktar", 0).Value
                            End If
                            ' A zero factor divides to an endless price, not an exception.
                            ' A missing (NULL) factor fails to convert instead.
                            If Double.IsInfinity(brfiyat) OrElse Double.IsNaN(brfiyat) Then Throw New System.DivideByZeroException()
                        Catch f As Exception When TypeOf f Is System.DivideByZeroException OrElse TypeOf f Is InvalidCastException
                            ' This row gets no movement; later rows are still written and the
                            ' note is reloaded after the loop.
                            MsgBox("Uyarı : " & vbCr & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                            birimHatasi = True
                            Continue For
                        End Try
                    End If

                    ' Each usable row gets its own insert, so the movements are written one by one
                    ' and earlier rows stay written if a later row fails.
                    Dim kayitSorgusu11 = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]            ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi])  VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama     ,@Plasiyer_Kodu      ,@Plasiyer_Adi       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "
                    Dim KayitIslemi11 As New SqlCommand(kayitSorgusu11, baglanti)
                    With KayitIslemi11
                        .Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Stok_Kodu", I).Value
                        .Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Stok_Adi", I).Value
                        .Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
                        .Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        .Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                        .Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "17 - Alım Irsaliyesi"
                        .Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
                        .Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
                        ' The price and quantity written are the converted base-unit values, not
                        ' the row's entered ones.
                        .Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                        ' The unit is always the card's first unit, which fits the converted
                        ' quantity.
                        .Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4("Birim1", 0).Value
                        .Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = hmiktar
                        .Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                        .Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                        .Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtirsaliyeno.Text + " Nolu Alım Irsaliyesi"
                        If CboxPlasiyer.Text = Nothing Then
                            .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                            .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                        Else
                            .Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                            .Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                        End If
                        .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        .Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Depo_Kodu", I).Value
                        .Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Depo_Adi", I).Value
                        .Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        .Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                        .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With
                End If
            Catch ex As System.ArgumentOutOfRangeException
                ' Only ArgumentOutOfRangeException is caught here. The row is skipped and the loop
                ' goes on to the next one.
                MsgBox("Uyarı : " & vbCr & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End Try
        Next
        If birimHatasi Then Irsaliye_Bul_Goster()
    End Sub

    ''' <summary>
    ''' Acts only on the corner header cell, where both indexes are -1. Each opening rebuilds both
    ''' lists from the database, so unsaved moves from an earlier opening are lost.
    ''' </summary>
    Private Sub DataGridKalemler_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim KolonSiparis As String
            ' Quotes are doubled before the values are joined into the SQL text.
            strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", KolonSiparis)
            Dim DegerlerSiparis
            ' The ListBox only gathers the grid's column names for the comparison below and is
            ' never shown.
            Dim BakLan As New ListBox()
            For SipIndex = 0 To DataGridKalemler.Columns.Count - 1
                BakLan.Items.Add(DataGridKalemler.Columns(SipIndex).Name)
            Next
            ' Split of an empty string returns one empty element, which is not listed. With nothing
            ' saved, every grid column goes to the removed list.
            DegerlerSiparis = Split(KolonSiparis, ",", -1, CompareMethod.Text)
            For i = 0 To UBound(DegerlerSiparis)
                If CStr(DegerlerSiparis(i)) <> "" Then SecilenList.Items.Add(DegerlerSiparis(i))
            Next
            ' Every grid column that is not among the saved names goes to the removed list. Saved
            ' names that no longer exist in the grid still appear in the chosen list.
            For Each x In BakLan.Items
                If Not SecilenList.Items.Contains(x) Then
                    KaldirilanList.Items.Add(x)
                End If
            Next
            ' Centers the panel on the form. For example, a form width of 1000 and a panel width
            ' of 400 give x = 300.
            Me.PanelKolon.Location = New Point(CInt((Me.Width - Me.PanelKolon.Width) / 2), CInt((Me.Height - Me.PanelKolon.Height) / 2))
            Me.PanelKolon.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected removed column to the end of the chosen list. With items but no
    ''' selection, the user is warned and nothing moves.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
                Exit Sub
            End If
            SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
            KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' The whole removed list is appended after the chosen items in its current order, then
    ''' emptied.
    ''' </summary>
    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves every chosen column back to the removed list.
    ''' </summary>
    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If Me.SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected chosen column back to the removed list, with the same warning when
    ''' nothing is selected.
    ''' </summary>
    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If Me.SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
                Exit Sub
            End If
            KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
            SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Saves the chosen columns in list order and applies them: the listed names are shown and the
    ''' others hidden. An empty list saves an empty string.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim secilenler As String
        If Me.SecilenList.Items.Count > 0 Then
            ' Each item is appended, so the saved order is the order of the list. For example,
            ' A, B, C builds "A,B,C," and the trailing comma is then cut to give "A,B,C".
            For SecilenIndex = 0 To Me.SecilenList.Items.Count - 1
                secilenler = secilenler & SecilenList.Items(SecilenIndex).ToString & ","
            Next
            secilenler = secilenler.Remove(Len(secilenler) - 1, 1)
        Else
            secilenler = ""
        End If
        ' Visibility is set for each name in cols, so only columns listed there are changed.
        For Each x In cols.Items
            If Not SecilenList.Items.Contains(x) Then
                DataGridKalemler.Columns.Item(x.ToString).Visible = False
            Else
                DataGridKalemler.Columns.Item(x.ToString).Visible = True
            End If
        Next
        DataGridKalemler.ClearSelection()
        ' Runs after the loop, so this column stays hidden even when it is chosen.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' The column string is written with its quotes doubled, for the logged-in user and
        ' company.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [IrsaliyeAlanlari] = '" & Replace(secilenler, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        Me.PanelKolon.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the panel without saving. The next opening reloads the saved layout.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick
    End Sub

    ''' <summary>
    ''' Draws an information icon near the grid's top-left corner on every repaint.
    ''' </summary>
    Private Sub DataGridKalemler_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        e.Graphics.DrawIcon(System.Drawing.SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub
End Class
