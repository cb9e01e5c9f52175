' Recalculates the sales invoice item grid's amounts (compounding discounts, VAT, extra tax and
' withholding) and shows the totals in the form's text boxes, then posts each stock line as an
' outgoing movement in TBLSTHARK. Both methods work on DataGridKalemler. Satirtoplamlarial writes
' NetTutar, and a discount row lowers the NetTutar of the item row above it.
' STOK_HAREKETLERINE_ISLE divides that NetTutar by Miktar to get the posted unit price, so the
' totals have to be recalculated before posting. Posting loads each stock card into DataGridView4
' and takes the unit and purchase price from its first row. It also uses the shared connection
' baglanti and the branch code and user name from FrmGiris.
Imports System.Data.SqlClient

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two passes over DataGridKalemler. The first computes each row's amount, net and VAT, and
    ''' applies each Indirim row to the last ordinary row before it. The second sums the nets, works
    ''' out extra tax or withholding per row, and fills the total boxes.
    ''' </summary>
    Sub Satirtoplamlarial()

        indirimlitutar = 0
        Dim i As Integer
        Dim NetToplam As Double = 0
        Dim Kdv_toplami As Double
        Dim Vergi_toplami As Double
        Dim Tevkifat_toplami As Double
        Dim Tevkifat_genel_toplami As Double
        Dim Indirim_toplami As Double
        Dim kdvsiz_tutar As Double
        Dim satirtutari As Double
        Dim satirindirimi As Double
        ' birikmis_indirim and sonkayit carry state from row to row: the discount already taken
        ' from the current item, and the index of that item row. Both are reset when the next
        ' ordinary row is met.
        Dim birikmis_indirim As Double
        Dim kelimetur As String
        Dim sonkayit As Integer
        Dim masraf_tutar, indirimtutar As Double

        For i = 0 To DataGridKalemler.RowCount - 1
            ' Promosyon rows and rows with an empty Tutar keep their stored values, but the second
            ' pass still adds their NetTutar into the net total.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Tutar is computed here for discount rows too, and is then overwritten below
                    ' with the discount amount.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                    kelimetur = DataGridKalemler.Item("Tur", i).Value
                    Select Case kelimetur
                        Case "Indirim"
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            indirimtutar = DataGridKalemler.Item("Indirim", i).Value
                            ' The Indirim cell is a percentage, and discounts compound on what is
                            ' left of the item. For an item of 1000, a first row of 10 gives 100
                            ' (net 900), and a next row of 5 gives (1000-100)*5/100 = 45 (net
                            ' 855).
                            satirindirimi = Math.Round((satirtutari - birikmis_indirim) * indirimtutar / 100, 2)
                            birikmis_indirim = birikmis_indirim + satirindirimi

                            DataGridKalemler.Item("Tutar", i).Value = satirindirimi
                            ' The reduced net and its VAT are written to the item row at sonkayit,
                            ' not to the discount row itself.
                            DataGridKalemler.Item("NetTutar", sonkayit).Value = Math.Round(satirtutari - birikmis_indirim, 4)
                            DataGridKalemler.Item("Kdv_Tutari", sonkayit).Value = Math.Round(DataGridKalemler.Item("NetTutar", sonkayit).Value * (DataGridKalemler.Item("Kdv", sonkayit).Value / 100), 4)
                            Indirim_toplami = Indirim_toplami + satirindirimi
                        ' Any other Tur, including Masraf, counts as a priced line and starts a
                        ' new discount chain.
                        Case Else
                            satirtutari = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            sonkayit = i
                            satirindirimi = 0
                            birikmis_indirim = 0
                            indirimtutar = 0
                    End Select

                End If
            End If
            ' Masraf rows are also added into NetToplam in the next loop; masraf_tutar is only
            ' shown on its own.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                masraf_tutar = masraf_tutar + DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next

        Tevkifat_toplami = 0
        ' This pass reads NetTutar and Kdv_Tutari as the first pass left them, on every row.
        For Vergi = 0 To DataGridKalemler.RowCount - 1
            NetToplam = NetToplam + DataGridKalemler.Item("NetTutar", Vergi).Value
            ' Indirim rows get no extra tax or withholding recalculation, but their stored
            ' Kdv_Tutari and Vergi_Tutari still add into the totals below.
            If DataGridKalemler.Item("Tur", Vergi).Value <> "Indirim" Then
                ' Code 9015 withholds Vergi_Orani percent of the row's VAT instead of adding an
                ' extra tax; for example, VAT 200 at rate 50 withholds 100. The combo is set here
                ' but never cleared by this method.
                If DataGridKalemler.Item("Vergi_Kodu", Vergi).Value = "9015" Then
                    Tevkifat_toplami = DataGridKalemler.Item("Kdv_Tutari", Vergi).Value * DataGridKalemler.Item("Vergi_Orani", Vergi).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", Vergi).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ' Other codes add an extra tax on the net amount: a net of 1000 at Vergi_Orani
                    ' 10 gives 100. The VAT sum then also takes 100*Kdv/100 on top of it.
                    kdvsiz_tutar = DataGridKalemler.Item("NetTutar", Vergi).Value * DataGridKalemler.Item("Vergi_Orani", Vergi).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", Vergi).Value = kdvsiz_tutar
                    Tevkifat_toplami = 0
                End If
                Tevkifat_genel_toplami = Tevkifat_genel_toplami + Tevkifat_toplami
            End If
            ' VAT also applies to the extra tax amount. Vergi_Tutari is read after this row's
            ' recalculation above.
            Kdv_toplami = Kdv_toplami + (DataGridKalemler.Item("Kdv_Tutari", Vergi).Value + DataGridKalemler.Item("Vergi_Tutari", Vergi).Value * DataGridKalemler.Item("Kdv", Vergi).Value / 100)
            Vergi_toplami = Vergi_toplami + DataGridKalemler.Item("Vergi_Tutari", Vergi).Value
        Next

        ' Grand total = net + extra taxes + VAT - withholding, each rounded to 2 places first.
        ' With net 1000 and VAT 200, code 9015 at 50 gives 1000+0+200-100 = 1100; a 10% extra tax
        ' instead gives 1000+100+220 = 1320.
        Dim Toplam As Double = Math.Round(NetToplam, 2) + Math.Round(Vergi_toplami, 2) + (Math.Round(Kdv_toplami, 2) + (-(Math.Round(Tevkifat_genel_toplami, 2))))

        TxtToplamKdv.Text = FormatNumber(Math.Round(Kdv_toplami, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(Indirim_toplami, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(Vergi_toplami, 2), 2)
        ' TxtNetTutar receives the grand total, while TxtToplam receives the net sum before taxes.
        TxtNetTutar.Text = FormatNumber(Math.Round(Toplam, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(NetToplam, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraf_tutar, 2), 2)
        ' Withholding is displayed as a negative amount.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-(Tevkifat_genel_toplami), 2), 2)

    End Sub

    ''' <summary>
    ''' Writes one outgoing stock movement per grid row that has both a stock code and a stock name.
    ''' Each row is inserted on its own; a row with bad unit data or a 0 quantity is skipped.
    ''' ExecuteNonQuery needs baglanti to be open already.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()

        Dim Satir_Birim_Fiyati As Double
        Dim kayitno As Integer
        Dim sirasonu As Integer
        Dim Kdvsiz_fiyat As Double
        Dim Alis_Fiyati As Double
        sirasonu = DataGridKalemler.RowCount - 1


        For kayitno = 0 To sirasonu
            Try
                If DataGridKalemler.Item("Stok_Kodu", kayitno).Value <> "" And DataGridKalemler.Item("Stok_Adi", kayitno).Value <> "" Then
                    ' hmiktar and brfiyat are form-level fields. Resetting them for each row keeps
                    ' the previous row's quantity and price out of this insert.
                    hmiktar = 0
                    brfiyat = 0
                    Kdvsiz_fiyat = 0
                    Alis_Fiyati = 0
                    Try
                        If DataGridKalemler.Item("Stok_Kodu", kayitno).Value <> "" Then
                            Dim bs3 As New BindingSource
                            Dim ds77 As New DataSet
                            Dim Sorgu4 = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                            Dim cmd77 = New SqlCommand(Sorgu4, baglanti)
                            cmd77.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", kayitno).Value
                            cmd77.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                            Dim SDA77 = New SqlDataAdapter(cmd77)
                            ' The stock card for this code and branch is shown in DataGridView4,
                            ' and its first row supplies the unit and purchase price below. If no
                            ' card is found, reading row 0 throws ArgumentOutOfRangeException.
                            SDA77.Fill(ds77, "Ad_dsstara3")
                            bs3.DataSource = ds77.Tables("Ad_dsstara3")
                            DataGridView4.DataSource = bs3
                            DataGridView4.Refresh()

                            Try
                                ' The explicit check sends a zero quantity to the
                                ' DivideByZeroException handler, so the row is reported and
                                ' skipped instead of being divided.
                                If DataGridKalemler.Item("Miktar", kayitno).Value = 0 Then Throw New DivideByZeroException()
                                ' The unit price comes from the discounted NetTutar; a net of 855
                                ' over a quantity of 10 gives 85.5.
                                Satir_Birim_Fiyati = DataGridKalemler.Item("NetTutar", kayitno).Value / DataGridKalemler.Item("Miktar", kayitno).Value
                                ' Quantity and prices are taken only when the row's unit equals
                                ' the stock card's Fiyat_Birimi. Otherwise they stay 0, and the
                                ' movement is still inserted with quantity 0 and price 0.
                                If DataGridKalemler.Item("Birim", kayitno).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value Then
                                    hmiktar = DataGridKalemler.Item("Miktar", kayitno).Value
                                    brfiyat = Satir_Birim_Fiyati
                                    Alis_Fiyati = DataGridView4.Item("Alis_Fiyati1", 0).Value
                                End If
                            Catch ex As DivideByZeroException
                                MsgBox("Uyarı : " & vbCr & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Örnek Soft")
                                ' This row gets no movement; later rows are still posted.
                                Continue For
                            End Try
                        End If
                    Catch ex As ArgumentOutOfRangeException
                    End Try

                    ' If the stock card is missing, the inner catch lets control reach this point.
                    ' Reading DataGridView4 row 0 for @Birim then throws again, and the outer
                    ' catch reports it and skips this insert.
                    Dim Sorgu_S = "INSERT INTO [TBLSTHARK] " _
                   & "       ([Stok_Kodu] " _
                   & "        ,[Stok_Adi] " _
                   & " ,[Tarih] " _
                   & " ,[IslemNo] " _
                   & " ,[Fis_No] " _
                   & "      ,[Islem] " _
                   & "       ,[Cari_Kodu] " _
                   & "        ,[Cari_Adi] " _
                   & "  ,[Fiyat] " _
                   & "      ,[Birim] " _
                   & "       ,[Giris_Miktari] " _
                   & "        ,[Cikis_Miktari] " _
                   & "       ,[Bakiye] " _
                   & "        ,[Aciklama] " _
                   & "       ,[Sirket_Kodu] " _
                   & "        ,[Depo_Kodu] " _
                   & "        ,[Depo_Adi] " _
                   & "   ,[F] " _
                   & "       ,[Alis_Fiyat] " _
                   & "        ,[Kullanici] " _
                   & "        ,[KayitTarihi]) " _
                 & " VALUES " _
                 & "     (@Stok_Kodu " _
                 & "        ,@Stok_Adi " _
                 & "  ,@Tarih" _
                 & "      ,@IslemNo" _
                 & "       ,@Fis_No" _
                 & "        ,@Islem" _
                 & "        ,@Cari_Kodu " _
                 & "        ,@Cari_Adi" _
                   & "   ,@Fiyat" _
                  & "       ,@Birim" _
                 & "        ,@Giris_Miktari " _
                 & "        ,@Cikis_Miktari" _
                 & "        ,@Bakiye" _
                 & "         ,@Aciklama" _
                 & "        ,@Sirket_Kodu " _
                 & "         ,@Depo_Kodu " _
                 & "        ,@Depo_Adi " _
                   & "       ,@F" _
                 & "         ,@Alis_Fiyat" _
                 & "         ,@Kullanici" _
                 & "         ,@KayitTarihi ) "

                    Dim cmd55 = New SqlCommand(Sorgu_S, baglanti)
                    cmd55.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", kayitno).Value
                    cmd55.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", kayitno).Value
                    cmd55.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    cmd55.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    cmd55.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    ' The constant text marks these rows as sales invoice movements. The sold
                    ' quantity goes to Cikis_Miktari, and Giris_Miktari, Bakiye and F are written
                    ' as 0.
                    cmd55.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "02 - Satıs Faturası"
                    cmd55.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    cmd55.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    cmd55.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                    ' The unit comes from the stock card, not from the invoice row.
                    cmd55.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    cmd55.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                    cmd55.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar
                    cmd55.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    cmd55.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtfaturano.Text & " Nolu Satış Faturası"
                    cmd55.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' The warehouse code is the combo's bound value, and the warehouse name is its
                    ' display text.
                    cmd55.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
                    cmd55.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
                    cmd55.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    cmd55.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = Alis_Fiyati
                    cmd55.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    ' KayitTarihi records when the movement was posted, while Tarih carries the
                    ' invoice date.
                    cmd55.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    cmd55.CommandType = CommandType.Text
                    cmd55.ExecuteNonQuery()

                End If
            Catch ex As ArgumentOutOfRangeException
                ' This handler covers a missing column or stock row for the current grid row only;
                ' the loop then continues with the next row.
                MsgBox("Uyarı : " & vbCr & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Örnek Soft")
            End Try

        Next

    End Sub


End Class
