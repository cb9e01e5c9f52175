' Computes purchase-invoice line and footer totals from the item grid, then posts the invoice to
' SQL Server as stock movements and one account movement. Satirtoplamlarial rewrites each row's
' Tutar, NetTutar, Kdv_Tutari and Vergi_Tutari and fills the total boxes. STOK_HAREKETLERINE_ISLE
' later derives unit prices from NetTutar, and FATURAYI_CARIYE_ISLE posts TxtNetTutar.Text, so
' both read values left by Satirtoplamlarial. Both posting methods run their commands on the
' form-level connection baglanti, which must already be open for ExecuteNonQuery to succeed. Enter
' in the invoice-number box calls Fatura_Bul_Goster.
Imports System.Data.SqlClient
Imports Tulpep.NotificationWindow
Imports System.Math
Imports ExcelDataReader

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highlights the account-name box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Works in two passes: the first recomputes row amounts and spreads discount rows onto the
    ''' regular row above them, the second sums the columns and derives extra taxes and withholding.
    ''' </summary>
    Sub Satirtoplamlarial()

        Dim i As Integer
        Dim ntoplam As Double = 0
        Dim geneltoplam As Double
        Dim v1 As Double
        Dim tevkifat As Double = 0
        Dim indirimtoplam As Double = 0
        Dim brutindirim As Double
        Dim Masraf As Double = 0
        Dim netupl As Double
        indirimlitutar = 0
        ' netind, satirno and birikenindirim describe the latest regular row: its gross Tutar, its
        ' index, and the discount already taken from it.
        Dim birikenindirim As Double = 0
        Dim satirno As Integer = 0
        Dim netind As Double = 0
        Dim Puan As Double
        Dim Puandeg As Double

        For i = 0 To DataGridKalemler.RowCount - 1 Step 1
            ' Promosyon rows and rows with a null Tutar keep their stored values in this pass,
            ' though the second pass still adds them in.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Every qualifying row, Indirim rows included, first gets Miktar times
                    ' Birim_Fiyat rounded to 4 places; an Indirim row then has this overwritten
                    ' with its discount amount.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)

                    Select Case CStr(DataGridKalemler.Item("Tur", i).Value)

                        Case "Indirim"
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            netupl = DataGridKalemler.Item("Indirim", i).Value
                            ' Discounts cascade on what remains: a 1000 row followed by 10% and 5%
                            ' rows gives 100, then (1000-100)*5/100 = 45. An Indirim row before
                            ' any regular row gives 0, because netind is still 0.
                            brutindirim = Math.Round(((netind - birikenindirim) * netupl) / 100, 2)
                            birikenindirim = birikenindirim + brutindirim
                            DataGridKalemler.Item("Tutar", i).Value = brutindirim
                            ' The discount is written back onto the regular row at satirno, so
                            ' with the example its NetTutar goes 1000, 900, 855 and its KDV is
                            ' recomputed from each new NetTutar (18% gives 153.9 at the end).
                            DataGridKalemler.Item("NetTutar", satirno).Value = Math.Round(netind - birikenindirim, 4)
                            DataGridKalemler.Item("Kdv_Tutari", satirno).Value = Math.Round(DataGridKalemler.Item("NetTutar", satirno).Value * (DataGridKalemler.Item("Kdv", satirno).Value / 100), 4)
                            indirimtoplam = indirimtoplam + brutindirim

                        Case Else
                            ' Any Tur other than Indirim, Masraf included, starts a new discount
                            ' chain here.
                            netind = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            ' Resetting the chain keeps an earlier row's discounts from carrying
                            ' onto this row.
                            satirno = i
                            brutindirim = 0
                            birikenindirim = 0
                            netupl = 0

                    End Select

                End If
            End If

            ' Checked after the recompute above, so a Masraf row contributes its freshly computed
            ' NetTutar.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                Masraf = Masraf + DataGridKalemler.Item("NetTutar", i).Value
            End If

        Next

        Dim ktoplam As Double = 0
        Dim vtoplam As Double = 0
        Dim vtplmtevk As Double = 0

        ' Sums every row, with no Tur or null filtering for the KDV, NetTutar and Vergi_Tutari
        ' totals.
        For i = 0 To DataGridKalemler.RowCount - 1 Step 1

            ktoplam = ktoplam + DataGridKalemler.Item("Kdv_Tutari", i).Value
            ntoplam = ntoplam + DataGridKalemler.Item("NetTutar", i).Value
            Puan = Puan + DataGridKalemler.Item("Puan", i).Value
            Puandeg = Puandeg + DataGridKalemler.Item("Puan_Degeri", i).Value

            ' Indirim rows get no extra tax or withholding; their existing Vergi_Tutari is still
            ' added to vtoplam.
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then

                ' For code 9015 Vergi_Orani is taken as a share of the row's KDV and counted as
                ' withholding, with no separate tax amount; 153.9 KDV at 50 gives 76.95.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then

                    vtplmtevk = DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    ' This method only sets this text, never clears it.
                    ComboBox6.Text = "TEVKIFAT"

                Else

                    ' Other codes charge Vergi_Orani percent on NetTutar as an extra tax stored on
                    ' the row.
                    v1 = DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = v1
                    vtplmtevk = 0

                End If

                tevkifat = tevkifat + vtplmtevk
            End If

            vtoplam = vtoplam + DataGridKalemler.Item("Vergi_Tutari", i).Value

        Next

        ' Withholding is subtracted from the grand total: 855 + 0 + 153.9 - 76.95 = 931.95.
        geneltoplam = ntoplam + vtoplam + (ktoplam + (-tevkifat))

        ' Values are rounded to 2 places only for display; the row cells keep their 4-place
        ' values.
        TxtToplamKdv.Text = FormatNumber(Math.Round(ktoplam, 2), 2) 'Kdv Sütunu Toplamı
        TxtToplamIndirim.Text = FormatNumber(Math.Round(indirimtoplam, 2), 2) 'İndirim Satırları Toplamı
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(vtoplam, 2), 2) 'Vergi Tutarı Toplamı

        TxtNetTutar.Text = FormatNumber(Math.Round(geneltoplam, 2), 2) 'NetTutar, Vergi ve KDV Toplamı
        TxtToplam.Text = FormatNumber(Math.Round(ntoplam, 2), 2) 'NetTutar Toplamı
        TxtToplamMasraf.Text = FormatNumber(Math.Round(Masraf, 2), 2) 'Masraf Toplamı
        ' Shown as a negative number, matching how it reduces the grand total.
        TxtTevkifatToplam.Text = FormatNumber(Math.Round(-tevkifat, 2), 2) 'Tevkifat Toplamı

    End Sub

    ''' <summary>
    ''' Inserts one TBLSTHARK entry per grid row with a stock code and name, taking the unit price
    ''' from the row's net amount.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()

        Dim brutfiyat As Double
        Dim netupl As Double

        For mk = 0 To DataGridKalemler.RowCount - 1 Step 1

            Try

                ' Rows missing a stock code or name are passed over without a movement.
                If DataGridKalemler.Item("Stok_Kodu", mk).Value <> "" And DataGridKalemler.Item("Stok_Adi", mk).Value <> "" Then
                    ' hmiktar and brfiyat live at form level, so they are cleared here to keep one
                    ' row's values from reaching the next row's insert.
                    hmiktar = 0
                    brfiyat = 0
                    netupl = 0
                    Dim bs As New BindingSource
                    Dim ds As New DataSet
                    Dim sorgu As String

                    If DataGridKalemler.Item("Stok_Kodu", mk).Value <> "" Then
                        sorgu = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                        Dim cmd As New SqlCommand(sorgu, baglanti)
                        cmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", mk).Value
                        cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        Dim adptr As New SqlDataAdapter(cmd)
                        ' The stock card is shown in DataGridView4, and its row 0 supplies the
                        ' price unit used below.
                        adptr.Fill(ds, "Ad_dsstara3")
                        bs.DataSource = ds.Tables("Ad_dsstara3")
                        DataGridView4.DataSource = bs
                        DataGridView4.Refresh()

                        Try
                            ' Double division by zero yields Infinity or NaN rather than an
                            ' exception, so a zero quantity is turned into one explicitly.
                            If DataGridKalemler.Item("Miktar", mk).Value = 0 Then
                                Throw New DivideByZeroException()
                            End If
                            ' NetTutar already includes the cascaded discounts, so 855 over 10
                            ' units records a price of 85.5.
                            brutfiyat = DataGridKalemler.Item("NetTutar", mk).Value / DataGridKalemler.Item("Miktar", mk).Value

                            ' Quantity and price are carried over only when the row's unit matches
                            ' the stock card's Fiyat_Birimi; otherwise the movement is still
                            ' inserted with both at 0.
                            If DataGridKalemler.Item("Birim", mk).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value Then
                                hmiktar = DataGridKalemler.Item("Miktar", mk).Value
                                brfiyat = brutfiyat
                            End If
                        Catch ex As DivideByZeroException
                            MsgBox("Uyarı : " & vbCr & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                            ' This line gets no movement after the warning; later lines are
                            ' still recorded.
                            Continue For
                        End Try
                    End If

                    Dim sorgu3 As String

                    ' Each row becomes a pure receipt: Giris_Miktari carries the quantity, while
                    ' Cikis_Miktari and Bakiye are 0.
                    sorgu3 = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi])  " &
                            "VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "

                    Dim cmd3 As New SqlCommand(sorgu3, baglanti)

                    cmd3.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", mk).Value
                    cmd3.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", mk).Value
                    cmd3.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    cmd3.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                    cmd3.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    cmd3.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "01 - Alım Faturası"
                    cmd3.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    cmd3.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    cmd3.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                    ' The unit stored is the stock card's price unit, not the grid row's own unit.
                    cmd3.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    cmd3.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = hmiktar
                    cmd3.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                    cmd3.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    cmd3.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtfaturano.Text & " Nolu Alım Faturası"
                    cmd3.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' The warehouse code comes from the combo's SelectedValue and the name from
                    ' its display text.
                    cmd3.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
                    cmd3.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
                    cmd3.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    cmd3.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                    cmd3.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    cmd3.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    cmd3.CommandType = CommandType.Text
                    ' Each insert runs on its own, so rows written before a failure stay in the
                    ' table.
                    cmd3.ExecuteNonQuery()

                End If


            Catch ex As ArgumentOutOfRangeException
                ' Only ArgumentOutOfRangeException is handled here, after which the loop moves on
                ' to the next row; any other exception leaves the method and ends the loop.
                MsgBox("Uyarı : " & vbCr & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

            End Try

        Next

    End Sub

    ''' <summary>
    ''' Marks linked order movements as processed, then records the invoice total as one TBLCARIHAR
    ''' entry for the selected account.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()

        Dim Cari_Tipi As String

        ' The order step runs only when an order number is shown; the IDs to close come from
        ' txtsiparisislemno.
        If Not TxtSiparisNo.Text = "" Then
            Dim ARRAYSIPSIP As Object
            ' The field holds semicolon-separated IDs, so "S1;S2" closes S1 and S2.
            ARRAYSIPSIP = Split(txtsiparisislemno.Text, ";", -1, CompareMethod.Text)

            For sipno = 0 To UBound(ARRAYSIPSIP)
                Dim stlararasip As String
                ' An empty piece, such as the one after a trailing semicolon, falls back to the
                ' whole field text.
                If ARRAYSIPSIP(sipno) = "" Then
                    stlararasip = txtsiparisislemno.Text
                Else
                    stlararasip = ARRAYSIPSIP(sipno)
                End If

                Dim sip As String
                ' Only rows still at F=0 for this company are set to 1, so running it again on the
                ' same IDs changes nothing more.
                sip = " declare @izin bit " &
                 " select @izin=(select Ch_Sip_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " &
                 " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo " &
                 " AND F=0 " &
                 " AND Sirket_Kodu=@Sirket_Kodu "

                Dim cmd55 As New SqlCommand(sip, baglanti)
                cmd55.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cmd55.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                cmd55.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = stlararasip
                cmd55.ExecuteNonQuery()
            Next
        End If

        ' Values are embedded as literals here, each single quote doubled so it stays inside the
        ' quoted string; the account type comes back through Cari_Tipi.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", Cari_Tipi)
        TextBox32.Text = Cari_Tipi

        Dim sorgu4 As String

        sorgu4 = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"

        Dim cmd4 As New SqlCommand(sorgu4, baglanti)

        cmd4.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        cmd4.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        cmd4.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        cmd4.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "01"
        cmd4.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        cmd4.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        cmd4.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "ALIM FATURASI"
        cmd4.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text

        cmd4.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value

        ' Both branches add identical parameters, so the account type does not change the amounts
        ' written.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then

            ' With no cash box chosen the total is recorded only as Alacak, leaving it owed to the
            ' account.
            If CBoxKasa.Text = "" Then
                cmd4.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                ' TxtNetTutar.Text is the formatted string from Satirtoplamlarial, passed as is
                ' and converted to Money when the command runs.
                cmd4.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

            ' With a cash box chosen the total goes to both Borc and Alacak, so the entry settles
            ' itself.
            If CBoxKasa.Text <> "" Then
                cmd4.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

        Else
            ' Satıcı, Diger and any other account type, including an empty one, get the same
            ' balance parameters.

            If CBoxKasa.Text = "" Then
                cmd4.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                cmd4.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0

            End If

            If CBoxKasa.Text <> "" Then
                cmd4.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd4.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

        End If


        ' Comparing a String to Nothing with = is also true for an empty text, so an unselected
        ' salesperson writes an empty code and name.
        If CboxPlasiyer.Text = Nothing Then
            cmd4.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd4.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            cmd4.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            cmd4.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If

        cmd4.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        cmd4.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' The new entry starts at F=0, the state the order-closing update above looks for.
        cmd4.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        cmd4.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        cmd4.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        cmd4.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        cmd4.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        cmd4.CommandType = CommandType.Text
        cmd4.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Highlights the invoice-number box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Enter in the invoice-number box starts the invoice lookup through Fatura_Bul_Goster.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub


End Class
