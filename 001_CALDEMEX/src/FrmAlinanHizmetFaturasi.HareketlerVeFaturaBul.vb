' Posts a purchased service invoice held in this form to the stock movement table and the account
' ledger, and reloads a saved invoice by its transaction number. It also warns when an invoice
' number is already used for the chosen account. The methods share the form's controls: the
' DataGridKalemler line grid, the header text boxes, the cash register box CBoxKasa and the
' account type box TextBox32. They also share the connection baglanti and the branch code and user
' name read from FrmGiris. Fatura_Bul_Goster fills the grid that STOK_HAREKETLERINE_ISLE later
' reads, and TekDegerAl serves every single-value lookup.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one TBLSTHARK row per grid line as an incoming quantity. The price stored on each row
    ''' is the unit price after that line's chained percentage discounts. Each row's command runs as
    ''' soon as it is built, so rows before a failing line stay written.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()

        Dim Geciciindirim As String
        Dim gecici As Double
        Dim Dizi As Object
        Dim Kaydetsql As String
        Dim SthareketEkle As SqlCommand
        For i = 0 To DataGridKalemler.RowCount - 1
            ' The discount cell may hold several percentages joined by "+". Each one applies to
            ' the price left by the one before, so the percentages compound rather than add up.
            Dizi = Split(DataGridKalemler("Indirim", i).Value, "+", , CompareMethod.Text)
            ' The discount is worked out for every row, before the row is checked for a stock code
            ' and name.
            gecici = DataGridKalemler("Birim_Fiyat", i).Value

            For n = 0 To UBound(Dizi)
                Geciciindirim = Dizi(n)

                ' An empty part, such as the one after a trailing "+" or from an empty cell (which
                ' Split turns into one empty element), counts as a zero percent discount.
                If Dizi(n) = "" Then Geciciindirim = "0"

                ' Unit price 100 with discount "10+5": 100 - 10 = 90, then 90 - 4.5 = 85.5. That
                ' is 14.5 percent in total, not 15. Each part is converted to a number here, so
                ' text that is not numeric stops the whole loop.
                gecici = gecici - ((gecici * Geciciindirim) / 100)
            Next


            ' Lines with an empty stock code or stock name produce no stock movement, though they
            ' stay in the grid.
            If DataGridKalemler("Stok_Kodu", i).Value <> "" And DataGridKalemler("Stok_Adi", i).Value <> "" Then

                Kaydetsql = "INSERT INTO [TBLSTHARK] " & _
                    "       ([Stok_Kodu] " & _
                    "        ,[Stok_Adi] " & _
                    " ,[Tarih] " & _
                    " ,[IslemNo] " & _
                    " ,[Fis_No] " & _
                    " ,[Islem] " & _
                    " ,[Cari_Kodu] " & _
                    " ,[Cari_Adi] " & _
                    " ,[Fiyat] " & _
                    " ,[Birim] " & _
                    " ,[Giris_Miktari] " & _
                    " ,[Cikis_Miktari] " & _
                    " ,[Bakiye] " & _
                    " ,[Aciklama] " & _
                    " ,[Sirket_Kodu] " & _
                    " ,[Depo_Kodu] " & _
                    " ,[Depo_Adi] " & _
                    " ,[F] " & _
                    " ,[Alis_Fiyat] " & _
                    " ,[Kullanici] " & _
                    " ,[KayitTarihi]) " & _
                    "  VALUES" & _
                " (@Stok_Kodu" & _
                "  ,@Stok_Adi" & _
                "  ,@Tarih" & _
                "  ,@IslemNo" & _
                "  ,@Fis_No" & _
                "  ,@Islem" & _
                "  ,@Cari_Kodu" & _
                "  ,@Cari_Adi" & _
                "  ,@Fiyat" & _
                "  ,@Birim" & _
                "  ,@Giris_Miktari" & _
                "  ,@Cikis_Miktari" & _
                "  ,@Bakiye" & _
                "  ,@Aciklama" & _
                "  ,@Sirket_Kodu" & _
                "  ,@Depo_Kodu" & _
                "  ,@Depo_Adi" & _
                "  ,@F" & _
                "  ,@Alis_Fiyat" & _
                "  ,@Kullanici" & _
                "  ,@KayitTarihi ) "


                ' A new command is built for every line, so parameter names never clash between
                ' rows.
                SthareketEkle = New SqlCommand(Kaydetsql, baglanti)

                If DataGridKalemler("Stok_Kodu", i).Value = Nothing Then
                    SthareketEkle.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    SthareketEkle.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Stok_Kodu", i).Value
                End If

                SthareketEkle.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Stok_Adi", i).Value
                SthareketEkle.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturatarihi.Value
                SthareketEkle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                SthareketEkle.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                SthareketEkle.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "04 - ALINAN HIZMET FATURASI"
                SthareketEkle.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                SthareketEkle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                ' Fiyat receives the discounted price from the loop above, not the grid's raw unit
                ' price, while Alis_Fiyat is always stored as 0.
                SthareketEkle.Parameters.Add("@Fiyat", SqlDbType.Money).Value = gecici
                SthareketEkle.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler("Birim", i).Value
                ' The whole line quantity is booked as incoming, with outgoing quantity and
                ' balance fixed at 0.
                SthareketEkle.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = DataGridKalemler("Miktar", i).Value
                SthareketEkle.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                SthareketEkle.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                SthareketEkle.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TxtFaturaNo.Text & " Nolu Alınan Hizmet Faturası"
                SthareketEkle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                ' A missing warehouse code or name is stored as an empty string rather than a
                ' database null.
                If DataGridKalemler("Depo_Kodu", i).Value = Nothing Then
                    SthareketEkle.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    SthareketEkle.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler("Depo_Kodu", i).Value
                End If


                If DataGridKalemler("Depo_Adi", i).Value = Nothing Then
                    SthareketEkle.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    SthareketEkle.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler("Depo_Adi", i).Value
                End If


                SthareketEkle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                SthareketEkle.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                SthareketEkle.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                SthareketEkle.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now()

                SthareketEkle.CommandType = CommandType.Text
                SthareketEkle.ExecuteNonQuery()

            End If

        Next

    End Sub

    ''' <summary>
    ''' Adds one TBLCARIHAR entry of type "04" for the invoice's net total. It first looks up the
    ''' account type and leaves it in TextBox32. Whether a cash register is selected decides whether
    ''' the entry carries only a credit or both a debit and a credit.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()

        Dim CariTipi As String
        Dim Carihareketekle As SqlCommand
        Dim Ekleycarikredi As String


        ' Returns "" when no account with this code exists in the current branch, which then falls
        ' into the Else branch below.
        CariTipi = TekDegerAl("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_kod AND Sirket_Kodu=@Sirket_Kodu", "Cari_Tipi", "", _
            New SqlParameter("@Cari_kod", SqlDbType.VarChar) With {.Value = txtcarikod.Text}, _
            New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar) With {.Value = FrmGiris.txtsubekodu.Text})
        ' TextBox32 keeps the looked-up type, so it holds the current account's type after this
        ' call.
        TextBox32.Text = CariTipi

        Ekleycarikredi = "INSERT INTO [TBLCARIHAR] " & _
              "([Cari_Kod] " & _
              ",[Cari_Adi] " & _
              ",[Tarih] " & _
              ",[Tip] " & _
              ",[IslemNo] " & _
              ",[Fis_No] " & _
              ",[Aciklama] " & _
              ",[Doviz_Turu] " & _
              ",[Vade_Tarihi] " & _
              ",[Borc_Bakiye] " & _
              ",[Alacak_Bakiye] " & _
              ",[Bakiye] " & _
              ",[Plasiyer_Kodu] " & _
              ",[Plasiyer_Adi] " & _
              ",[TIG_Kodu] " & _
              ",[Sirket_Kodu] " & _
              ",[F] " & _
              ",[Gun] " & _
              ",[Adat] " & _
              ",[Kullanici] " & _
              ",[KayitTarihi]) " & _
              "VALUES" & _
              "(@Cari_Kod" & _
              ",@Cari_Adi" & _
              ",@Tarih" & _
              ",@Tip" & _
              ",@IslemNo" & _
              ",@Fis_No" & _
              ",@Aciklama" & _
              ",@Doviz_Turu" & _
              ",@Vade_Tarihi" & _
              ",@Borc_Bakiye" & _
              ",@Alacak_Bakiye" & _
              ",@Bakiye" & _
              ",@Plasiyer_Kodu" & _
              ",@Plasiyer_Adi" & _
              ",@TIG_Kodu" & _
              ",@Sirket_Kodu" & _
              ",@F" & _
              ",@Gun" & _
              ",@Adat" & _
              ",@Kullanici" & _
              ",@KayitTarihi)"


        Carihareketekle = New SqlCommand(Ekleycarikredi, baglanti)
        Carihareketekle.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        Carihareketekle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        ' Due date is set to the invoice date itself, and day count (Gun) and Adat are posted as
        ' 0.
        Carihareketekle.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = CType(DtFaturatarihi.Value, Date)
        Carihareketekle.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "04"
        Carihareketekle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        Carihareketekle.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
        Carihareketekle.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "ALINAN HIZMET FATURASI"
        Carihareketekle.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        Carihareketekle.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = CType(DtFaturatarihi.Value, Date)

        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            ' No cash register selected: the net total goes to the credit side only, so it stays
            ' open on the account.
            If CBoxKasa.Text = "" Then
                Carihareketekle.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                ' TxtNetTutar.Text is a string that the Money parameter converts when the command
                ' runs; text that cannot be read as a number makes the execute fail.
                Carihareketekle.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            ' With a cash register selected, the same amount goes on both sides, so the entry's
            ' net effect on the account is zero.
            If CBoxKasa.Text <> "" Then
                Carihareketekle.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        Else
            ' Satıcı, Diger and any other account type, including an empty one, get the same
            ' balance parameters.
            If CBoxKasa.Text = "" Then
                Carihareketekle.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                Carihareketekle.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                Carihareketekle.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                Carihareketekle.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        End If

        ' Comparing the combo text to Nothing is true for empty text as well, so an unselected
        ' salesperson stores empty code and name.
        If CboxPlasiyer.Text = Nothing Then
            Carihareketekle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            Carihareketekle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' The code comes from the combo's SelectedValue and the name from its displayed text,
            ' so both depend on the combo's data binding.
            Carihareketekle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            Carihareketekle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        Carihareketekle.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        Carihareketekle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Carihareketekle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        Carihareketekle.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        Carihareketekle.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        Carihareketekle.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        Carihareketekle.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now()


        Carihareketekle.CommandType = CommandType.Text
        Carihareketekle.ExecuteNonQuery()

    End Sub


    ''' <summary>
    ''' Highlights the invoice number box and its label while it has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFaturaNo.GotFocus
        TxtFaturaNo.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Enter in the invoice number box reloads the invoice. The lookup uses TxtIslemNo, not the
    ''' number typed here, and the box is then overwritten with the stored number.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFaturaNo.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Clears the form and reloads one invoice, header and lines, by the transaction number in
    ''' TxtIslemNo for the current branch. The dates start at now, so they only change when a
    ''' matching header row is found.
    ''' </summary>
    Sub Fatura_Bul_Goster()

        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturatarihi.Value = Now()
        DtIrsaliyetarihi.Value = Now()
        Dim kasa As String

        ' Only rows with F equal to '0' are read, which matches the F value that this form's
        ' inserts write.
        Dim SQL As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim Komut As New SqlCommand(SQL, baglanti)

        Komut.Connection = baglanti
        Komut.CommandText = SQL
        Komut.Parameters.Add("@IslemNo", SqlDbType.VarChar).Value = TxtIslemNo.Text
        Komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
        ' The reader is opened before the Try, so the Finally below only closes a reader that was
        ' actually created.
        Dim bul As SqlDataReader = Komut.ExecuteReader
        Try

        If bul.Read Then

            ' faturaprimary keeps the header's primary key for use outside this method.
            faturaprimary = bul("Primary_Key").ToString
            TxtFaturaNo.Text = bul("Fatura_No").ToString
            TextBox2.Text = bul("Zaman").ToString
            TextBox8.Text = bul("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = bul("Otv_Muafiyet_Kodu").ToString
            ComboBox6.Text = bul("Fatura_Tipi").ToString
            CboxPlasiyer.Text = bul("Plasiyer_Adi").ToString
            txtcarikod.Text = bul("Cari_Kodu").ToString

            txtcariadi.Text = bul("Cari_Adi").ToString
            ' Called once the account code and name are in place, and before the invoice date is
            ' read.
            Cari_Kontrol_Yap()
            DtFaturatarihi.Value = bul("Tarih")

            TextBox27.Text = bul("Sevk_Cari_Kodu").ToString
            TextBox28.Text = bul("Sevk_Cari_Adi").ToString
            txtirsaliyeno.Text = bul("Irsaliye_No").ToString
            TextBox30.Text = bul("Irsaliye_Turu").ToString
            DtIrsaliyetarihi.Value = bul("Irsaliye_Tarihi")
            TextBox31.Text = bul("Aciklama").ToString
            ' This lookup and the line query run while bul is still open on baglanti. SQL Server
            ' allows that only when the connection has multiple active result sets enabled.
            kasa = TekDegerAl("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No=@Islem_No", "Kasa_Kodu", "", _
                New SqlParameter("@Islem_No", SqlDbType.VarChar) With {.Value = TxtIslemNo.Text})

            ' An empty selection here is what makes FATURAYI_CARIYE_ISLE treat the invoice as
            ' unpaid.
            If kasa <> "" Then
                CBoxKasa.SelectedValue = kasa
            Else : CBoxKasa.SelectedIndex = -1
            End If
            ' Lines come back in primary key order. Each one is inserted at index sayac, which
            ' rises by one per row, so grid order matches key order.
            Dim SQLF As String = "SELECT * FROM TBL_ADFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim KomutF As New SqlCommand(SQLF, baglanti)

            KomutF.Connection = baglanti
            KomutF.CommandText = SQLF
            KomutF.Parameters.Add("@IslemNo", SqlDbType.VarChar).Value = TxtIslemNo.Text
            KomutF.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            Dim bulF As SqlDataReader = KomutF.ExecuteReader
            Try
            Dim sayac As Integer = 0
            Do While bulF.Read
                DataGridKalemler.Rows.Insert(sayac, 1)
                DataGridKalemler("Primary", sayac).Value = bulF("Primary_Key").ToString
                DataGridKalemler("Tur", sayac).Value = bulF("Tur").ToString
                DataGridKalemler("Barkod_Kodu", sayac).Value = bulF("Barkod_Kodu").ToString
                DataGridKalemler("Stok_Kodu", sayac).Value = bulF("Stok_Kodu").ToString
                DataGridKalemler("Stok_Adi", sayac).Value = bulF("Stok_Adi").ToString
                DataGridKalemler("Miktar", sayac).Value = bulF("Miktar").ToString
                DataGridKalemler("Birim", sayac).Value = bulF("Birim").ToString
                DataGridKalemler("Birim_Fiyat", sayac).Value = CDbl(bulF("Birim_Fiyat").ToString)
                DataGridKalemler("Dovizli_Birim_Fiyat", sayac).Value = CDbl(bulF("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler("Doviz_Turu", sayac).Value = bulF("Doviz_Turu").ToString

                ' Both tests are true for an empty or null discount, which is shown as 0. The
                ' stock posting then reads it as a zero discount.
                If bulF("Indirim").ToString = "" Or bulF("Indirim").ToString = Nothing Then
                    DataGridKalemler("Indirim", sayac).Value = 0
                Else
                    DataGridKalemler("Indirim", sayac).Value = bulF("Indirim").ToString
                End If

                DataGridKalemler("Kdv", sayac).Value = CInt(bulF("Kdv").ToString)
                DataGridKalemler("Vergi_Kodu", sayac).Value = bulF("Vergi_Kodu").ToString
                ' Any line with tax code "9015" switches the invoice type to TEVKIFAT, overriding
                ' the Fatura_Tipi read from the header.
                If bulF("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If

                If bulF("Vergi_Orani").ToString = "" Or bulF("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler("Vergi_Orani", sayac).Value = 0
                Else
                    DataGridKalemler("Vergi_Orani", sayac).Value = bulF("Vergi_Orani").ToString
                End If

                DataGridKalemler("ReasonCode", sayac).Value = bulF("ReasonCode").ToString
                ' Tutar is shown as text with two decimals, while the other amounts are stored as
                ' Double.
                DataGridKalemler("Tutar", sayac).Value = FormatNumber(bulF("Tutar").ToString, 2)
                DataGridKalemler("Doviz_Tutari", sayac).Value = CDbl(bulF("Doviz_Tutari").ToString)
                DataGridKalemler("Kdv_Tutari", sayac).Value = CDbl(bulF("Kdv_Tutari").ToString)
                DataGridKalemler("Vergi_Tutari", sayac).Value = CDbl(bulF("Vergi_Tutari").ToString)

                DataGridKalemler("Ozel_Hareket_No", sayac).Value = bulF("Ozel_Hareket_No").ToString
                DataGridKalemler("Teslimat_No", sayac).Value = bulF("Teslimat_No").ToString
                DataGridKalemler("Cikis_Izleme_No", sayac).Value = bulF("Cikis_Izleme_No").ToString
                DataGridKalemler("Siparis_Fis_No", sayac).Value = bulF("Siparis_Fis_No").ToString
                DataGridKalemler("Siparis_Tarihi", sayac).Value = bulF("Siparis_Tarihi")
                DataGridKalemler("Odeme_Sekli", sayac).Value = bulF("Odeme_Sekli").ToString
                DataGridKalemler("Depo_Kodu", sayac).Value = bulF("Depo_Kodu").ToString
                DataGridKalemler("Depo_Adi", sayac).Value = bulF("Depo_Adi").ToString
                DataGridKalemler("Puan", sayac).Value = CDbl(bulF("Puan_Miktar").ToString)
                DataGridKalemler("Puan_Degeri", sayac).Value = CDbl(bulF("Puan_Deger").ToString)
                ' For VAT-inclusive lines, Birim_Fiyat2 is the unit price grossed up by the VAT
                ' rate. For example, 50 at Kdv 20 gives 50 * 120 / 100 = 60. Other lines show the
                ' stored unit price unchanged, as text.
                If bulF("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler("Birim_Fiyat2", sayac).Value = CDbl(bulF("Birim_Fiyat").ToString) * ((100 + CDbl(bulF("Kdv").ToString)) / 100)
                Else : DataGridKalemler("Birim_Fiyat2", sayac).Value = bulF("Birim_Fiyat").ToString
                End If
                DataGridKalemler("Kdv_D_H", sayac).Value = bulF("Kdv_D_H").ToString

                sayac = sayac + 1
            Loop
            Finally
            bulF.Close()
            End Try

            ' Runs only after every line is in the grid, and only when a header was found.
            Satirtoplamlarial()
        Else
            ' When no header matches, the form stays cleared and Label30 shows "0".
            Label30.Text = "0"
        End If
        Finally
        bul.Close()
        End Try
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFaturaNo.LostFocus
        faturanokontrol()
    End Sub

    ''' <summary>
    ''' Warns when the typed invoice number is already recorded for this account in the current
    ''' branch. It sets the uyarildimi flag either way.
    ''' </summary>
    Sub faturanokontrol()

        Dim fatura As String
        ' All three fields must be filled before checking.
        If Len(TxtFaturaNo.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Both sides are right-trimmed, so trailing spaces in the stored or typed number do
            ' not hide a match. With no match, the default "-1" is returned.
            fatura = TekDegerAl("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)=@Fatura_No AND Cari_Kodu=@Cari_Kodu AND F='0' AND Sirket_Kodu=@Sirket_Kodu", "Fatura_No", "-1", _
                New SqlParameter("@Fatura_No", SqlDbType.VarChar) With {.Value = TxtFaturaNo.Text}, _
                New SqlParameter("@Cari_Kodu", SqlDbType.VarChar) With {.Value = txtcarikod.Text}, _
                New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar) With {.Value = FrmGiris.txtsubekodu.Text})
            ' A match marks the box red and sets uyarildimi to True; no match clears it to False
            ' with a white box.
            If RTrim(TxtFaturaNo.Text) = fatura Then
                MsgBox(TxtFaturaNo.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                TxtFaturaNo.BackColor = Color.Red
                TxtFaturaNo.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                TxtFaturaNo.BackColor = Color.White
                TxtFaturaNo.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs sql and returns column alan of the first row as a string, or varsayilan when no row
    ''' comes back. A database null in that column comes back as "", not as the default. The command
    ''' and reader are disposed on every path, including the early return.
    ''' </summary>
    Private Function TekDegerAl(ByVal sql As String, ByVal alan As String, ByVal varsayilan As String, ByVal ParamArray parametreler() As SqlParameter) As String
        Using komut As New SqlCommand(sql, baglanti)
            ' Callers pass fresh SqlParameter objects on each call. A parameter already held by
            ' another command's collection could not be added here.
            komut.Parameters.AddRange(parametreler)
            Using okuyucu As SqlDataReader = komut.ExecuteReader()
                If okuyucu.Read() Then Return okuyucu(alan).ToString()
            End Using
        End Using
        Return varsayilan
    End Function

    ''' <summary>
    ''' Like the other focus handlers below, this pairs a highlight colour on the control with a
    ''' blue label, and the LostFocus handler restores white and black.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturatarihi.GotFocus
        DtFaturatarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturatarihi.LostFocus
        DtFaturatarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub


    ''' <summary>
    ''' Only the LostFocus reset for the account code box is handled in this part of the class.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub


End Class
