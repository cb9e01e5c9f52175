' Computes the line amounts and footer totals of a purchase-return invoice grid, then posts the
' invoice as stock entry movements and as one account ledger entry, and handles focus and key
' events for the invoice-number box. Satirtoplamlarial rewrites each row's amounts, spreads
' percentage discount rows onto the product row above them, and fills the total text boxes.
' FATURAYI_CARIYE_ISLE reads the grand total back from TxtNetTutar, so the totals must be
' recomputed before posting. STOK_HAREKETLERINE_ISLE loads each row's stock card into
' DataGridView4 and converts the row's quantity and net price to the card's first unit before
' inserting. All inserts run as separate commands on the shared connection baglanti, which must
' already be open, with no transaction around them.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes two passes over the rows. The first pass sets Tutar, NetTutar and Kdv_Tutari and
    ''' applies discount rows. The second pass derives the extra tax or withholding per row and sums
    ''' everything into the footer boxes.
    ''' </summary>
    Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim i As Integer
        Dim tplm As Double = 0
        Dim vgtplm As Double = 0
        Dim kdvtplm As Double = 0
        Dim vrtplm As Double = 0
        Dim teftplm As Double = 0
        Dim nettplm As Double = 0
        Dim genltplm As Double = 0
        Dim tvkfttplm As Double = 0
        Dim tvkfttutar As Double = 0
        Dim tevkifatsiz As Double = 0
        Dim brmiktar As Double = 0
        Dim matrah As Double = 0
        Dim plaka As String
        Dim indrm As Double = 0
        Dim tbrt As Double = 0
        Dim isrtnosu As Integer
        Dim iskntoplam As Double = 0
        Dim miktr As Double = 0
        Dim isktutar As Double = 0
        Dim mstf As Double = 0
        Dim Puantutar As Double = 0
        ' First pass: Promosyon rows and rows without Tutar, Miktar or Birim_Fiyat keep their
        ' cells as they are. Masraf rows are still added to the expense total at the end of the
        ' loop.
        For i = 0 To DataGridKalemler.RowCount - 1
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then

                    ' This also runs on Indirim rows, whose Tutar is overwritten below with the
                    ' computed discount amount.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)

                    plaka = DataGridKalemler.Item("Tur", i).Value

                    Select Case plaka
                        ' Any type other than Indirim is a priced line. It becomes the base
                        ' (matrah) that following discount rows reduce.
                        Case Is <> "Indirim"
                            matrah = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)


                            ' This remembers the row that later discounts apply to. The running
                            ' discount is reset so that each priced line starts its own discount
                            ' chain.
                            isrtnosu = i

                            indrm = 0
                            iskntoplam = 0
                            isktutar = 0

                        Case Else

                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)

                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            ' The Indirim cell is a percent of what is left after earlier
                            ' discounts in the same chain. Example: base 200 with rows of 10 and 5
                            ' gives 20, then round((200-20)*5/100, 2) = 9, so the total discount
                            ' is 29.
                            isktutar = DataGridKalemler.Item("Indirim", i).Value
                            indrm = Math.Round((matrah - iskntoplam) * isktutar / 100, 2)
                            iskntoplam = iskntoplam + indrm

                            DataGridKalemler.Item("Tutar", i).Value = indrm

                            ' This writes the discounted amount back to the priced line and
                            ' recomputes its VAT. In the example, NetTutar becomes 171 and, at Kdv
                            ' 18, Kdv_Tutari becomes 30.78.
                            DataGridKalemler.Item("NetTutar", isrtnosu).Value = Math.Round(matrah - iskntoplam, 4)

                            DataGridKalemler.Item("Kdv_Tutari", isrtnosu).Value = Math.Round(DataGridKalemler.Item("NetTutar", isrtnosu).Value * (DataGridKalemler.Item("Kdv", isrtnosu).Value / 100), 4)

                            ' This accumulates every discount amount across the invoice. The total
                            ' is shown in TxtToplamIndirim.
                            tevkifatsiz = tevkifatsiz + indrm

                    End Select
                End If
            End If

            ' Masraf rows add their NetTutar, as set in the first pass, to the expense total.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                mstf = mstf + DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next


        tvkfttutar = 0
        ' Second pass: it reads the NetTutar and Kdv_Tutari values that the first pass left on
        ' every row.
        For x As Integer = 0 To DataGridKalemler.RowCount - 1


            ' Every row is summed, so these cells must hold numbers on every row. Vergi_Tutari is
            ' summed at the end of the row, after this loop rewrites it further down.
            kdvtplm = kdvtplm + DataGridKalemler.Item("Kdv_Tutari", x).Value
            nettplm = nettplm + DataGridKalemler.Item("NetTutar", x).Value

            Puantutar = Puantutar + DataGridKalemler.Item("Puan", x).Value
            teftplm = teftplm + DataGridKalemler.Item("Puan_Degeri", x).Value

            If DataGridKalemler.Item("Tur", x).Value <> "Indirim" Then


                ' For tax code 9015, Vergi_Orani is a percent of the row's VAT that is withheld,
                ' not an extra tax. Example: VAT 30.78 at rate 50 gives 15.39 withheld, and the
                ' row's Vergi_Tutari is set to 0.
                If DataGridKalemler.Item("Vergi_Kodu", x).Value = "9015" Then
                    tvkfttutar = (DataGridKalemler.Item("Kdv_Tutari", x).Value * DataGridKalemler.Item("Vergi_Orani", x).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", x).Value = 0

                    ' The combo is switched here when any row has code 9015. Nothing in this
                    ' method sets it back.
                    ComboBox6.Text = "TEVKIFAT"

                Else
                    ' For other codes, Vergi_Orani is an extra tax charged on the row's net amount
                    ' and stored in Vergi_Tutari.
                    vgtplm = (DataGridKalemler.Item("NetTutar", x).Value * DataGridKalemler.Item("Vergi_Orani", x).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", x).Value = vgtplm
                    tvkfttutar = 0
                End If


                tvkfttplm = tvkfttplm + tvkfttutar

            End If
            ' This sum includes Indirim rows, which take whatever Vergi_Tutari they already hold.
            vrtplm = vrtplm + DataGridKalemler.Item("Vergi_Tutari", x).Value
        Next

        ' Grand total = net + extra taxes + VAT − withholding. Example: 171 + 0 + 30.78 − 15.39 =
        ' 186.39.
        genltplm = nettplm + vrtplm + (kdvtplm + -tvkfttplm)
        TxtToplamKdv.Text = FormatNumber(Math.Round(kdvtplm, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(tevkifatsiz, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(vrtplm, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(genltplm, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(nettplm, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(mstf, 2), 2)
        ' The withholding total is displayed as a negative amount.
        TxtTevkifatToplam.Text = FormatNumber(Math.Round(-tvkfttplm, 2), 2)

    End Sub
    ''' <summary>
    ''' Writes one stock entry movement into TBLSTHARK per named grid row, with quantity and price
    ''' expressed in the stock card's first unit. A unit error on a row skips that row only. After
    ''' the loop, any unit error triggers a reload of the invoice.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()
        Dim miktr As Double
        Dim birimHatasi As Boolean = False
        For i As Integer = 0 To DataGridKalemler.RowCount - 1
            Try


                ' Rows without both a stock code and a stock name are not posted.
                If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And DataGridKalemler.Item("Stok_Adi", i).Value <> "" Then
                    ' These form-level fields are cleared for each row. If the row's unit matches
                    ' none of the card's three units, the movement is written with quantity 0 and
                    ' price 0.
                    hmiktar = 0
                    brfiyat = 0
                    Dim kdy As Double = 0
                    Dim brtf As Double
                    Dim stritm As Double
                    Dim brmiktar As Double
                    Try
                        If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" Then


                            Dim BindingSource1 As New BindingSource
                            Dim ds As New DataSet()
                            Dim Strng As String
                            ' The stock card is looked up by code within the current company code.
                            Strng = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"

                            Dim komut As New SqlCommand(Strng, baglanti)
                            komut.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler.Item("Stok_Kodu", i).Value)
                            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                            Dim da1 As New SqlDataAdapter(komut)
                            da1.Fill(ds, "Ad_dsstara3")
                            BindingSource1.DataSource = ds.Tables("Ad_dsstara3")
                            ' DataGridView4 holds the fetched card. Every read below takes its row
                            ' 0.
                            DataGridView4.DataSource = BindingSource1
                            DataGridView4.Refresh()



                            ' This is the unit net price after discounts, since NetTutar already
                            ' includes the discount rows from Satirtoplamlarial.
                            miktr = DataGridKalemler.Item("NetTutar", i).Value / DataGridKalemler.Item("Miktar", i).Value
                            Try
                                If DataGridKalemler.Item("Birim", i).Value = DataGridView4.Item("Birim1", 0).Value Then

                                    hmiktar = DataGridKalemler.Item("Miktar", i).Value

                                    brfiyat = miktr
                                    stritm = DataGridView4.Item("Alis_Fiyati1", 0).Value

                                End If

                                ' Birim2_Miktar is how many first units make one second unit.
                                ' Example: 3 boxes of 12 with NetTutar 360 gives miktr 120,
                                ' quantity 36 and price 10.
                                If DataGridKalemler.Item("Birim", i).Value = DataGridView4.Item("Birim2", 0).Value Then
                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", i).Value

                                    brfiyat = miktr / DataGridView4.Item("Birim2_Miktar", 0).Value
                                    stritm = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                                End If


                                ' Birim3_Miktar stacks on Birim2_Miktar. Example: factors 12 and 4
                                ' with quantity 2 give 12*4*2 = 96 first units.
                                If DataGridKalemler.Item("Birim", i).Value = DataGridView4.Item("Birim3", 0).Value Then
                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", i).Value

                                    brfiyat = miktr / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                                    stritm = (DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                                End If
                                ' A zero factor (or quantity) divides to an endless price, not an exception.
                                ' A missing (NULL) factor fails to convert instead.
                                If Double.IsInfinity(brfiyat) OrElse Double.IsNaN(brfiyat) Then Throw New DivideByZeroException()
                            Catch ex As Exception When TypeOf ex Is DivideByZeroException OrElse TypeOf ex Is InvalidCastException
                                Dim kountr As Integer = MsgBox("Uyarı : " & Chr(13) & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Nova Bilişim")
                                birimHatasi = True
                                ' This row gets no movement after the warning; later rows are
                                ' still recorded and the invoice is reloaded after the loop.
                                Continue For
                            End Try

                        End If
                    Catch ex As ArgumentOutOfRangeException

                    End Try

                    ' This is reached even when the lookup above raised
                    ' ArgumentOutOfRangeException, because the middle Catch is empty. If the same
                    ' exception is raised while building this insert, the outer Catch handles it
                    ' and the loop moves to the next row.
                    Dim sorguStr As String = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]            ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi]) " & " VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama     ,@Plasiyer_Kodu      ,@Plasiyer_Adi       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "

                    Dim KOMUT112 As New SqlClient.SqlCommand(sorguStr, baglanti)
                    KOMUT112.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                    KOMUT112.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                    KOMUT112.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    KOMUT112.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    KOMUT112.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    KOMUT112.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "03 - Alınan Iade Faturası"
                    KOMUT112.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    KOMUT112.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    KOMUT112.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                    ' The movement is always recorded in the card's first unit, which matches how
                    ' hmiktar and brfiyat were converted.
                    KOMUT112.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4.Item("Birim1", 0).Value
                    KOMUT112.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = hmiktar
                    KOMUT112.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                    KOMUT112.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    KOMUT112.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtfaturano.Text & " Nolu Alınan Iade Faturası"
                    ' In Visual Basic, an empty combo text equals Nothing, so an unselected sales
                    ' rep is stored as empty strings.
                    If CboxPlasiyer.Text = Nothing Then
                        KOMUT112.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                        KOMUT112.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                    Else
                        KOMUT112.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                        KOMUT112.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                    End If

                    KOMUT112.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    KOMUT112.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
                    KOMUT112.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
                    KOMUT112.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    KOMUT112.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                    KOMUT112.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    KOMUT112.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    KOMUT112.CommandType = CommandType.Text

                    ' Each row commits on its own. Rows inserted before a failure stay in the
                    ' table.
                    KOMUT112.ExecuteNonQuery()

                End If
            Catch ex As ArgumentOutOfRangeException
                ' The outer Catch handles only ArgumentOutOfRangeException, so any other exception
                ' leaves the loop and the method.
                Dim kountr As Integer = MsgBox("Uyarı : " & Chr(13) & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Nova Bilişim")
            End Try
        Next
        ' The reload runs once, after all rows have been processed, and only if a unit warning was
        ' shown.
        If birimHatasi Then
            Fatura_Bul_Goster()
        End If

    End Sub
    ''' <summary>
    ''' Inserts a single TBLCARIHAR entry for the invoice's grand total, taken from the text that
    ''' Satirtoplamlarial wrote to TxtNetTutar.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()
        Dim crktr As String
        ' Single quotes are doubled so that codes containing an apostrophe stay inside the SQL
        ' string literals.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", crktr)

        ' The fetched account type is placed in TextBox32, and its text chooses the balance branch
        ' below.
        TextBox32.Text = crktr

        Dim cariSorgu As String
        cariSorgu = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim KOMUT76 As New SqlClient.SqlCommand(cariSorgu, baglanti)
        KOMUT76.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        KOMUT76.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        KOMUT76.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        KOMUT76.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "03"
        KOMUT76.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        KOMUT76.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        KOMUT76.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = " ALINAN IADE FATURASI"
        KOMUT76.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        KOMUT76.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text


        ' Alıcı and Kefil take this branch; every other account type, an empty one included, the
        ' Else branch, which adds the same balance parameters.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            ' With no cash box chosen, only the credit side gets the total. Example: a total of
            ' 186.39 gives Borc 0 and Alacak 186.39.
            If CBoxKasa.Text = "" Then
                KOMUT76.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                KOMUT76.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            ' With a cash box chosen, both sides get the same total, so the entry itself nets to
            ' zero on the account.
            If CBoxKasa.Text <> "" Then
                KOMUT76.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        Else
            If CBoxKasa.Text = "" Then
                KOMUT76.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                KOMUT76.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                KOMUT76.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                KOMUT76.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        End If

        ' This uses the same empty-string handling for the sales rep as the stock movement insert.
        If CboxPlasiyer.Text = Nothing Then
            KOMUT76.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            KOMUT76.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            KOMUT76.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            KOMUT76.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If

        ' The TIG code comes from TextBox4 and is stored as typed.
        KOMUT76.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        KOMUT76.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        KOMUT76.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        KOMUT76.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        KOMUT76.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        KOMUT76.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        KOMUT76.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        KOMUT76.CommandType = CommandType.Text
        ' This runs on the shared connection with no transaction, separately from the stock
        ' movement inserts.
        KOMUT76.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Highlights the invoice-number box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Pressing Enter in the invoice-number box loads the invoice with that number.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If


    End Sub

    ''' <summary>
    ''' When the box loses focus, the number is handed to faturanokontrol.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.LostFocus
        faturanokontrol()

    End Sub
End Class
