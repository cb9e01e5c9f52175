Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Web
Imports System.Security.Cryptography
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the invoice. It first fills five hidden grids from the database: VAT per
    ''' rate (DataGridView9), withholding per rate and reason (DataGridView3), invoice totals
    ''' (DataGridView5), all line items (DataGridView2) and the customer record (DataGridView1).
    ''' Then it draws each field at the X and Y stored in TBLDZYNTXT for that field name, design
    ''' type FATURA and the current company. Font, size, style, character limits and row spacing
    ''' come from TBLDZYNTXTSABIT under the same design type and company.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage



        Dim SatirSayisi As Integer
        Dim x As Integer
        Dim stil As FontStyle
        Dim stil1 As FontStyle
        Dim y As Integer
        Dim say2 As Integer
        Dim say3 As Integer
        Dim say4 As Integer

        Dim bdl As New BindingSource
        Dim das As New DataSet
        Dim sorgu As String
        ' Groups the invoice lines by VAT rate and leaves out rate 0. Kdv_Tutari is each line's
        ' discounted, VAT-exclusive amount times the rate over 100, summed per rate. For example,
        ' lines of 1000 and 500 at rate 18 give one row with Tutar 1500 and Kdv_Tutari 270.
        sorgu = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"

        Dim bgl As New SqlCommand(sorgu, baglanti)
        ' The transaction number is bound as a parameter, not built into the SQL text, so quotes
        ' in TxtIslemNo need no escaping here.
        bgl.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim bda As New SqlDataAdapter(bgl)
        bda.Fill(das, "TBLkdv")
        bdl.DataSource = das.Tables("TBLkdv")
        DataGridView9.DataSource = bdl
        DataGridView9.Refresh()
        ' N2 shows the two amount columns with two decimals and group separators in the grid.
        DataGridView9.Columns("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("Tutar").DefaultCellStyle.Format = "N2"
        Dim bdl1 As New BindingSource
        Dim das1 As New DataSet
        Dim sorgu1 As String
        ' Groups withholding by rate, transaction and reason code, and rate 0 rows are kept too.
        ' The two loops over DataGridView3 further down skip every row whose TevkifatOrani is not
        ' above zero.
        sorgu1 = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"

        Dim bgl1 As New SqlCommand(sorgu1, baglanti)
        bgl1.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim bda1 As New SqlDataAdapter(bgl1)
        bda1.Fill(das1, "TBLtvk")
        bdl1.DataSource = das1.Tables("TBLtvk")
        DataGridView3.DataSource = bdl1
        DataGridView3.Refresh()
        Dim bdl2 As New BindingSource
        Dim das2 As New DataSet
        Dim sorgu2 As String
        ' Builds one totals row for the transaction. The discount total is the gross total minus
        ' the discounted VAT-exclusive total. For example, Tutar 1200 and TutarIndirimliKdvHaric
        ' 1000 give BrutToplam 1200, Iskonto_Toplami 200 and Ara_Toplam 1000. Genel_Toplam is the
        ' sum of NetTutar.
        sorgu2 = " Select SUM(TUTAR) AS BrutToplam, " & _
                " SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami , " & _
                " SUM(TutarIndirimliKdvHaric) As Ara_Toplam , " & _
                " SUM(NetTutar) As Genel_Toplam , " & _
                " IslemNo from tblftkalem where IslemNo=@IslemNo GROUP by IslemNo "


        Dim bgl2 As New SqlCommand(sorgu2, baglanti)
        bgl2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim bda2 As New SqlDataAdapter(bgl2)
        bda2.Fill(das2, "TBLalttop")
        bdl2.DataSource = das2.Tables("TBLalttop")
        DataGridView5.DataSource = bdl2
        DataGridView5.Refresh()
        ' No totals row means the transaction has no lines, so nothing is drawn. HasMorePages
        ' keeps its default of False, and the print job ends after this page.
        If DataGridView5.RowCount = 0 Then Exit Sub


        Dim bdl3 As New BindingSource
        Dim das3 As New DataSet
        Dim sorgu3 As String
        ' Loads every column of the transaction's lines. The drawing loop below reads them by
        ' name, e.g. Kdv, StokKodu, StokAdi, Miktar, BirimFiyat, NetTutar.
        sorgu3 = "SELECT * FROM TBLFTKALEM WHERE  IslemNo=@IslemNo"

        Dim bgl3 As New SqlCommand(sorgu3, baglanti)
        bgl3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim bda3 As New SqlDataAdapter(bgl3)
        bda3.Fill(das3, "TBLcarbil")
        bdl3.DataSource = das3.Tables("TBLcarbil")
        DataGridView2.DataSource = bdl3
        DataGridView2.Refresh()
        Dim bdl4 As New BindingSource
        Dim das4 As New DataSet
        Dim sorgu4 As String
        ' The customer is looked up by both its code and the company code. Only row 0 of the
        ' result is read below.
        sorgu4 = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu" 'Kod
        Dim bgl4 As New SqlCommand(sorgu4, baglanti)
        bgl4.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        bgl4.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim bda4 As New SqlDataAdapter(bgl4)
        bda4.Fill(das4, "TBLcarbil")
        bdl4.DataSource = das4.Tables("TBLcarbil")
        DataGridView1.DataSource = bdl4
        DataGridView1.Refresh()

        Dim yazitip As String
        Dim ayaryazi As Integer
        Dim styleyazi As String
        ' Quotes are doubled once here because every design lookup below concatenates this value
        ' into its SQL text.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", yazitip)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", ayaryazi)
        ' A missing or zero size setting falls back to 10 points for the upper font.
        If ayaryazi = 0 Then ayaryazi = 10
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", styleyazi)
        ' Maps the stored Turkish style name to a FontStyle. Any other text leaves stil at 0,
        ' which is FontStyle.Regular.
        If styleyazi = "Kalın" Then
            stil = FontStyle.Bold
        ElseIf styleyazi = "Italik" Then
            stil = FontStyle.Italic
        ElseIf styleyazi = "Normal" Then
            stil = FontStyle.Regular
        ElseIf styleyazi = "Ustu Cizili" Then
            stil = FontStyle.Strikeout
        ElseIf styleyazi = "Altı Cizili" Then
            stil = FontStyle.Underline
        End If




        ' The upper font is used for the header block: customer name, address, tax office, tax
        ' number, dates and time.
        Dim transakalem As New Font(yazitip, ayaryazi, stil)
        Dim yazitip1 As String
        Dim ayaryazi1 As Integer
        Dim styleyazi1 As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", yazitip1)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", ayaryazi1)
        ' A missing or zero size setting falls back to 9 points for the lower font, which draws
        ' the line items and everything below them.
        If ayaryazi1 = 0 Then ayaryazi1 = 9
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", styleyazi1)
        If styleyazi1 = "Kalın" Then
            stil1 = FontStyle.Bold
        ElseIf styleyazi1 = "Italik" Then
            stil1 = FontStyle.Italic
        ElseIf styleyazi1 = "Normal" Then
            stil1 = FontStyle.Regular
        ElseIf styleyazi1 = "Ustu Cizili" Then
            stil1 = FontStyle.Strikeout
        ElseIf styleyazi1 = "Altı Cizili" Then
            stil1 = FontStyle.Underline
        End If


        ' The lower font gets its own name, size and style, read from the 'Alt Font' settings in
        ' the same way as the upper one.
        Dim transakalem1 As New Font(yazitip1, ayaryazi1, stil1)


        Dim caradiboy As Integer
        Dim adresboy As Integer
        ' The limits set how many characters of the customer name and of the address fit on one
        ' printed line. Longer text is split over two positions. A missing setting reads as 0.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", caradiboy)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", adresboy)

        Dim vergidaire, vergikimlik As String
        Dim aciklama, aciklama1 As String


        Dim Ara_Toplam, Sayp, i, Toplam, toplam1, liste, Kdv_Artisi, sayt As Integer
        Dim AraToplamArtmis As Single
        Sayp = 1
        PrintDocument1.DocumentName = "Fatura"
        toplam = 0
        Ara_Toplam = 0
        say4 = 0
        AraToplamArtmis = 0
        Kdv_Artisi = 0

        aciklama = Nothing
        vergidaire = Nothing
        vergikimlik = Nothing


        SatirSayisi = cons
        ' Counts how many lines of the upper font fit in the margin height, plus 4. For example, a
        ' margin height of 1000 and a line height of 16 give 62.5, which CInt rounds to 62, then
        ' 66.
        say4 = CInt(e.MarginBounds.Height / transakalem.GetHeight(e.Graphics))
        say4 = say4 + 4

        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim pen As New Pen(Color.Black)
        pen.DashStyle = Drawing2D.DashStyle.Solid

        ' Joins company name, first name and surname from the first customer row with spaces, so a
        ' person without a company name still gets a readable line.
        aciklama = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value

        ' When the name is longer than the limit, the first caradiboy characters go to 'Cari Adı'
        ' and the next caradiboy characters go to 'Cari Adı 2'. With a limit of 30 and a
        ' 45-character name, characters 1–30 and 31–45 are drawn. Anything past twice the limit is
        ' not printed.
        If Len(aciklama) > caradiboy Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(aciklama), 1, caradiboy), transakalem, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(aciklama), caradiboy + 1, caradiboy), transakalem, Brushes.Black, x, y, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(UCase(aciklama), transakalem, Brushes.Black, x, y, New StringFormat)
        End If


        If DataGridView1.RowCount > 0 Then
            aciklama = DataGridView1.Item("Adres", 0).Value
        End If
        ' The address follows the same split as the name. The district and province line uses a
        ' different position name, 'Adres 2 (Il/Ilce)' or 'Adres (Il/Ilce)', so the design can
        ' move it below the second address line only when that line exists.
        If Len(aciklama) > adresboy Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(aciklama), 1, adresboy), transakalem, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(aciklama), adresboy + 1, adresboy), transakalem, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            ' District and province are joined with a backslash and upper-cased, e.g. district A
            ' and province B print as "A \ B".
            e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), transakalem, Brushes.Black, x, y, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(UCase(aciklama), transakalem, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), transakalem, Brushes.Black, x, y, New StringFormat)
        End If
        If DataGridView1.RowCount > 0 Then
            vergidaire = DataGridView1.Item("Vergi_Dairesi", 0).Value
            ' When Sahis_Sirketi reads as False, the tax identification number is printed.
            ' Otherwise the national identity number takes the same 'Vergi No' position.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                vergikimlik = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                vergikimlik = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If


        End If


        aciklama = vergidaire
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem, Brushes.Black, x, y, New StringFormat) 'vergi dairesi
        aciklama = vergikimlik
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem, Brushes.Black, x, y, New StringFormat) 'vergi kimlik no
        ' .Date drops the time part, so converting the value to the string aciklama gives the date
        ' without a time.
        aciklama = DtFaturaTarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem, Brushes.Black, x, y, New StringFormat) 'düzenleme tarihi

        aciklama = DtIrsaliyeTarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem, Brushes.Black, x, y, New StringFormat) 'irsaliye TARİHİ

        ' The issue time comes from TextBox2 as it is typed on the form.
        aciklama = TextBox2.Text

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem, Brushes.Black, x, y, New StringFormat) 'düzenleme saati

        ' Draws one line item per row. Only X is read for each column. All columns of a row share
        ' the Y in AraToplamArtmis, which is the row height times Kdv_Artisi plus the 'ypos'
        ' offset. For example, with a height of 14, ypos 300 and count 1, rows 0, 1 and 2 print at
        ' 300, 314 and 328.
        For SatirSayisi = 0 To DataGridView2.RowCount - 1
            AraToplamArtmis = Ara_Toplam + (Kdv_Artisi * transakalem.GetHeight(e.Graphics))
            ' The 'ypos' setting is read again on every row and added after the row offset, so it
            ' sets where the first item row starts.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, sayt)
            AraToplamArtmis = AraToplamArtmis + sayt
            aciklama = DataGridView2.Item("Kdv", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            aciklama = DataGridView2.Item("StokKodu", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            aciklama = DataGridView2.Item("StokAdi", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(aciklama), transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            aciklama = DataGridView2.Item("Miktar", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(aciklama), transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            aciklama = DataGridView2.Item("Birim", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(aciklama), transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            ' Money columns go through FormatNumber with two decimals. Rate, quantity and unit are
            ' drawn as stored.
            aciklama = FormatNumber(DataGridView2.Item("BirimFiyat", SatirSayisi).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)
            aciklama = DataGridView2.Item("IskontoOrani", SatirSayisi).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)


            aciklama = FormatNumber(DataGridView2.Item("NetBirimFiyat", SatirSayisi).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)

            aciklama = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", SatirSayisi).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)


            aciklama = FormatNumber(DataGridView2.Item("Tutar", SatirSayisi).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)


            aciklama = FormatNumber(DataGridView2.Item("NetTutar", SatirSayisi).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis, New StringFormat)

            ' The 'count' setting is the number of font heights each row moves down. A value of 2
            ' leaves a blank line between items, and 0 prints every row at the same Y.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, sayt)
            Kdv_Artisi = Kdv_Artisi + sayt

            aciklama = Nothing
        Next SatirSayisi


        ' After the loop AraToplamArtmis still holds the last item row's Y. Every footer position
        ' below is that value plus the design Y, so the footer moves down as more items are
        ' printed.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)

        aciklama = Nothing 'BRÜT TOPLAM : cizgi ustu

        ' The separator line starts at a fixed X of 370 and ends at the X of the 'Cizgi' position,
        ' at the same height as that position.
        e.Graphics.DrawLine(pen, 370, AraToplamArtmis + y, x, AraToplamArtmis + y)

        aciklama = "BRÜT TOPLAM : "


        ' Each total is drawn as a label and a value, each with its own position, so the design
        ' can align the labels and the numbers separately.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)

        aciklama = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)


        aciklama = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)

        aciklama = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)


        aciklama = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)

        aciklama = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat)

        ' Converts the grand total to words in Yazilitutar, which is printed after 'YALNIZ'
        ' further down.
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)

        ' 'pix' is the starting offset of the VAT-rate rows under the footer. Each VAT row adds
        ' 15. For example, pix 20 puts the first rate at +20 and the second at +35. The
        ' withholding rows and the grand total continue from the same running say2.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, sayt)

        say2 = sayt
        For liste = 0 To DataGridView9.RowCount - 1

            ' The label shows the rate, e.g. rate 18 gives "KDV %18 : ".
            aciklama = "KDV %" & DataGridView9.Item("Kdv", liste).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat)

            ' The VAT amount is rounded to two places before formatting, so the printed figure
            ' matches a two-decimal rounding of the grouped sum.
            aciklama = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", liste).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat)
            say2 = say2 + 15
        Next


        For say3 = 0 To DataGridView3.RowCount - 1

            ' Rows with a zero withholding rate take no space, so say2 only grows for real
            ' withholdings.
            If DataGridView3.Item("TevkifatOrani", say3).Value > 0 Then



                aciklama = "% " & DataGridView3.Item("TevkifatOrani", say3).Value & " TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
                e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat)


                aciklama = FormatNumber(Math.Round(DataGridView3.Item("TevfikatToplami", say3).Value, 2), 2)

                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
                e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat)
                say2 = say2 + 15


            End If

        Next

        ' These three labels head the tax-base table. Its rows are drawn from toplam1 below, which
        ' is counted apart from the say2 column on the left.
        aciklama = "KDV %"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat) 'MAKRAHLAR KDV %

        aciklama = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat) 'MAKRAHLAR KDV TUTARI

        aciklama = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y, New StringFormat) 'MAKRAHLAR KDV MATRAGI

        ' toplam1 starts at 15, so the first tax-base row is one step below its labels.
        toplam1 = 15
        For i = 0 To DataGridView9.RowCount - 1

            aciklama = "MATRAH %" & DataGridView9.Item("Kdv", i).Value & " : " & FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2) & ""
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)

            ' Each VAT rate prints its rate, VAT amount and tax base in three columns at the same
            ' height, and toplam1 moves down 15 after each row.
            aciklama = DataGridView9.Item("Kdv", i).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + toplam1, New StringFormat) 'MAKRAHLAR KDV %

            aciklama = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + toplam1, New StringFormat) 'MAKRAHLAR KDV TUTARI

            aciklama = FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + toplam1, New StringFormat) 'MAKRAHLAR KDV MATRAGI


            toplam1 = toplam1 + 15


        Next


        ' Withholding reasons continue under the tax-base rows, and each reason adds 15 before and
        ' after it. With two VAT rates toplam1 is 45 after the loop before, so one reason is drawn
        ' at +60 and toplam1 ends at 75.
        For i = 0 To DataGridView3.RowCount - 1

            If DataGridView3.Item("TevkifatOrani", i).Value > 0 Then

                toplam1 = toplam1 + 15


                ' The reason text is looked up in TBLTVKFT by the row's reason code. The printed
                ' text is cut to 90 characters after the code and a colon.
                strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & DataGridView3.Item("ReasonCode", i).Value & "'", "Aciklama", "", aciklama1)


                aciklama = DataGridView3.Item("ReasonCode", i).Value & " : " & Microsoft.VisualBasic.Left(aciklama1, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
                e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + toplam1, New StringFormat) 'tevkifat nedeni

                toplam1 = toplam1 + 15

            End If

        Next


        ' The amount in words goes below the last tax-base or reason row, because it uses the
        ' final toplam1.
        aciklama = "YALNIZ : " & Yazilitutar
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + toplam1, New StringFormat) 'yazıyla tutar

        Try

            aciklama = ""
        Catch ex As ArgumentOutOfRangeException

        End Try
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, 40, AraToplamArtmis + 40 + toplam1, New StringFormat)

        aciklama = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        ' The grand total uses say2, so it sits under the last VAT or withholding row in the
        ' left-hand totals column, not under the tax-base table.
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat)
        aciklama = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x) 'genel toplam
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(aciklama, transakalem1, Brushes.Black, x, AraToplamArtmis + y + say2, New StringFormat) 'genel toplam


        ' Setting HasMorePages to True makes the print system raise this event again for another
        ' page. pcount and cons are form fields that carry the page count and the row offset into
        ' that call.
        If SatirSayisi < DataGridView2.RowCount Then
            e.HasMorePages = True
            pcount = pcount + 1
            cons = cons + Kdv_Artisi
        Else
            e.HasMorePages = False
        End If

        ' The fonts and the pen are made anew on every page, so they are released here before the
        ' handler returns.
        transakalem.Dispose()
        transakalem1.Dispose()
        pen.Dispose()

    End Sub
End Class
