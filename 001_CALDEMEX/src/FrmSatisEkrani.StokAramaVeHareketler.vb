' Fills the sales grid's last row from the stock table, then writes each grid line to the stock
' movement table. StokKoduAra looks up the stock code typed into the last row of DataGridSatis for
' the current company and loads it into DataGridView6. It then copies the barcode, quantity, name,
' unit, VAT rate, type and a price for the selected price level into that row, and calls
' OtvHesapla. It also reads the company's fixed depot into txtdepokodu and txtdepoadi, which
' STOK_HAREKETLERINE_ISLE later stores on every movement, so in this code those boxes are filled
' only after a lookup has run. STOK_HAREKETLERINE_ISLE reloads each line's item into DataGridView7
' and inserts one TBLSTHARK row per line, with the direction set by the line's Tip. Both methods
' share the connection baglanti, and ExecuteNonQuery needs it to be open.
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only on the grid's last row. teraziurunumu True means the quantity may come from the
    ''' scale box. If the lookup does not leave exactly one row in DataGridView6, the row is left as
    ''' typed and no price, depot or tax step runs.
    ''' </summary>
    Public Sub StokKoduAra(ByVal teraziurunumu As Boolean)
        Dim Ay As BindingSource = New BindingSource()
        Dim Ds As DataSet = New DataSet()
        ' TOP 1 with both keys limits the result to at most one stock row, so a match shows as
        ' RowCount 1.
        Dim strsql As String = " Select   TOP 1  *  FROM  TBLSTOK  WHERE     (dbo.TBLSTOK.Stok_Kodu =  @StokKodu) AND (dbo.TBLSTOK.Sirket_Kodu = @SirketKodu) "
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(strsql, baglanti)
        ' The stock code is read from the last grid row and passed as a parameter, not joined into
        ' the SQL text.
        cmd.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value))
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)

        ' Fill opens and closes baglanti itself when it is closed, so the lookup works in either
        ' state.
        da.Fill(Ds, "TBLSTOKStokKodu")
        Ay.DataSource = Ds.Tables("TBLSTOKStokKodu")
        DataGridView6.DataSource = Ay
        DataGridView6.Refresh()

        If DataGridView6.RowCount = 1 Then
            ' Datagridin  barkod kısmına dataview barkod bilgisiini ekliyoruz
            DataGridSatis.Item("BarkodKodu", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Barkod", 0).Value

            'terazı barkod dügmesine basıldıysa
            If teraziurunumu = False Then
                ' When the item is not a scale item, the quantity is the typed amount. CDbl throws
                ' if TextBox2 is empty or not numeric.
                DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value = CDbl(TextBox2.Text)
            Else
                ' PLU_Tipi 1 takes the weighed amount from TxtTeraziMiktar. Any other PLU type
                ' falls back to the typed amount in TextBox2.
                If DataGridView6.Item("PLU_Tipi", 0).Value = 1 Then
                    DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value = CDbl(TxtTeraziMiktar.Text)
                Else ' Plu tipi 2 kütle veya hacim ise
                    Dim TERAZI_ISLEMI_YAPILDI As Boolean = True
                    DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value = CDbl(TextBox2.Text)
                End If
            End If

            ' The code is rewritten with the stored Stok_Kodu, so the row keeps the database
            ' spelling of the code.
            DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Kodu", 0).Value


            DataGridSatis.Item("StokAdi", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Adi", 0).Value


            DataGridSatis.Item("Birim", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Fiyat_Birimi", 0).Value

            ' A fresh line starts with no discount, no ÖTV, no foreign currency amount and
            ' currency TRY.
            DataGridSatis.Item("Indirim", DataGridSatis.Rows.Count - 1).Value = 0

            DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Kdv_Oran1", 0).Value

            DataGridSatis.Item("DovizliBirimFiyat", DataGridSatis.Rows.Count - 1).Value = FormatNumber(0, 2, , , )
            DataGridSatis.Item("DovizTuru", DataGridSatis.Rows.Count - 1).Value = "TRY"

            DataGridSatis.Item("OtvTipi", DataGridSatis.Rows.Count - 1).Value = ""
            DataGridSatis.Item("Otv", DataGridSatis.Rows.Count - 1).Value = 0

            DataGridSatis.Item("DovizTutari", DataGridSatis.Rows.Count - 1).Value = 0

            DataGridSatis.Item("Tur", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Turu", 0).Value

            ' depo veritabanında  sabit olan depo kodu ve adı datagridsatis depo kısmına ekleniyor
            Dim depokontrolu As String = " - "
            ' The depot comes back as one string, code and name joined by '-', taken from the
            ' company's fixed settings row.
            Dim depoCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT TOP 1 [Depo_Kodu]+'-'+[Depo_Adi] AS Depo FROM  [TBL_HSSABIT] WHERE Sirket_Kodu=@SirketKodu", baglanti)
            depoCmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim depoTablo As DataTable = New DataTable()
            Dim depoDa As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(depoCmd)
            depoDa.Fill(depoTablo)
            ' With no settings row or a NULL value, depokontrolu keeps " - ", which splits into
            ' two single spaces.
            If depoTablo.Rows.Count > 0 AndAlso Not IsDBNull(depoTablo.Rows(0)("Depo")) Then
                depokontrolu = Convert.ToString(depoTablo.Rows(0)("Depo"))
            End If
            ' Example: "01-Merkez" splits into "01" and "Merkez", giving depot code 01 and name
            ' Merkez. "01-Ana-Depo" gives code 01 and name "Ana", since only the first two parts
            ' are read.
            Dim Parcala As Object = Split(depokontrolu, "-", -1, CompareMethod.Text)
            Dim adet As Integer = UBound(Parcala)
            ' Exit For ends the loop after its first pass, so only parts 0 and 1 are ever used.
            For sayi As Integer = 0 To adet
                Try
                    txtdepokodu.Text = Parcala(sayi)
                    ' If the string has no '-', there is no part 1; the exception is caught and
                    ' the depot name box keeps its earlier text.
                    txtdepoadi.Text = Parcala(sayi + 1)
                Catch ex As IndexOutOfRangeException
                End Try
                Exit For
            Next



            'stok- tipi satış mı iade mi bunu bilmem gerekiyor
            If TextBox13.Text = "S" Then
                ' Tip S marks a sale line; STOK_HAREKETLERINE_ISLE later writes it as an outgoing
                ' quantity.
                DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = "S"
                DataGridSatis.Item("FiyatTipi", DataGridSatis.Rows.Count - 1).Value = ToolStripLabel5.Text

                ' The price level shown in ToolStripLabel5 (F1 to F4) picks Satis_Fiyati1 to 4,
                ' rounded to 4 decimals with halves away from zero, e.g. 12.34565 becomes 12.3457.
                ' Any other label text leaves BirimFiyat unset.
                If ToolStripLabel5.Text = "F1" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati1", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F2" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati2", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F3" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati3", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F4" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati4", 0).Value), 4, MidpointRounding.AwayFromZero)

                Dim f4 As Double = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati1", 0).Value), 4, MidpointRounding.AwayFromZero)
            End If


            If TextBox13.Text = "I" Then
                DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = "I"
                DataGridSatis.Item("FiyatTipi", DataGridSatis.Rows.Count - 1).Value = ToolStripLabel5.Text

                ' The price is negated before rounding, e.g. Satis_Fiyati1 10.5 gives BirimFiyat
                ' -10.5.
                If ToolStripLabel5.Text = "F1" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(0 - DataGridView6.Item("Satis_Fiyati1", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F2" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(0 - DataGridView6.Item("Satis_Fiyati2", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F3" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(0 - DataGridView6.Item("Satis_Fiyati3", 0).Value), 4, MidpointRounding.AwayFromZero)
                If ToolStripLabel5.Text = "F4" Then DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(0 - DataGridView6.Item("Satis_Fiyati4", 0).Value), 4, MidpointRounding.AwayFromZero)

                ' Return lines are painted LimeGreen so they stand out from sale lines in the
                ' grid.
                DataGridSatis.Rows.Item(DataGridSatis.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LimeGreen
            End If

            ' fiyatbirimi keeps the stock's price unit from this lookup for use by other form
            ' code.
            fiyatbirimi = DataGridView6.Item("Fiyat_Birimi", 0).Value

            'KDV ve OTV Hesaplama yapılıyor
            Call OtvHesapla()
        End If
    End Sub

    ''' <summary>
    ''' Writes one TBLSTHARK row for each grid line with a stock code. carikod and cariadi are
    ''' stored on every movement of this receipt.
    ''' </summary>
    Public Sub STOK_HAREKETLERINE_ISLE(ByVal carikod As String, ByVal cariadi As String)

        Dim i As Integer
        For i = 0 To DataGridSatis.RowCount - 1
            'Islem hakarkete isle
            'Urun bilgisini birim cinsinden almak için  fiyat birimi gerekiyor

            Try
                Dim eskialisfiyati As Double

                If DataGridSatis.Item("StokKodu", i).Value <> "" Then

                    ' hmiktar and brfiyat are form-level fields, so they are reset for each line;
                    ' otherwise a line whose unit does not match would carry the previous line's
                    ' quantity and price.
                    hmiktar = 0
                    brfiyat = 0
                    eskialisfiyati = 0
                    Dim alisfiyati As Double = 0

                    ' If the stock no longer exists, DataGridView7 has no row and the
                    ' ArgumentOutOfRangeException is swallowed here. The same index is read again
                    ' for @Birim, where the outer handler shows a message and skips the line.
                    Try
                        If DataGridSatis.Item("StokKodu", i).Value <> "" Then

                            Dim Ay As BindingSource = New BindingSource()
                            Dim Ds As DataSet = New DataSet()
                            Dim strsql As String = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu"
                            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(strsql, baglanti)
                            cmd.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridSatis.Item("StokKodu", i).Value))
                            cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
                            ' The item is reloaded per line to get its current Fiyat_Birimi and
                            ' Alis_Fiyati1, not values cached in the sales grid.
                            da.Fill(Ds, "Ad_dsstara3")
                            Ay.DataSource = Ds.Tables("Ad_dsstara3")
                            DataGridView7.DataSource = Ay
                            DataGridView7.Refresh()

                            Try
                                ' Quantity, price and purchase price are taken only when the
                                ' line's unit equals the stock's Fiyat_Birimi, case and spaces
                                ' aside as the grid's unit check compares it. Otherwise hmiktar
                                ' and brfiyat stay at 0, and the movement is written with zero
                                ' quantity and price.
                                If StrComp(Trim(DataGridSatis.Item("Birim", i).Value), Trim(DataGridView7.Item("Fiyat_Birimi", 0).Value), CompareMethod.Text) = 0 Then
                                    ' Values are taken as stored on the line; a return line
                                    ' therefore keeps its negative BirimFiyat in @Fiyat.
                                    hmiktar = CDbl(DataGridSatis.Item("Miktar", i).Value)
                                    brfiyat = CDbl(DataGridSatis.Item("BirimFiyat", i).Value)
                                    alisfiyati = DataGridView7.Item("Alis_Fiyati1", 0).Value
                                End If
                            Catch ex As DivideByZeroException
                                ' Exit For stops the whole loop, so later lines get no movement
                                ' while lines already inserted stay written.
                                Dim a As Integer = MsgBox("Uyarı : " & Chr(13) & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                                Exit For
                            End Try
                        End If
                    Catch ex As ArgumentOutOfRangeException
                    End Try

                    'stok hareketi
                    Dim EklemeSorgulari As String = "INSERT INTO [TBLSTHARK] " &
               "       ([Stok_Kodu] " &
               "        ,[Stok_Adi] " &
               " ,[Tarih] " &
               " ,[IslemNo] " &
               " ,[Fis_No] " &
               " ,[Islem] " &
               " ,[Cari_Kodu]  " &
               "    ,[Cari_Adi] " &
               "    ,[Fiyat] " &
               " ,[Birim]" &
               "  ,[Giris_Miktari] " &
               "         ,[Cikis_Miktari]" &
               " ,[Bakiye]" &
               "  ,[Aciklama]" &
               "         ,[Sirket_Kodu] " &
               "    ,[Depo_Kodu] " &
               "    ,[Depo_Adi] " &
               "         ,[F] " &
               "    ,[Alis_Fiyat] " &
               "         ,[Kullanici] " &
               "    ,[KayitTarihi]) " &
               " VALUES" &
               "  (@Stok_Kodu " &
               " ,@Stok_Adi " &
               "  ,@Tarih " &
               " ,@IslemNo " &
               "   , @Fis_No " &
               " ,@Islem " &
               "         ,@Cari_Kodu " &
               "    ,@Cari_Adi " &
               "    ,@Fiyat " &
               " ,@Birim" &
               "  ,@Giris_Miktari " &
               "         ,@Cikis_Miktari" &
               " ,@Bakiye" &
               "  ,@Aciklama" &
               "         ,@Sirket_Kodu " &
               "    ,@Depo_Kodu " &
               "    ,@Depo_Adi " &
               "         ,@F " &
               "    ,@Alis_Fiyat " &
               "         ,@Kullanici " &
               "    ,@KayitTarihi )  "

                    ' The command text is plain INSERT with named parameters. Each line runs its
                    ' own command, and no transaction is opened here.
                    Dim UrunStokSorgusu As New SqlClient.SqlCommand(EklemeSorgulari, baglanti)

                    UrunStokSorgusu.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", i).Value
                    UrunStokSorgusu.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridSatis.Item("StokAdi", i).Value
                    ' Tarih is formatted to whole seconds, while KayitTarihi below gets the full
                    ' Now value.
                    UrunStokSorgusu.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    UrunStokSorgusu.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text

                    UrunStokSorgusu.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TextBox7.Text
                    UrunStokSorgusu.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = carikod
                    UrunStokSorgusu.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = cariadi
                    UrunStokSorgusu.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat

                    ' The stored unit is the stock's own Fiyat_Birimi from DataGridView7, not the
                    ' unit typed on the line.
                    UrunStokSorgusu.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView7.Item("Fiyat_Birimi", 0).Value

                    ' tip S ise satis belgesi, tip I ise iade belgesi
                    '                                         cikis    giris
                    ' DATAGRİDVİEW DE TİP SATIS==S ISE       1           0
                    ' DATAGRİDVİEW DE TİP IADE==I ISE        0          1

                    If DataGridSatis.Item("Tip", i).Value = "S" Then

                        ' @Islem, @Giris_Miktari and @Cikis_Miktari are added only for Tip S or I,
                        ' and the INSERT needs all three. A sale line puts hmiktar in the outgoing
                        ' column.
                        UrunStokSorgusu.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Hızlı SATIS Fişi"
                        UrunStokSorgusu.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                        UrunStokSorgusu.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar
                    End If

                    If DataGridSatis.Item("Tip", i).Value = "I" Then
                        ' A return line puts hmiktar in the incoming column and 0 in the outgoing
                        ' one.
                        UrunStokSorgusu.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Hızlı IADE Fişi"
                        UrunStokSorgusu.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = hmiktar
                        UrunStokSorgusu.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                    End If

                    ' Bakiye is written as 0 on every movement.
                    UrunStokSorgusu.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    UrunStokSorgusu.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox7.Text & " Nolu Hızlı Satıs Fişi"
                    UrunStokSorgusu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' The depot comes from the text boxes that StokKoduAra fills from the
                    ' company's fixed settings.
                    UrunStokSorgusu.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = txtdepokodu.Text
                    UrunStokSorgusu.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = txtdepoadi.Text

                    UrunStokSorgusu.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    ' alisfiyati is Alis_Fiyati1 only when the units matched; otherwise it stays
                    ' 0.
                    UrunStokSorgusu.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = alisfiyati
                    UrunStokSorgusu.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    UrunStokSorgusu.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    UrunStokSorgusu.CommandType = CommandType.Text
                    ' ExecuteNonQuery needs baglanti already open, and unlike Fill it does not
                    ' open the connection itself.
                    UrunStokSorgusu.ExecuteNonQuery
                End If
            Catch ex As ArgumentOutOfRangeException
                ' Shown for each line that throws ArgumentOutOfRangeException; the loop then goes
                ' on with the next line.
                Dim a As Integer = MsgBox("Uyarı : " & Chr(13) & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End Try
        Next
    End Sub

End Class
