Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one printed invoice page for the transaction in TxtIslemNo. It loads five result sets
    ''' into grids, reads fonts, character limits and X/Y positions from TBLDZYNTXTSABIT and
    ''' TBLDZYNTXT for Dizayn_Turu 'FATURA' and the current company code, then draws the header
    ''' fields, one row per item, the totals block, the VAT and withholding breakdowns, the amount
    ''' text and the grand total. The grids serve as the data store: later steps read cells from
    ''' them by column name and row index, so each Fill must run before the drawing code that reads
    ''' it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' i and i2 take the X and Y of whichever layout field was looked up last, and they are
        ' overwritten before every DrawString. deger is reused for the 'ypos', 'count' and 'pix'
        ' constants.
        Dim i, i2, deger As Integer
        Dim bs8 As New BindingSource
        Dim ds8 As New DataSet
        ' Returns one row per VAT rate for this transaction, with zero rates left out by KDV<>'0'.
        ' Kdv_Tutari sums each line's discounted ex-VAT amount times the rate over 100: two lines
        ' at rate 18 with 100 and 50 give Tutar 150 and Kdv_Tutari 27.
        Dim Sorgu8 As String = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"

        Dim ara8 As New SqlCommand(Sorgu8, baglanti)
        ' The parameter is sent with the type of the .NET String taken from the text box, and the
        ' same value keys the other transaction queries below.
        ara8.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim da8 As New SqlDataAdapter(ara8)
        da8.Fill(ds8, "TBLkdv")
        bs8.DataSource = ds8.Tables("TBLkdv")
        ' DataGridView9 is read later by the VAT-line loop and by the base-amount loop, with one
        ' printed row per grid row.
        DataGridView9.DataSource = bs8
        DataGridView9.Refresh()
        ' These formats change only what the grid shows; printed numbers are rounded and formatted
        ' again with Math.Round and FormatNumber.
        DataGridView9.Columns("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("Tutar").DefaultCellStyle.Format = "N2"

        Dim bs14 As New BindingSource
        Dim ds14 As New DataSet
        ' Totals withholding per rate and reason code. Unlike the VAT query there is no filter on
        ' zero, so rows with TevkifatOrani 0 come back here and are skipped by the two loops that
        ' read DataGridView3.
        Dim Sorgu14 As String = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"

        Dim ara14 As New SqlCommand(Sorgu14, baglanti)
        ara14.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim da14 As New SqlDataAdapter(ara14)
        da14.Fill(ds14, "TBLtvk")
        bs14.DataSource = ds14.Tables("TBLtvk")
        DataGridView3.DataSource = bs14
        DataGridView3.Refresh()

        Dim bs5 As New BindingSource
        Dim ds5 As New DataSet
        ' Returns a single summary row grouped by IslemNo. Iskonto_Toplami is gross minus
        ' discounted ex-VAT: lines with Tutar totalling 200 and TutarIndirimliKdvHaric totalling
        ' 180 give Iskonto_Toplami 20 and Ara_Toplam 180. Genel_Toplam is the sum of NetTutar.
        Dim Sorgu5 As String = " Select SUM(TUTAR) AS BrutToplam,  SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami ,  SUM(TutarIndirimliKdvHaric) As Ara_Toplam ,  SUM(NetTutar) As Genel_Toplam ,  IslemNo from tblftkalem where IslemNo=@IslemNo GROUP by IslemNo "
        Dim ara5 As New SqlCommand(Sorgu5, baglanti)
        ara5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim da5 As New SqlDataAdapter(ara5)
        da5.Fill(ds5, "TBLalttop")
        bs5.DataSource = ds5.Tables("TBLalttop")
        DataGridView5.DataSource = bs5
        DataGridView5.Refresh()
        ' No summary row means the transaction has no lines. The page is left blank, and because
        ' HasMorePages is never set to True on this path, printing stops here. The fonts and pen
        ' are created further down, so nothing needs disposing on this exit.
        If DataGridView5.RowCount = 0 Then Exit Sub


        Dim bs3 As New BindingSource
        Dim ds3 As New DataSet
        ' Loads all item lines in the order the server returns them; each grid row becomes one
        ' printed row in the item loop.
        Dim Sorgu3 As String = "SELECT * FROM TBLFTKALEM WHERE  IslemNo=@IslemNo"

        Dim ara3 As New SqlCommand(Sorgu3, baglanti)
        ara3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim da3 As New SqlDataAdapter(ara3)
        da3.Fill(ds3, "TBLcarbil")
        bs3.DataSource = ds3.Tables("TBLcarbil")
        DataGridView2.DataSource = bs3
        DataGridView2.Refresh()

        Dim bs4 As New BindingSource
        Dim ds4 As New DataSet
        ' Matches the customer record on both the customer code and the company code from the
        ' login form. Only row 0 of DataGridView1 is read, for the name, address and tax details.
        Dim Sorgu4 As String = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"

        Dim ara4 As New SqlCommand(Sorgu4, baglanti)
        ara4.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        ara4.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da4 As New SqlDataAdapter(ara4)
        da4.Fill(ds4, "TBLcarbil")
        bs4.DataSource = ds4.Tables("TBLcarbil")
        DataGridView1.DataSource = bs4
        DataGridView1.Refresh()

        Dim Udegisken63 As Integer
        Dim Udegisken64 As String

        Dim aFont1 As Drawing.Font
        Dim UFontAdı As String
        Dim UStil As Drawing.FontStyle

        ' SirketKodu is concatenated into every layout query below, so each apostrophe is doubled
        ' to keep it inside the SQL string literal.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        ' Each lookup helper is called with a query, the column to read, a fallback and the
        ' variable the following code then uses. Here the header font name, size and style are
        ' read that way, one query per setting.
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", UFontAdı)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Udegisken63)
        ' A size of 0 means the setting was absent or zero, so the header font falls back to 10
        ' points.
        If Udegisken63 = 0 Then Udegisken63 = 10
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Udegisken64)

        ' Only these five texts are matched. Any other value leaves UStil at its default 0, which
        ' is FontStyle.Regular.
        Select Case (Udegisken64)
            Case "Kalın"
                UStil = Drawing.FontStyle.Bold

            Case "Italik"
                UStil = Drawing.FontStyle.Italic

            Case "Normal"
                UStil = Drawing.FontStyle.Regular

            Case "Ustu Cizili"
                UStil = Drawing.FontStyle.Strikeout

            Case "Altı Cizili"
                UStil = Drawing.FontStyle.Underline

        End Select
        ' aFont1 is the header font. It draws the customer, tax and date fields, and its line
        ' height also sets the item row spacing below. The size is taken in points.
        aFont1 = New Drawing.Font(UFontAdı, Udegisken63, UStil)

        Dim Udegisken65 As String
        Dim Udegisken66 As Integer
        Dim Udegisken67 As String

        Dim aFont2 As Drawing.Font
        Dim AStil As Drawing.FontStyle

        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Udegisken65)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Udegisken66)
        ' The footer font falls back to 9 points, one smaller than the header default.
        If Udegisken66 = 0 Then Udegisken66 = 9
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Udegisken67)

        Select Case (Udegisken67)
            Case "Kalın"
                AStil = Drawing.FontStyle.Bold

            Case "Italik"
                AStil = Drawing.FontStyle.Italic

            Case "Normal"
                AStil = Drawing.FontStyle.Regular

            Case "Ustu Cizili"
                AStil = Drawing.FontStyle.Strikeout

            Case "Altı Cizili"
                AStil = Drawing.FontStyle.Underline

        End Select
        ' aFont2 draws the item rows and every totals and breakdown field.
        aFont2 = New Drawing.Font(Udegisken65, Udegisken66, AStil)

        Dim AdSinir, AdresSinir As Integer
        ' SayfaSayisi stays 1 and is read only in the page-continuation test at the end.
        Dim SayfaSayisi As Integer = 1

        ' These character limits decide when the name and address are split over two positions.
        ' With a limit of 0, any non-empty text counts as too long.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", AdSinir)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", AdresSinir)


        Dim DizePara1 As Object
        Dim yazi, Vyazi, Vnyazi As String
        Dim Aciklama As String


        yazi = Nothing
        PrintDocument1.DocumentName = "Fatura"
        ' yxx and ychk both start at 0; ychk is the running line count that positions item rows.
        Dim yxx As Integer = Nothing
        Dim ychk As Integer
        Dim YPoz As Single
        Dim Summary As Integer = Nothing
        ychk = Nothing
        yxx = Nothing
        PrintDocument1.DefaultPageSettings.Landscape = False     'kagit yonu sabit dikey
        Dim pen1 As New Pen(Color.Black)
        pen1.DashStyle = Drawing2D.DashStyle.Solid

        ' The name is Cari_Adi, Ad and Soyad joined by single spaces. When no customer row exists,
        ' yazi stays Nothing, Len gives 0 and the single-line branch below runs.
        If DataGridView1.RowCount > 0 Then
            yazi = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value
        End If
        ' Example with AdSinir 30 and a 45-character name: characters 1-30 go to 'Cari Adı' and
        ' 31-45 go to 'Cari Adı 2'. Only two pieces are drawn, so with a 70-character name
        ' characters 61-70 are not printed.
        If Len(yazi) > AdSinir Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(Mid(UCase(yazi), 1, AdSinir), aFont1, Brushes.Black, i, i2, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(Mid(UCase(yazi), AdSinir + 1, AdSinir), aFont1, Brushes.Black, i, i2, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            ' A name within the limit is drawn whole and upper-cased at 'Cari Adı', and the 'Cari
            ' Adı 2' position is not used.
            e.Graphics.DrawString(UCase(yazi), aFont1, Brushes.Black, i, i2, New StringFormat)

        End If

        ' The address reuses yazi; without a customer row it stays Nothing from above and the
        ' short branch runs.
        If DataGridView1.RowCount > 0 Then
            yazi = DataGridView1.Item("Adres", 0).Value
        End If
        ' The address is split the same way as the name, but the district/province line has its
        ' own layout key per branch: 'Adres 2 (Il/Ilce)' when the address takes two lines and
        ' 'Adres (Il/Ilce)' otherwise, so the design can place it lower in the long case.
        If Len(yazi) > AdresSinir Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(Mid(UCase(yazi), 1, AdresSinir), aFont1, Brushes.Black, i, i2, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(Mid(UCase(yazi), AdresSinir + 1, AdresSinir), aFont1, Brushes.Black, i, i2, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)

            If DataGridView1.RowCount > 0 Then
                ' The district, a backslash and then the province are printed, all upper-cased.
                e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), aFont1, Brushes.Black, i, i2, New StringFormat)
            End If

        Else

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(UCase(yazi), aFont1, Brushes.Black, i, i2, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            If DataGridView1.RowCount > 0 Then
                e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), aFont1, Brushes.Black, i, i2, New StringFormat)
            End If

        End If

        If DataGridView1.RowCount > 0 Then
            Vyazi = DataGridView1.Item("Vergi_Dairesi", 0).Value
            ' The cell value is compared as the text "False". When it matches, Vergi_Kimlik_No is
            ' printed as the tax number; for any other value, TC_Kimlik_No is printed instead.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                Vnyazi = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                Vnyazi = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If

        End If
        ' Without a customer row, Vyazi and Vnyazi are never assigned, so both tax fields receive
        ' Nothing.
        yazi = Vyazi
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont1, Brushes.Black, i, i2, New StringFormat)
        yazi = Vnyazi

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont1, Brushes.Black, i, i2, New StringFormat)
        ' Only the date part is kept. CStr on a Date whose time is midnight gives the date alone,
        ' in the current culture's short date format.
        yazi = CStr(DtFaturaTarihi.Value.Date)

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont1, Brushes.Black, i, i2, New StringFormat)
        yazi = CStr(DtIrsaliyeTarihi.Value.Date)

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont1, Brushes.Black, i, i2, New StringFormat)


        ' The issue time is taken as typed in TextBox2, not derived from a date picker.
        yazi = TextBox2.Text

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont1, Brushes.Black, i, i2, New StringFormat)

        Dim item As Integer
        ' y2 is the last row index; for an empty grid it is -1 and the item loop does not run.
        Dim y2 As Integer = DataGridView2.RowCount - 1

        For item = 0 To y2
            ' Each row's top is the running line count times the header font's line height, plus
            ' the 'ypos' offset. With a line height of 16, 'count' 1 and 'ypos' 200, rows go to
            ' 200, 216 and 232. yxx is never changed, so it adds 0.
            YPoz = yxx + ychk * aFont1.GetHeight(e.Graphics)  'yeni satır
            ' 'ypos' is re-read for every row, but the query does not depend on the row, so it
            ' gives the same offset each time.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", Nothing, deger)
            YPoz = YPoz + deger

            yazi = DataGridView2.Item("Kdv", item).Value
            ' Item columns look up only X; every column of a row shares the same YPoz.
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)

            yazi = DataGridView2.Item("StokKodu", item).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)

            yazi = DataGridView2.Item("StokAdi", item).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)

            ' Product name, quantity and unit are upper-cased; the rate, discount rate and amounts
            ' are printed without case change.
            e.Graphics.DrawString(UCase(yazi), aFont2, Brushes.Black, i, YPoz, New StringFormat)

            yazi = DataGridView2.Item("Miktar", item).Value

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)


            e.Graphics.DrawString(UCase(yazi), aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = DataGridView2.Item("Birim", item).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(UCase(yazi), aFont2, Brushes.Black, i, YPoz, New StringFormat)


            ' FormatNumber gives two decimals with the current culture's separators.
            yazi = FormatNumber(DataGridView2.Item("BirimFiyat", item).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = DataGridView2.Item("IskontoOrani", item).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = FormatNumber(DataGridView2.Item("NetBirimFiyat", item).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", item).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = FormatNumber(DataGridView2.Item("Tutar", item).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)


            yazi = FormatNumber(DataGridView2.Item("NetTutar", item).Value, 2)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz, New StringFormat)

            ' 'count' is the number of header-font lines each item row advances, so 2 gives double
            ' spacing. After the loop, ychk holds the row count times 'count'.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", Nothing, deger)
            ychk = ychk + deger
            ' Clearing yazi means the 'Cizgi' step below receives no text.
            yazi = Nothing

        Next

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)
        yazi = Nothing
        ' Draws a horizontal rule from x 370 to the 'Cizgi' X, at the last item row's YPoz plus
        ' the 'Cizgi' Y. YPoz is the top of the last row, so this Y offset has to allow for that
        ' row's height.
        e.Graphics.DrawLine(pen1, 370, YPoz + i2, i, YPoz + i2)

        '*BRuT Toplam */
        yazi = "BRÜT TOPLAM : "
        ' Totals are placed at YPoz plus their own Y, so the block moves down with the item list:
        ' a last row at 250 and a 'Brüt Toplam' Y of 40 put it at 290. With no item rows, YPoz
        ' stays 0 and these Y values act as absolute positions.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)
        yazi = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        '*Iskonto Toplamı  */

        yazi = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        yazi = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        '*Ara Toplamı  */

        yazi = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        yazi = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        ' This call receives Genel_Toplam and Yazilitutar. Yazilitutar is printed after 'YALNIZ :'
        ' further down, so the call has to stay ahead of that step.
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)

        ' Summary starts at the 'pix' value and grows by 15 for each VAT rate and for each
        ' withholding row with a non-zero rate; the grand total is drawn at the final offset.
        ' Example: 'pix' 20, two rates and one withholding row put the VAT lines at +20 and +35,
        ' the withholding at +50 and the grand total at +65.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, deger)
        Summary = deger
        Dim i22 As Integer
        Dim y22 As Integer = DataGridView9.RowCount - 1
        For i22 = 0 To y22
            ' The label carries the rate as stored, for example "KDV %18 : ", and the amount
            ' beside it comes from the same DataGridView9 row.
            yazi = "KDV %" & DataGridView9.Item("Kdv", i22).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)
            ' For a Decimal value, Math.Round rounds half to even, so 2.345 becomes 2.34 before
            ' FormatNumber.
            DizePara1 = Math.Round(DataGridView9.Item("Kdv_Tutari", i22).Value, 2)
            yazi = FormatNumber(DizePara1, 2)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)
            Summary = Summary + 15
        Next

        Dim i21 As Integer
        Dim y21 As Integer
        y21 = DataGridView3.RowCount - 1
        For i21 = 0 To y21

            ' Zero-rate groups from the withholding query are skipped here and do not advance
            ' Summary.
            If DataGridView3.Item("TevkifatOrani", i21).Value > 0 Then

                yazi = "% " & DataGridView3.Item("TevkifatOrani", i21).Value & " " & "TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
                e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)

                ' TevfikatToplami is the summed withholding amount for this rate and reason code,
                ' rounded to two places like the VAT amounts.
                DizePara1 = Math.Round(DataGridView3.Item("TevfikatToplami", i21).Value, 2)
                yazi = FormatNumber(DizePara1, 2)

                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
                e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)
                Summary = Summary + 15
            End If
        Next
        '* Kdv Matrahlar Başlık  */

        yazi = "KDV %"
        ' The header row of the base-amount table sits at YPoz plus each label's Y, with no extra
        ' offset. Data rows start 15 below it because xSummary begins at 15.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        yazi = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)

        yazi = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2, New StringFormat)
        '* Kdv Matrahlar Baslık Bitis */

        Dim xSummary As Integer = 15
        Dim i24 As Integer
        Dim y7 As Integer = DataGridView9.RowCount - 1
        ' xSummary is a second offset, independent of Summary. It starts at 15, grows by 15 per
        ' VAT rate and then by 30 per non-zero withholding row, and it positions the base-amount
        ' rows, the reason texts and the amount text.
        For i24 = 0 To y7


            '* Kdv Matrahlar */

            yazi = "MATRAH %" & DataGridView9.Item("Kdv", i24).Value & " : "


            DizePara1 = Math.Round(DataGridView9.Item("Tutar", i24).Value, 2)

            yazi = yazi & FormatNumber(DizePara1, 2) & ""
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)

            yazi = DataGridView9.Item("Kdv", i24).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            ' The rate is printed bare; the percent sign appears only in the column header.
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + xSummary, New StringFormat)


            DizePara1 = Math.Round(DataGridView9.Item("Kdv_Tutari", i24).Value, 2)
            yazi = FormatNumber(DizePara1, 2)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + xSummary, New StringFormat)

            ' The base amount is Tutar, the sum of discounted ex-VAT amounts for that rate, from
            ' the same DataGridView9 row as the VAT amount.
            DizePara1 = Math.Round(DataGridView9.Item("Tutar", i24).Value, 2)
            yazi = FormatNumber(DizePara1, 2)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
            e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + xSummary, New StringFormat)

            xSummary = xSummary + 15
        Next


        Dim i23 As Integer
        Dim y23 As Integer = DataGridView3.RowCount - 1
        ' Each non-zero withholding row adds 15 before drawing and 15 after, which leaves a blank
        ' line between entries. Example: after two VAT rates xSummary is 45; one withholding row
        ' is drawn at +60 and xSummary ends at 75, where 'YALNIZ' is placed.
        For i23 = 0 To y23

            If DataGridView3.Item("TevkifatOrani", i23).Value > 0 Then
                xSummary = xSummary + 15

                Dim sql1 As String = "SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & DataGridView3.Item("ReasonCode", i23).Value & "'"
                strdeger_al(sql1, "Aciklama", "", Aciklama)

                ' The description is looked up in TBLTVKFT by the row's ReasonCode, and only its
                ' first 90 characters are printed after the code.
                yazi = DataGridView3.Item("ReasonCode", i23).Value & " : " & Microsoft.VisualBasic.Left(Aciklama, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
                e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + xSummary, New StringFormat)
                xSummary = xSummary + 15

            End If
        Next


        '* Yazıyla Toplam */

        yazi = "YALNIZ : " & Yazilitutar

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        ' The amount text uses xSummary, so it follows the base-amount and reason rows. The grand
        ' total below uses Summary and follows the VAT and withholding lines, so the two blocks
        ' are positioned independently.
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + xSummary, New StringFormat)
        Try
            yazi = ""
        Catch ex1 As ArgumentOutOfRangeException
        End Try

        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, 40, YPoz + 40 + xSummary, New StringFormat)

        '* Genel Toplam */
        yazi = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        ' The grand total label and amount share Summary as their vertical offset, so adding VAT
        ' rates or withholding rows pushes both down together.
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)

        yazi = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", Nothing, i)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", Nothing, i2)
        e.Graphics.DrawString(yazi, aFont2, Brushes.Black, i, YPoz + i2 + Summary, New StringFormat)

        ' After the For loop, item holds y2 + 1, the number of item rows, and that count is
        ' compared with SayfaSayisi. With 3 rows, item is 3, 3 < 1 is false, and HasMorePages is
        ' set to False.
        If y2 >= 0 AndAlso item < SayfaSayisi Then           ' sayfa bitmedi
            e.HasMorePages = True
            ' pcount and cons are not declared in this method, so their values carry across
            ' PrintPage calls; cons accumulates the line count used on this page.
            pcount += 1
            cons += ychk


        Else               'sayfa bitti
            e.HasMorePages = False       'baskı bitti
        End If

        ' The fonts and pen are released here on the normal path, after the last DrawString that
        ' uses them.
        aFont1.Dispose()
        aFont2.Dispose()
        pen1.Dispose()


    End Sub
 
End Class
