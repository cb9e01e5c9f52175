Imports System.Data.SqlClient

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles each PrintPage event by drawing one invoice for the row selected in
    ''' DataGridSatisFaturalari. Every field's position comes from TBLDZYNTXT, keyed by Alan_Adi,
    ''' and fonts, character limits and offsets come from TBLDZYNTXTSABIT, keyed by Deger_Adi. Both
    ''' are filtered to Dizayn_Turu 'FATURA' and the current company code. Drawing runs in a fixed
    ''' order: customer block, invoice dates, one row per item, totals, VAT and withholding summary,
    ''' tax base table, amount in words, then grand total. Most later positions are offsets from the
    ''' last item row's Y.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' x and y are overwritten before every DrawString with the layout coordinates of the field
        ' about to be drawn. z is the running vertical offset of the VAT and withholding summary
        ' rows.
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        ' satirY is the running offset of the tax base table rows. It also decides where the
        ' amount in words is drawn.
        Dim satirY As Integer
        Dim nums1 As Integer
        Dim deger As String
        Dim Genel_Toplam As Double
        Dim biczgel As String
        Dim Ana_Font_Boyut As Integer
        Dim ana_Font_Stil As FontStyle

        ' Doubling each single quote stops a quote in the company code from closing the string
        ' literal early in the concatenated layout queries below.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        ' Each lookup helper call is given a query, the column to read, a default, and the
        ' variable that the following lines then use as the result.
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "String_Deger", "", biczgel)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Degeri", "0", Ana_Font_Boyut)
        ' A size of 0, the default passed above, falls back to 10 points for the upper font.
        If Ana_Font_Boyut = 0 Then Ana_Font_Boyut = 10
        Dim sk As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "String_Deger", "", sk)
        ' A style text that matches none of these cases leaves ana_Font_Stil at its zero default,
        ' FontStyle.Regular.
        Select Case sk
            Case "Kalın"
                ana_Font_Stil = FontStyle.Bold
            Case "Italik"
                ana_Font_Stil = FontStyle.Italic
            Case "Normal"
                ana_Font_Stil = FontStyle.Regular
            Case "Ustu Cizili"
                ana_Font_Stil = FontStyle.Strikeout
            Case "Altı Cizili"
                ana_Font_Stil = FontStyle.Underline
        End Select

        ' ana_font draws the customer and date header fields. Its height also sets the vertical
        ' step between item rows.
        Dim ana_font As New Font(biczgel, Ana_Font_Boyut, ana_Font_Stil)

        Dim biczgel1 As String
        Dim Sabit_Font_Boyut As Integer
        Dim Sabit_Font_Stil As FontStyle

        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "String_Deger", "", biczgel1)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Degeri", "0", Sabit_Font_Boyut)
        ' The lower font falls back to 9 points when its configured size comes back as 0.
        If Sabit_Font_Boyut = 0 Then Sabit_Font_Boyut = 9
        Dim sk1 As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "String_Deger", "", sk1)
        Select Case sk1
            Case "Kalın"
                Sabit_Font_Stil = FontStyle.Bold
            Case "Italik"
                Sabit_Font_Stil = FontStyle.Italic
            Case "Normal"
                Sabit_Font_Stil = FontStyle.Regular
            Case "Ustu Cizili"
                Sabit_Font_Stil = FontStyle.Strikeout
            Case "Altı Cizili"
                Sabit_Font_Stil = FontStyle.Underline
        End Select

        ' sabit_font draws the item rows, totals, VAT summary, tax base table and amount in words.
        Dim sabit_font As New Font(biczgel1, Sabit_Font_Boyut, Sabit_Font_Stil)

        Dim cariadkarsiniri As Integer
        ' These two limits decide when the customer name and address wrap onto a second line. With
        ' the default 0, any non-empty name or address takes the wrapping branch.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Degeri", "0", cariadkarsiniri)
        Dim adreskarsiniri As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Degeri", "0", adreskarsiniri)

        ' With Total_Page fixed at 1, the paging test at the end can only ask for another page
        ' while counter is below 1.
        Dim Total_Page As Integer = 1

        PrintDocument1.DocumentName = "Fatura"

        Dim counter As Integer
        ' xyuks is never changed here, so item row positions come only from the row counter and
        ' the 'ypos' offset.
        Dim xyuks As Integer = 0
        Dim yw As Integer = 0
        Dim ykeygem As Single = 0 'yukseklik
        Dim ykey1 As Integer = 0 'kaç tane kayıt var
        Dim cari As String = Nothing
        Dim vergidairesi As String = Nothing
        Dim vergino As String = Nothing

        ' counter captures cons as it stands when this page starts. cons itself is advanced at the
        ' end of the method when another page is requested.
        counter = cons

        'set total yw's per page
        yw = e.MarginBounds.Height / ana_font.GetHeight(e.Graphics)
        yw = yw + 4

        PrintDocument1.DefaultPageSettings.Landscape = False

        ' The pen is used only for the rule drawn under the item rows and is disposed at the end.
        Dim kalem As New Pen(Color.Black)
        kalem.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Dim sol As String

        ' The customer is looked up by the Cari_Kodu of the grid's current row and the company
        ' code. If no cell is current, CurrentCell is Nothing and the RowIndex access throws.
        sol = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        Dim cmdsira As New SqlCommand(sol, baglanti)
        cmdsira.Parameters.AddWithValue("@Cari_Kod", Convert.ToString(DataGridSatisFaturalari.Item("Cari_Kodu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
        cmdsira.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' ExecuteReader needs baglanti to be open already. This reader is closed before the
        ' invoice header query runs.
        Dim dr As SqlDataReader = cmdsira.ExecuteReader

        ' When no customer row matches, the whole name, address and tax block is skipped, but the
        ' rest of the invoice still prints.
        If dr.Read Then

            ' Company name, first name and surname are joined with single spaces and uppercased
            ' when drawn.
            cari = dr.Item("Cari_Adi") & " " & dr.Item("Ad") & " " & dr.Item("Soyad")

            ' A too-long name is split across the 'Cari Adı' and 'Cari Adı 2' positions. With a
            ' limit of 30 and a 45-character name, the first line gets characters 1–30 and the
            ' second gets 31–45. Anything past character 60 is not printed.
            If Len(cari) > cariadkarsiniri Then
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(Mid(UCase(cari), 1, cariadkarsiniri), ana_font, Brushes.Black, x, y, New StringFormat())
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(Mid(UCase(cari), cariadkarsiniri + 1, cariadkarsiniri), ana_font, Brushes.Black, x, y, New StringFormat())
            Else
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(UCase(cari), ana_font, Brushes.Black, x, y, New StringFormat())
            End If

            cari = dr.Item("Adres")

            ' The address wraps the same way as the name. The district and province line then uses
            ' a separate position, 'Adres 2 (Il/Ilce)' rather than 'Adres (Il/Ilce)', so it can
            ' sit below the second address line.
            If Len(cari) > adreskarsiniri Then
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(Mid(UCase(cari), 1, adreskarsiniri), ana_font, Brushes.Black, x, y, New StringFormat())
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(Mid(UCase(cari), adreskarsiniri + 1, adreskarsiniri), ana_font, Brushes.Black, x, y, New StringFormat())
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)

                ' District and province are joined with a backslash and uppercased, giving a line
                ' such as "ILCE \ IL".
                e.Graphics.DrawString(UCase(dr.Item("Ilce") & " \ " & dr.Item("Il")), ana_font, Brushes.Black, x, y, New StringFormat())

            Else
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(UCase(cari), ana_font, Brushes.Black, x, y, New StringFormat())
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(UCase(dr.Item("Ilce") & " \ " & dr.Item("Il")), ana_font, Brushes.Black, x, y, New StringFormat())
            End If

            ' The tax office and tax number are printed as stored, without uppercasing or
            ' truncation.
            vergidairesi = dr.Item("Vergi_Dairesi")
            vergino = dr.Item("Vergi_Kimlik_No")

            cari = vergidairesi
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, ana_font, Brushes.Black, x, y, New StringFormat())

            cari = vergino
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, ana_font, Brushes.Black, x, y, New StringFormat())

        End If


        dr.Close()
        cmdsira.Dispose()

        Dim sol4 As String
        ' The invoice header is read by IslemNo with F=0. If no row matches, dates, items, totals
        ' and summaries are all skipped, ykey1 stays 0, and no further page is requested.
        sol4 = "SELECT * FROM TBL_SGFATURA WHERE  IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F=0"
        Dim cmdsira4 As New SqlCommand(sol4, baglanti)
        cmdsira4.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
        cmdsira4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' dr4 stays open until the end of the method while the item, total, VAT and withholding
        ' readers run on the same connection. baglanti therefore has to allow multiple active
        ' result sets.
        Dim dr4 As SqlDataReader = cmdsira4.ExecuteReader

        If dr4.Read Then

            ' Format with "dd.MM.yyyy" gives a two-digit day and month and a four-digit year,
            ' separated by dots.
            cari = Format(dr4.Item("Tarih"), "dd.MM.yyyy")
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, ana_font, Brushes.Black, x, y, New StringFormat())

            cari = Format(dr4.Item("Irsaliye_Tarihi"), "dd.MM.yyyy")
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, ana_font, Brushes.Black, x, y, New StringFormat())

            ' The time field is printed with its default ToString text, with no format applied.
            cari = dr4("Zaman").ToString
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, ana_font, Brushes.Black, x, y, New StringFormat())

            Dim sol2 As String
            ' Each row of TBLFTKALEM for this IslemNo becomes one printed item line, in the order
            ' the reader returns them.
            sol2 = "Select * FROM TBLFTKALEM WHERE  IslemNo=@IslemNo"
            Dim cmdsira2 As New SqlCommand(sol2, baglanti)
            cmdsira2.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
            Dim dr2 As SqlDataReader = cmdsira2.ExecuteReader

            While dr2.Read
                ' The row's Y is the row counter times the header font's line height. For example,
                ' with a height of 15.6, ykey1 at 2 and 'ypos' at 300, the row is drawn at 0 +
                ' 31.2 + 300 = 331.2.
                ykeygem = xyuks + ykey1 * ana_font.GetHeight(e.Graphics)

                ' The 'ypos' offset is re-read for every row and added to that row's Y. It shifts
                ' the whole item block down the page.
                anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Artis_Orani", 0, nums1)
                ykeygem += nums1

                cari = dr2.Item("Kdv")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                ' Item columns read only X from the layout. Every column of a row shares the same
                ' computed Y, ykeygem.
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = dr2.Item("StokKodu")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = dr2.Item("StokAdi")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(UCase(cari), sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = dr2.Item("Miktar")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(UCase(cari), sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = dr2.Item("Birim")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(UCase(cari), sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                ' FormatNumber gives two decimals with the current culture's separators. For
                ' example, 1234.5 becomes "1,234.50" under an English culture and "1.234,50" under
                ' a Turkish one.
                cari = FormatNumber(dr2.Item("BirimFiyat"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = dr2.Item("IskontoOrani")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = FormatNumber(dr2.Item("NetBirimFiyat"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = FormatNumber(dr2.Item("BirimFiyatIndirimliKdvHaric"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())



                cari = FormatNumber(dr2.Item("Tutar"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                cari = FormatNumber(dr2.Item("NetTutar"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem, New StringFormat())

                ' The 'count' value is how many line heights each item advances. With 1, rows
                ' stand one font height apart. With 0, every row is drawn over the previous one.
                anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Artis_Orani", 0, nums1)
                ykey1 = ykey1 + nums1
                cari = Nothing
            End While
            dr2.Close()
            cmdsira2.Dispose()
            ' After the loop, ykeygem still holds the last item row's top rather than the space
            ' below it. The 'Cizgi' Y is therefore an offset from that row. If there were no
            ' items, ykeygem is 0 and the offset acts as an absolute position.
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

            cari = Nothing

            ' The rule runs from a fixed X of 370 to the 'Cizgi' X, at the same height as the
            ' 'Cizgi' position.
            e.Graphics.DrawLine(kalem, 370, ykeygem + y, x, ykeygem + y)

            Dim sol_ As String
            ' Gross is the sum of Tutar, and discount is gross minus the discounted pre-VAT sum.
            ' For example, lines of 100 and 50 discounted to 90 and 50 give gross 150, discount 10
            ' and subtotal 140. Grouping by IslemNo yields at most one row, and none when there
            ' are no items.
            sol_ = " Select SUM(TUTAR) AS BrutToplam, " _
          & " SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami , " _
          & " SUM(TutarIndirimliKdvHaric) As Ara_Toplam , " _
          & " SUM(NetTutar) As Genel_Toplam , " _
          & " IslemNo from tblftkalem where IslemNo=@IslemNo GROUP by IslemNo "
            Dim cmdsira_ As New SqlCommand(sol_, baglanti)
            cmdsira_.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
            Dim dr_ As SqlDataReader = cmdsira_.ExecuteReader
            If dr_.Read Then
                ' FormatNumber returns text that is converted back into the Double, which rounds
                ' it to two decimals. If no totals row is read, Genel_Toplam stays 0 and the grand
                ' total prints as 0.00.
                Dim parc As Double = dr_.Item("Genel_Toplam")
                Genel_Toplam = FormatNumber(parc, 2)
                cari = "BRÜT TOPLAM : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                cari = FormatNumber(dr_.Item("BrutToplam"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                cari = "ISKONTO TOPLAMI : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                cari = FormatNumber(dr_.Item("Iskonto_Toplami"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                cari = "ARA TOPLAM : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                cari = FormatNumber(dr_.Item("Ara_Toplam"), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

                ' Yazilitutar, set here from the unrounded grand total, is what is printed later
                ' after the "YALNIZ : " label. It is not set in this method when no totals row
                ' exists.
                SayıyıYazıyaCevir(dr_.Item("Genel_Toplam"), Yazilitutar)


            End If


            dr_.Close()
            cmdsira_.Dispose()

            ' The 'pix' value, read from the Degeri column, is the starting offset z for the VAT
            ' and withholding summary rows.
            anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Degeri", 0, nums1)
            z = nums1

            Dim sqlEmir5 As String
            ' One row per non-zero VAT rate. The VAT amount is the discounted pre-VAT base times
            ' the rate over 100, so a base of 200 at rate 18 gives 36. The same reader is run
            ' again later for the tax base table.
            sqlEmir5 = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , " _
              & "SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo " _
              & "FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"
            Dim cmd5 As New SqlCommand(sqlEmir5, baglanti)
            cmd5.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
            Dim dr5 As SqlDataReader = cmd5.ExecuteReader

            While dr5.Read


                cari = "KDV %" & dr5("Kdv") & " : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

                cari = FormatNumber(Math.Round(dr5("Kdv_Tutari"), 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

                ' Each VAT rate row moves z down 15 units. The withholding rows continue from that
                ' point, and the grand total is drawn at the final z. For example, with 'pix' 20,
                ' two rates and one withholding row, the rows sit at offsets 20, 35 and 50, and
                ' the grand total at 65.
                z = z + 15

            End While

            Dim sqlEmir51 As String
            ' Withholding is grouped by rate and reason code, so each combination gives one
            ' summary row. This reader is re-run later to print the reason texts.
            sqlEmir51 = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo " _
              & "FROM         dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo " _
              & " GROUP BY TevkifatOrani,IslemNo,ReasonCode"
            Dim cmd51 As New SqlCommand(sqlEmir51, baglanti)
            cmd51.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value))
            Dim dr51 As SqlDataReader = cmd51.ExecuteReader

            While dr51.Read

                ' Only rows with a positive withholding rate are printed. A NULL rate would make
                ' CDbl throw here.
                If CDbl(dr51("TevkifatOrani")) > 0 Then

                    cari = "% " & dr51("TevkifatOrani") & " TEVKIFAT : "
                    anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                    anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                    e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

                    ' The alias is spelled TevfikatToplami in the query, and SqlDataReader falls
                    ' back to a case-insensitive name match, so "Tevfikattoplami" still finds it.
                    cari = FormatNumber(Math.Round(CDbl(dr51("Tevfikattoplami")), 2), 2)
                    anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                    anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                    e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

                    z = z + 15

                End If

            End While

            ' The three tax base table headings use ykeygem + y with no added offset. The table
            ' rows below start 15 units under them.
            cari = "KDV %"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

            cari = "KDV TUTARI"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())

            cari = "KDV MATRAHI"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y, New StringFormat())


            ' satirY restarts at 15, so the first table row sits one 15-unit step below the
            ' headings.
            satirY = 15
            dr5.Close()
            ' A SqlDataReader reads forward only, so the VAT grouping is read a second time by
            ' closing the reader and running cmd5 again.
            dr5 = cmd5.ExecuteReader

            While dr5.Read

                cari = "MATRAH %" & dr5("Kdv") & " : " & FormatNumber(Math.Round(CDbl(dr5("Tutar")), 2), 2) & ""

                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)

                ' The first table column shows the VAT rate on its own. The amount and base follow
                ' in their own columns.
                cari = dr5("Kdv")
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + satirY, New StringFormat())

                cari = FormatNumber(Math.Round(CDbl(dr5("Kdv_Tutari")), 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + satirY, New StringFormat())

                cari = FormatNumber(Math.Round(CDbl(dr5("Tutar")), 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + satirY, New StringFormat())

                ' Each tax base row adds 15 to satirY. For example, two rates leave it at 45 after
                ' the loop.
                satirY = satirY + 15

            End While
            dr5.Close()
            cmd5.Dispose()

            dr51.Close()
            ' Second pass over the withholding groups to print the reason texts. Only rows with a
            ' positive rate are printed, as in the summary pass.
            dr51 = cmd51.ExecuteReader
            While dr51.Read

                If CDbl(dr51("TevkifatOrani")) > 0 Then
                    ' Each printed reason adds 30 to satirY, 15 before and 15 after. With two
                    ' rates and one reason, the amount in words lands at offset 75 instead of 45.
                    satirY = satirY + 15
                    ' The reason description from TBLTVKFT is looked up by ReasonCode. Only its
                    ' first 90 characters are printed, after the code.
                    strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & dr51("ReasonCode") & "'", "Aciklama", "", deger)

                    cari = dr51("ReasonCode") & " : " & Strings.Left(deger, 90)
                    anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
                    anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
                    e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

                    satirY = satirY + 15
                End If

            End While

            dr51.Close()
            cmd51.Dispose()

            ' The amount in words is drawn below the tax base table and reason lines, at the
            ' 'Yazıyla Tutar' position plus satirY.
            cari = "YALNIZ : " & Yazilitutar
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + satirY, New StringFormat())

            Try

                cari = ""

            Catch ex As ArgumentOutOfRangeException
            End Try
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, 40, (ykeygem + 40) + satirY, New StringFormat())

            cari = "GENEL TOPLAM : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            ' The grand total label and value use the final z. That places them just below the
            ' last VAT or withholding summary row.
            e.Graphics.DrawString(cari, sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='FATURA' AND Sirket_Kodu='" + SirketKodu + "'", "Y", 0, y)
            ' Genel_Toplam was already rounded to two decimals when it was read and is formatted
            ' again for display.
            e.Graphics.DrawString(FormatNumber(Genel_Toplam, 2), sabit_font, Brushes.Black, x, ykeygem + y + z, New StringFormat())

        End If


        ' The invoice header reader is closed only now, after every reader nested under it has
        ' been closed.
        dr4.Close()
        cmdsira4.Dispose()
        ' Both fonts and the pen are created on each PrintPage call and disposed here, so every
        ' page builds its own.
        ana_font.Dispose()
        sabit_font.Dispose()
        kalem.Dispose()

        ' Another page is requested only if items were printed and counter was below Total_Page.
        ' With cons at 0 and three items at 'count' 1, the first call requests a page and moves
        ' cons to 3. The next call sees counter 3, which is not below 1, and ends the job.
        If ykey1 > 0 AndAlso counter < Total_Page Then
            e.HasMorePages = True
            ' pcount grows by one for each extra page requested. cons grows by the row counter
            ' reached on this page.
            pcount += 1
            cons += ykey1
        Else
            e.HasMorePages = False
        End If
    End Sub

End Class
