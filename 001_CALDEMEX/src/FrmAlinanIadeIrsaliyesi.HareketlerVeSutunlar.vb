' Saves a received return delivery note and manages which item grid columns are visible.
' Irsaliyeyi_Cariye_Isle inserts one current-account movement for the whole note.
' STOK_HAREKETLERINE_ISLE walks DataGridKalemler, loads each line's stock unit setup into
' DataGridView4, converts the line to the base unit and inserts one stock movement per line. Both
' run their commands on the shared connection baglanti without opening it, so it must already be
' open when they are called. The column handlers move names between SecilenList and KaldirilanList
' on PanelKolon. The panel opens from the grid's corner header, and the save button applies the
' choice and stores it for this user and company.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one TBLCARIHAR row of type "22" for the note. The net total goes in as credit, while
    ''' debit and balance are zero, and both the date and the due date come from DtDTarih.
    ''' </summary>
    Sub Irsaliyeyi_Cariye_Isle()
        Dim CariTip As String
        ' Single quotes in the codes are doubled so they stay inside the SQL string literals.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(TxtCarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", CariTip)
        Dim CariSorgu As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim CariHarEkle As New SqlCommand(CariSorgu, baglanti)
        CariHarEkle.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
        CariHarEkle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
        ' The date is formatted to whole seconds as text, and the DateTime parameter converts it
        ' back when the command runs, so fractions of a second are dropped.
        CariHarEkle.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
        CariHarEkle.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "22"
        CariHarEkle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        CariHarEkle.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
        CariHarEkle.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "ALINAN IADE IRSALIYESI"
        CariHarEkle.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = CboxParaBirimi.Text
        CariHarEkle.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
        CariHarEkle.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
        ' The text is converted to Money only when the command executes, so it must parse as a
        ' number by then.
        CariHarEkle.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
        CariHarEkle.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        ' In Visual Basic, a string equals Nothing when it is empty too, so a blank salesperson
        ' box writes empty code and name.
        If CboxPlasiyer.Text = Nothing Then
            CariHarEkle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            CariHarEkle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            CariHarEkle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            CariHarEkle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        CariHarEkle.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        CariHarEkle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        CariHarEkle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        CariHarEkle.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        CariHarEkle.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        CariHarEkle.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        CariHarEkle.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        CariHarEkle.CommandType = CommandType.Text
        CariHarEkle.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Writes a stock movement for each item line, with quantity and price converted to the stock's
    ''' first unit. hmiktar and brfiyat are fields declared outside this method and are reset for
    ''' every row, so no value carries over from the previous line.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()
        Dim BirimFiyat As Double
        Dim birimHatasi As Boolean = False
        For i = 0 To DataGridKalemler.RowCount - 1
            Try
                ' Only lines with both a stock code and a stock name are written. Rows that fail
                ' this test are skipped silently.
                If DataGridKalemler("Stok_Kodu", i).Value <> "" And DataGridKalemler("Stok_Adi", i).Value <> "" Then
                    hmiktar = 0
                    brfiyat = 0
                    Dim eskistok As Double = 0
                    If DataGridKalemler("Stok_Kodu", i).Value <> "" Then
                        Dim BSstara3 As New BindingSource
                        Dim DSstara3 As New DataSet
                        Dim VSstara3 As String = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                        Dim CSstara3 As New SqlCommand(VSstara3, baglanti)
                        CSstara3.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler("Stok_Kodu", i).Value)
                        CSstara3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                        Dim YSstara3 As New SqlDataAdapter(CSstara3)
                        ' The matching TBLSTOK row is bound to DataGridView4, and the code below
                        ' reads it at row index 0. If no stock row matches, that read throws
                        ' ArgumentOutOfRangeException. The inner catch does not take it, so it
                        ' reaches the outer catch and the line is skipped.
                        YSstara3.Fill(DSstara3, "Ad_dsstara3")
                        BSstara3.DataSource = DSstara3.Tables("Ad_dsstara3")
                        DataGridView4.DataSource = BSstara3
                        DataGridView4.Refresh()
                        ' This is the price per entered unit. Example: a net total of 120 for a
                        ' quantity of 10 gives 12. A zero quantity gives an infinite or NaN
                        ' result, and the check below turns that into the unit warning.
                        BirimFiyat = DataGridKalemler("NetTutar", i).Value / DataGridKalemler("Miktar", i).Value
                        Try
                            ' Birim2_Miktar is the number of first units in one second unit, and
                            ' Birim3_Miktar is the number of second units in one third unit. The
                            ' checks run in order, so if a name appears in more than one unit
                            ' column, the last match wins. If no unit matches, the line is still
                            ' written with zero quantity and price.
                            If DataGridKalemler("Birim", i).Value = DataGridView4("Birim1", 0).Value Then
                                hmiktar = DataGridKalemler("Miktar", i).Value
                                brfiyat = BirimFiyat
                            End If
                            If DataGridKalemler("Birim", i).Value = DataGridView4("Birim2", 0).Value Then
                                hmiktar = DataGridView4("Birim2_Miktar", 0).Value * DataGridKalemler("Miktar", i).Value
                                brfiyat = BirimFiyat / DataGridView4("Birim2_Miktar", 0).Value
                            End If
                            If DataGridKalemler("Birim", i).Value = DataGridView4("Birim3", 0).Value Then
                                ' Example: with 12 pieces per box and 40 boxes per pallet, 2
                                ' pallets costing 960 in total give BirimFiyat 480. The quantity
                                ' becomes 12*40*2 = 960 pieces, and the price below becomes
                                ' 480/40/12 = 1 per piece.
                                hmiktar = DataGridView4("Birim2_Miktar", 0).Value * DataGridView4("Birim3_Miktar", 0).Value * DataGridKalemler("Miktar", i).Value
                                brfiyat = BirimFiyat / DataGridView4("Birim3_Miktar", 0).Value / DataGridView4("Birim2_Miktar", 0).Value
                            End If
                            ' A zero factor (or quantity) divides to an endless price, not an exception.
                            ' A missing (NULL) factor fails to convert instead.
                            If Double.IsInfinity(brfiyat) OrElse Double.IsNaN(brfiyat) Then Throw New DivideByZeroException()
                        Catch err As Exception When TypeOf err Is DivideByZeroException OrElse TypeOf err Is InvalidCastException
                            MsgBox("Uyarı : " & vbCr & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                            ' This row gets no movement; later rows are still written and the
                            ' note is reloaded after the loop.
                            birimHatasi = True
                            Continue For
                        End Try
                    End If
                    ' Each movement is stored in the first unit (Birim1) with the converted amount
                    ' as incoming quantity. The outgoing quantity and the balance are written as
                    ' zero.
                    Dim StokSorgu As String = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi])  VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "
                    Dim StokHarKayit As New SqlCommand(StokSorgu, baglanti)
                    StokHarKayit.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Stok_Kodu", i).Value
                    StokHarKayit.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Stok_Adi", i).Value
                    StokHarKayit.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")
                    StokHarKayit.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    StokHarKayit.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    StokHarKayit.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "22 - Alınan Iade Irsaliyesi"
                    StokHarKayit.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
                    StokHarKayit.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
                    StokHarKayit.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                    StokHarKayit.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4("Birim1", 0).Value
                    StokHarKayit.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = hmiktar
                    StokHarKayit.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                    StokHarKayit.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    StokHarKayit.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtirsaliyeno.Text & " Nolu Alınan Iade Irsaliyesi"
                    StokHarKayit.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    StokHarKayit.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Depo_Kodu", i).Value
                    StokHarKayit.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Depo_Adi", i).Value
                    StokHarKayit.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    StokHarKayit.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                    StokHarKayit.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    StokHarKayit.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now()
                    StokHarKayit.CommandType = CommandType.Text
                    StokHarKayit.ExecuteNonQuery()
                End If
            Catch err As ArgumentOutOfRangeException
                ' Only this line is lost. The loop continues with the next row.
                MsgBox("Uyarı : " & vbCr & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
            End Try
        Next
        If birimHatasi Then Irsaliye_Bul_Goster()
    End Sub
    ''' <summary>
    ''' A mouse-down on the grid's top-left corner header (both indexes -1) opens the column
    ''' settings panel. The lists are rebuilt from the saved setting each time, so unsaved moves
    ''' from an earlier visit are discarded.
    ''' </summary>
    Private Sub DataGridKalemler_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim KolonAlanlari As String
            strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & FrmGiris.KullaniciKodu & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", KolonAlanlari)
            Dim KolonBasliklari As New ListBox
            ' A temporary ListBox collects every grid column name, so the names can be checked
            ' against the selected list.
            For i = 0 To DataGridKalemler.Columns.Count - 1
                KolonBasliklari.Items.Add(DataGridKalemler.Columns(i).Name)
            Next
            Dim sonuc
            ' The saved setting is a comma-separated list of column names. Any non-empty piece that
            ' is not a grid column name still shows up in the selected list.
            sonuc = Split(KolonAlanlari, ",", -1, CompareMethod.Text)
            For i = 0 To UBound(sonuc)
                If CStr(sonuc(i)) <> "" Then SecilenList.Items.Add(sonuc(i))
            Next
            ' A grid column goes to the removed list unless an equal string is already selected.
            ' This comparison is case-sensitive, so a saved name that differs only in case leaves
            ' the column in the removed list.
            For Each c In KolonBasliklari.Items
                If Not SecilenList.Items.Contains(c) Then
                    KaldirilanList.Items.Add(c)
                End If
            Next
            ' Centers the panel inside the form.
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Moves the single highlighted field to the selected list. If no field is highlighted, the
    ''' user is asked to choose one and nothing moves.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString())
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub
    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' All items are copied across before the source list is cleared, so each name ends up
            ' in exactly one list.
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
    ''' <summary>
    ''' This is the reverse of LinkLblEkle. It moves the highlighted selected field back to the
    ''' removed list, or prompts the user if none is highlighted.
    ''' </summary>
    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString())
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the chosen columns to the grid and saves them as the comma-separated string that the
    ''' corner-header handler reads back. An empty selection saves an empty string.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim tmpset As String
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1
                ' Each item is appended, so the saved order is the order of the list. Example:
                ' A, B, C builds "A,B,C," and the trailing comma is then removed, giving "A,B,C".
                tmpset = tmpset & SecilenList.Items(i).ToString & ","
            Next
            tmpset = tmpset.Remove((Len(tmpset) - 1), 1)
        Else
            tmpset = ""
        End If
        ' Each name in cols is made visible only if it is in the selected list. Names that appear
        ' only in SecilenList are not applied here.
        For Each c In cols.Items
            If Not SecilenList.Items.Contains(c) Then
                DataGridKalemler.Columns(c.ToString()).Visible = False
            Else
                DataGridKalemler.Columns(c.ToString()).Visible = True
            End If
        Next
        DataGridKalemler.ClearSelection()
        ' Birim_Fiyat stays hidden whatever the user selected.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' The setting is stored on the TBLKLLNC row for the current user code and company code.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [IrsaliyeAlanlari] = '" & Replace(tmpset, "'", "''") & "' WHERE Kullanici_kodu='" & FrmGiris.KullaniciKodu & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        PanelKolon.Visible = False
    End Sub
    ''' <summary>
    ''' Closes the panel without saving. Because the lists are rebuilt from the stored setting on
    ''' the next open, the user's moves are discarded.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    ''' <summary>
    ''' After every repaint of the grid, draws the system information icon at a fixed 16x16 area
    ''' starting at 10,5 in grid coordinates.
    ''' </summary>
    Private Sub DataGridKalemler_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub
End Class
