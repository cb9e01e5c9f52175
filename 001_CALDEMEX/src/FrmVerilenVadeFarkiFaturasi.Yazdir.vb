Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one invoice page for the transaction in TxtIslemNo. It first fills five grids with
    ''' query results, then reads fonts, character limits and X/Y positions from the layout tables
    ''' filtered by Dizayn_Turu 'FATURA' and the branch code, and draws each field at those
    ''' positions. Every later DrawString reads from these grids, so the queries must stay ahead of
    ''' the drawing code.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim bindingSource1 As New BindingSource()
        Dim DS As New DataSet()
        ' Builds one row per non-zero Kdv rate with the summed base and the summed Kdv amount. For
        ' example, two lines at rate 18 with bases 100 and 50 give Tutar 150 and Kdv_Tutari 27.
        ' Zero-rate lines are left out, so they never appear in the rate list or the matrah block.
        Dim Sorgu As String = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"
        Dim Komut As New SqlCommand(Sorgu, baglanti)
        ' The transaction number is passed as a parameter, so the text box content is not spliced
        ' into this query.
        Komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim Da As New SqlDataAdapter(Komut)
        Da.Fill(DS, "TBLkdv")
        bindingSource1.DataSource = DS.Tables("TBLkdv")
        DataGridView9.DataSource = bindingSource1
        DataGridView9.Refresh()
        ' The N2 formats affect only the grid display; the printed amounts are formatted
        ' separately with FormatNumber.
        DataGridView9.Columns("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("Tutar").DefaultCellStyle.Format = "N2"

        Dim bindingSource2 As New BindingSource()
        Dim Ds2 As New DataSet()
        ' Grouping is by TevkifatOrani and ReasonCode, so groups with a rate of 0 are also
        ' returned; the drawing loops below skip them by testing TevkifatOrani > 0.
        Sorgu = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"
        Komut = New SqlCommand(Sorgu, baglanti)
        Komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Da = New SqlDataAdapter(Komut)
        Da.Fill(Ds2, "TBLtvk")
        bindingSource2.DataSource = Ds2.Tables("TBLtvk")
        DataGridView3.DataSource = bindingSource2
        DataGridView3.Refresh()

        Dim bindingSource3 As New BindingSource()
        Dim DS3 As New DataSet()
        ' Returns at most one row for the transaction. BrutToplam is the undiscounted sum,
        ' Ara_Toplam is the discounted sum without Kdv, and Iskonto_Toplami is their difference,
        ' so 1000 and 900 give 100. Genel_Toplam sums NetTutar.
        Sorgu = " Select SUM(TUTAR) AS BrutToplam, " &
            " SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami , " &
            " SUM(TutarIndirimliKdvHaric) As Ara_Toplam , " &
            " SUM(NetTutar) As Genel_Toplam , " &
            " IslemNo from tblftkalem where IslemNo=@IslemNo GROUP by IslemNo "
        Komut = New SqlCommand(Sorgu, baglanti)
        Komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Da = New SqlDataAdapter(Komut)
        Da.Fill(DS3, "TBLalttop")
        bindingSource3.DataSource = DS3.Tables("TBLalttop")
        DataGridView5.DataSource = bindingSource3
        DataGridView5.Refresh()
        ' No row here means the transaction has no item lines. The handler then leaves before any
        ' font or pen is created, and HasMorePages keeps its default of False, so printing stops
        ' with this page blank.
        If DataGridView5.RowCount = 0 Then Exit Sub

        Dim bs As New BindingSource()
        Dim ds1 As New DataSet()
        ' Every item line of the transaction lands in DataGridView2, which the row loop below
        ' walks to print one line per item.
        Sorgu = "SELECT * FROM TBLFTKALEM WHERE  IslemNo=@IslemNo"
        Komut = New SqlCommand(Sorgu, baglanti)
        Komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Da = New SqlDataAdapter(Komut)
        Da.Fill(ds1, "TBLcarbil")
        bs.DataSource = ds1.Tables("TBLcarbil")
        DataGridView2.DataSource = bs
        DataGridView2.Refresh()

        Dim bc As New BindingSource()
        Dim dsc As New DataSet()
        ' The customer record is matched on both the customer code and the branch code from the
        ' login form; only row 0 of the result is read later.
        Sorgu = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
        Komut = New SqlCommand(Sorgu, baglanti)
        Komut.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        Komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Da = New SqlDataAdapter(Komut)
        Da.Fill(dsc, "TBLcarbil")
        bc.DataSource = dsc.Tables("TBLcarbil")
        DataGridView1.DataSource = bc
        DataGridView1.Refresh()


        Dim i As Integer

        Dim ustfontadi As String
        ' Single quotes are doubled because the branch code is concatenated into each layout query
        ' below rather than passed as a parameter.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        ' The lookup helpers receive the query text, the column to read, a fallback value and the
        ' variable that the following code then uses. All fonts, limits and coordinates on the
        ' page come from these calls.
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", ustfontadi)
        Dim ustfontboyutu As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, ustfontboyutu)
        ' A missing or zero size falls back to 10 for the upper font; the lower font falls back to
        ' 9 below.
        If ustfontboyutu = 0 Then ustfontboyutu = 10
        Dim ustfontstili As String
        Dim ustfontstil As FontStyle
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", ustfontstili)
        ' Stored style text that matches none of the cases leaves ustfontstil at its default of 0,
        ' which is FontStyle.Regular; the same holds for altfontstil below.
        Select Case ustfontstili
            Case "Kalın"
                ustfontstil = FontStyle.Bold
            Case "Italik"
                ustfontstil = FontStyle.Italic
            Case "Normal"
                ustfontstil = FontStyle.Regular
            Case "Ustu Cizili"
                ustfontstil = FontStyle.Strikeout
            Case "Altı Cizili"
                ustfontstil = FontStyle.Underline
        End Select
        ' myfont1 draws the header fields (customer, address, tax data, dates), while myfont2
        ' below draws the item rows and all totals.
        Dim myfont1 As Font = New Font(ustfontadi, ustfontboyutu, ustfontstil)


        Dim altfontadi As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", altfontadi)
        Dim altfontboyutu As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, altfontboyutu)
        If altfontboyutu = 0 Then altfontboyutu = 9
        Dim altfontstili As String
        Dim altfontstil As FontStyle
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", altfontstili)
        Select Case altfontstili
            Case "Kalın"
                altfontstil = FontStyle.Bold
            Case "Italik"
                altfontstil = FontStyle.Italic
            Case "Normal"
                altfontstil = FontStyle.Regular
            Case "Ustu Cizili"
                altfontstil = FontStyle.Strikeout
            Case "Altı Cizili"
                altfontstil = FontStyle.Underline
        End Select
        Dim myfont2 As Font = New Font(altfontadi, altfontboyutu, altfontstil)


        Dim carikarsa As Integer
        ' These two values are the character counts at which the customer name and the address are
        ' split over two printed lines.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, carikarsa)
        Dim adreskarsa As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, adreskarsa)
        ' pagecount stays 1 and is only compared with count at the end, when deciding whether to
        ' request another page.
        Dim pagecount As Integer = 1

        PrintDocument1.DocumentName = "Fatura"
        Dim line_height As Integer
        Dim x1 As Integer = 0
        Dim y1 As Integer = 0
        Dim x4 As Integer = 0
        Dim pos As Single = 0
        Dim count As Integer = 0
        Dim y2 As Integer = 0
        Dim count1 As Integer = 0
        Dim myText As String = Nothing
        Dim Kname2 As String = Nothing
        Dim Kname3 As String = Nothing
        Dim ypos As Integer
        Dim tevkifatAciklama As String

        ' cons is a form-level value; it is increased by count1 at the end when another page is
        ' requested.
        line_height = cons
        Dim m As Integer
        Dim j As Integer
        ' Counts how many header-font lines fit in the margin height, then adds 4. A margin height
        ' of 1000 and a font height of 15.6 give 64, then 68.
        x4 = CInt(e.MarginBounds.Height / myfont1.GetHeight(e.Graphics))
        x4 = x4 + 4
        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim mypen As New System.Drawing.Pen(System.Drawing.Color.Black)
        mypen.DashStyle = Drawing2D.DashStyle.Solid

        '******* URUN TABLOSU BASLIYOR **************
        ''''''''''''''''''''''''''''''''''''''''''''''

        If Not DataGridView1.RowCount <= 0 Then myText = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value

        ' When DataGridView1 is empty, myText stays Nothing and Len returns 0, so the single-line
        ' branch runs and draws an empty string.
        If Len(myText) > carikarsa Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            ' Mid splits the uppercased name at the limit. With a limit of 30 and a 45-character
            ' name, characters 1–30 go to 'Cari Adı' and characters 31–45 go to 'Cari Adı 2'. Only
            ' the first twice-the-limit characters reach the page.
            e.Graphics.DrawString(Mid(UCase(myText), 1, carikarsa), myfont1, Brushes.Black, x1, y1, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(Mid(UCase(myText), carikarsa + 1, carikarsa), myfont1, Brushes.Black, x1, y1, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(UCase(myText), myfont1, Brushes.Black, x1, y1, New StringFormat)
        End If

        ' Without a customer row, myText is still Nothing from above, so the address fields print
        ' empty.
        If Not DataGridView1.RowCount <= 0 Then myText = DataGridView1.Item("Adres", 0).Value

        ' Uses the same two-line split as the name, with adreskarsa as the limit. The
        ' district/province line goes to the 'Adres 2 (Il/Ilce)' position in the split case and to
        ' 'Adres (Il/Ilce)' otherwise, so each case has its own position for it.
        If Len(myText) > adreskarsa Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(Mid(UCase(myText), 1, adreskarsa), myfont1, Brushes.Black, x1, y1, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(Mid(UCase(myText), adreskarsa + 1, adreskarsa), myfont1, Brushes.Black, x1, y1, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            ' Ilce comes before Il, joined by " \ ", and the pair is uppercased.
            If Not DataGridView1.RowCount <= 0 Then e.Graphics.DrawString((UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value)), myfont1, Brushes.Black, x1, y1, New StringFormat)

        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(UCase(myText), myfont1, Brushes.Black, x1, y1, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            If Not DataGridView1.RowCount <= 0 Then e.Graphics.DrawString((UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value)), myfont1, Brushes.Black, x1, y1, New StringFormat)
        End If
        'sahis sirketleri icin TC kimlik no basilir

        If Not DataGridView1.RowCount <= 0 Then
            ' Kname2 and Kname3 stay Nothing without a customer row, so the tax office and tax
            ' number positions receive empty text.
            Kname2 = DataGridView1.Item("Vergi_Dairesi", 0).Value
            ' The flag is compared with the text "False". A false flag prints Vergi_Kimlik_No; any
            ' other value prints TC_Kimlik_No.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                Kname3 = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                Kname3 = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If
        End If
        myText = Kname2
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont1, Brushes.Black, x1, y1, New StringFormat)

        myText = Kname3
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont1, Brushes.Black, x1, y1, New StringFormat)


        ' Only the date part is kept. Assigning a Date to a String gives the short date text of
        ' the current culture, with no time because the time is midnight.
        myText = Dtfaturatarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont1, Brushes.Black, x1, y1, New StringFormat)

        myText = DtIrsaliyeTarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont1, Brushes.Black, x1, y1, New StringFormat)

        ' The time is printed exactly as TextBox2 holds it, with no formatting applied.
        myText = TextBox2.Text
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont1, Brushes.Black, x1, y1, New StringFormat)


        ''''************** KDV LER YUKARI CEKILDI ************************

        Dim cycount3 As Integer


        ' Each row's position is pos = y2 + count1 × myfont1 height + the 'ypos' Artis_Orani, and
        ' y2 stays 0. With a font height of 15, a 'ypos' of 300 and a 'count' step of 1, rows
        ' print at 300, 315 and 330; a step of 2 gives 300, 330 and 360.
        For count = 0 To DataGridView2.RowCount - 1
            pos = y2 + (count1 * myfont1.GetHeight(e.Graphics))

            ' The same 'ypos' value is read on every pass, so it acts as a fixed top offset for
            ' the whole item block.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, ypos)
            pos = pos + ypos


            ' All item columns share the same pos and differ only in the X read for each field; no
            ' Y is read for them.
            myText = DataGridView2.Item("Kdv", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = DataGridView2.Item("StokKodu", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = DataGridView2.Item("StokAdi", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            ' Text values such as the product name, quantity and unit are uppercased, while money
            ' columns are shown with two decimals through FormatNumber.
            e.Graphics.DrawString(UCase(myText), myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = DataGridView2.Item("Miktar", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(UCase(myText), myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = DataGridView2.Item("Birim", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(UCase(myText), myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = FormatNumber(DataGridView2.Item("BirimFiyat", count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = DataGridView2.Item("IskontoOrani", count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = FormatNumber(DataGridView2.Item("NetBirimFiyat", count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = FormatNumber(DataGridView2.Item("Tutar", count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            myText = FormatNumber(DataGridView2.Item("NetTutar", count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos, New StringFormat)

            ' ypos is reused here for the 'count' step. count1 grows by that step after each row,
            ' which moves the next row down by that many font heights.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, ypos)
            count1 = count1 + ypos
            ' Clearing myText means the 'Cizgi' draw after the loop gets Nothing rather than the
            ' last item's net amount.
            myText = Nothing
        Next

        ' From here on, each footer element is placed at pos plus its own configured Y. pos holds
        ' the last item row's position, so the footer moves down as rows are added.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)
        myText = Nothing

        ' The separator runs from a fixed x of 370 to the 'Cizgi' X, at the same height as the
        ' 'Cizgi' entry.
        e.Graphics.DrawLine(mypen, 370, pos + y1, x1, pos + y1)
        myText = "BRÜT TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        ' Row 0 of DataGridView5 exists at this point, because the handler already returned when
        ' that grid had no rows.
        myText = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)
        ' The grand total is passed to SayıyıYazıyaCevir together with Yazilitutar, which is
        ' printed after 'YALNIZ : ' further down.
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)

        ' m starts at the 'pix' Degeri and grows by 15 for each rate line and each non-zero
        ' withholding line. The grand total label and value use the final m, so they sit below all
        ' of those lines. With pix 20, two rates and one withholding, the lines fall at +20, +35
        ' and +50, and the total at +65.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, ypos)

        m = ypos
        For i = 0 To DataGridView9.RowCount - 1
            myText = "KDV %" & DataGridView9.Item("Kdv", i).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)

            ' The Kdv amount is rounded to two places before formatting, so 27.456 prints as
            ' 27.46.
            myText = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)
            m = m + 15
        Next
        For cycount3 = 0 To DataGridView3.RowCount - 1
            ' Only groups with a positive rate print; zero-rate groups from the withholding query
            ' neither print nor advance m.
            If DataGridView3.Item("TevkifatOrani", cycount3).Value > 0 Then
                myText = "% " & DataGridView3.Item("TevkifatOrani", cycount3).Value & " TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
                e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)

                myText = FormatNumber(Math.Round(DataGridView3.Item("TevfikatToplami", cycount3).Value, 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
                e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)
                m = m + 15
            End If

        Next

        ' These three headings sit at pos plus their own Y, with no m or j offset; the rows under
        ' them start 15 below through j.
        myText = "KDV %"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        myText = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1, New StringFormat)

        ' j is an offset separate from m. It starts at 15 and grows by 15 per rate row, so rate
        ' rows print at +15, +30 and so on under the headings.
        j = 15
        For i = 0 To DataGridView9.RowCount - 1
            myText = "MATRAH %" & DataGridView9.Item("Kdv", i).Value & " : " & FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2) & ""

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)

            ' Each rate row prints the rate, its rounded Kdv amount and its rounded base in three
            ' columns, each column with its own X and Y.
            myText = DataGridView9.Item("Kdv", i).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + j, New StringFormat)

            myText = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + j, New StringFormat)

            myText = FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
            e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + j, New StringFormat)
            j = j + 15
        Next

        ' Withholding reasons continue below the rate rows using j, with 15 added both before and
        ' after each reason, which leaves a gap. After two rate rows j is 45, so the first reason
        ' prints at +60 and the next at +90.
        For i = 0 To DataGridView3.RowCount - 1
            If DataGridView3.Item("TevkifatOrani", i).Value > 0 Then
                j = j + 15
                ' The description is looked up in TBLTVKFT by ReasonCode and cut to its first 90
                ' characters before printing.
                strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & DataGridView3.Item("ReasonCode", i).Value & "'", "Aciklama", "", tevkifatAciklama)


                myText = DataGridView3.Item("ReasonCode", i).Value & " : " & Microsoft.VisualBasic.Left(tevkifatAciklama, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
                e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + j, New StringFormat)
                j = j + 15
            End If
        Next

        ' buraya tevkifat eklendi
        myText = "YALNIZ : " & Yazilitutar
        ' The amount in words prints at pos plus its own Y plus j, so it follows the rate rows and
        ' any withholding reasons.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + j, New StringFormat)

        Try
            myText = ""
        Catch ex As ArgumentOutOfRangeException
            'This Exception handles when the substring which is taken from the original string to print is nothing(null) 
        End Try
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, 40, pos + 40 + j, New StringFormat)

        myText = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        ' This uses m, not j, so the grand total follows the upper rate and withholding list
        ' rather than the matrah block.
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)

        'KDV tutarlari alta tasinsin diye genel toplam alta tasindi

        myText = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x1)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y1)
        e.Graphics.DrawString(myText, myfont2, Brushes.Black, x1, pos + y1 + m, New StringFormat)
        ' count still holds the value the item loop left it with, which is DataGridView2.RowCount.
        ' When this test passes, PrintPage runs again, pcount is advanced, and cons grows by
        ' count1, so line_height starts from it on the next call.
        If DataGridView2.RowCount > 0 AndAlso count < pagecount Then

            e.HasMorePages = True
            pcount += 1
            cons += count1
        Else
            e.HasMorePages = False
        End If
        ' The two fonts and the pen are created on each call and disposed here; the early return
        ' after the totals query happens before any of them exist.
        myfont1.Dispose()
        myfont2.Dispose()
        mypen.Dispose()
    End Sub

End Class
