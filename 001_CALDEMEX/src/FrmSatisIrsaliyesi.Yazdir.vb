' Prints one page of a sales waybill for the IslemNo typed on the form. The PrintPage handler
' first runs five parameterized queries that load the customer record, the item lines and three
' grouped totals (by KDV rate, by withholding rate and for the whole document) into DataGridViews
' on the form. It then reads fonts, character limits and the X/Y of every printed field from the
' IRSALIYE design tables for the current company code. Header fields go at fixed positions, item
' rows stack downward from a configured start, and every total is offset from the last item row.
' It reads and updates form-level values (cons, pcount, Yazilitutar) and relies on the connection
' baglanti and on anadeger_al and strdeger_al, which are called with a query, a column name, a
' default and the variable that receives the value.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole waybill in one page event. Every field follows the same pattern: put the
    ''' text in sat, look up that field's X into l and Y into c by its Alan_Adi, then draw at (l,
    ''' c), or at (l, slnm + c + offset) for the parts below the item list. Moving a field on paper
    ''' therefore means editing its TBLDZYNTXT row, not this code. Item lines and totals are re-read
    ''' from TBLIRSKALEM on every call, so they reflect saved rows, while the dates, the time and
    ''' the customer code come from form controls.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' l and c are reused for the X and Y of every field and are overwritten by each lookup.
        ' CizgiBoyut also receives three different settings in turn ('ypos', 'count', 'pix'), so
        ' its value only means something right after the lookup that filled it.
        Dim l, k, s, c, i, CizgiBoyut As Integer

        Dim SartAlt As String
        ' altStil is the style of MainFont (the upper font) and SartAltST is the style of AltFont.
        ' If the stored style text matches none of the five cases, they keep the enum default 0,
        ' which is FontStyle.Regular.
        Dim SartAltST, altStil As Drawing.FontStyle

        Dim AltFont As Drawing.Font
        'KDV TOPLAM
        Dim DataBinding As New BindingSource
        Dim DataSet As New DataSet
        ' Returns one row per non-zero KDV rate. Tutar is the discounted net base and Kdv_Tutari
        ' is the tax on it; for example, lines of 600 and 400 at rate 18 give Tutar 1000 and
        ' Kdv_Tutari 180. Zero-rate lines are excluded, so they get no KDV or matrah row on the
        ' page.
        Dim Sorgu As String = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         dbo.TBLIRSKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"
        Dim command As New SqlCommand(Sorgu, baglanti)
        ' The same TxtIslemNo.Text parameter selects the lines for all four TBLIRSKALEM queries,
        ' so they always describe the same document.
        command.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adapter As New SqlDataAdapter(command)
        adapter.Fill(DataSet, "TBLkdv")
        DataBinding.DataSource = DataSet.Tables("TBLkdv") 'TBLkdv burada kullanılan Tablodur
        DataGridView9.DataSource = DataBinding

        DataGridView9.Refresh()
        ' The columns only exist after binding generates them, so the N2 format (two decimals with
        ' group separators) has to be set after DataSource.
        DataGridView9.Columns("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("Tutar").DefaultCellStyle.Format = "N2"
        'tevkfat toplam
        Dim DataBinding2 As New BindingSource
        Dim DataSet2 As New DataSet
        ' Groups withholding by rate and reason code. Groups with a rate of 0 are still returned
        ' here and are skipped when drawing.
        Dim Sorgu2 As String = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         dbo.TBLIRSKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"
        Dim command2 As New SqlCommand(Sorgu2, baglanti)
        command2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adapter2 As New SqlDataAdapter(command2)

        adapter2.Fill(DataSet2, "TBLtvk")
        DataBinding2.DataSource = DataSet2.Tables("TBLtvk") 'TBLtvk burada kullanılan Tablodur
        DataGridView3.DataSource = DataBinding2

        DataGridView3.Refresh()

        Dim DataBinding4 As New BindingSource
        Dim DataSet4 As New DataSet
        ' Returns a single row of document totals. Iskonto_Toplami is the gross amount minus the
        ' discounted net; for example, Tutar 1200 and TutarIndirimliKdvHaric 1000 give a discount
        ' of 200. No row comes back when the IslemNo has no lines, yet the totals section reads
        ' row 0 of this grid.
        Dim Sorgu4 As String = " Select SUM(TUTAR) AS BrutToplam,  SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami ,  SUM(TutarIndirimliKdvHaric) As Ara_Toplam ,  SUM(NetTutar) As Genel_Toplam ,  IslemNo from TBLIRSKALEM where IslemNo=@IslemNo GROUP by IslemNo "
        Dim command4 As New SqlCommand(Sorgu4, baglanti)
        command4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adapter4 As New SqlDataAdapter(command4)
        adapter4.Fill(DataSet4, "TBLalttop")
        DataBinding4.DataSource = DataSet4.Tables("TBLalttop") 'TBLalttop burada kullanılan Tablodur
        DataGridView5.DataSource = DataBinding4
        DataGridView5.Refresh()

        Dim DataBinding3 As New BindingSource
        Dim DataSet3 As New DataSet
        ' Loads every item line of the document. There is no ORDER BY, so rows print in the order
        ' the server returns them; this grid drives the item loop below.
        Dim Sorgu3 As String = "SELECT * FROM TBLIRSKALEM WHERE  IslemNo=@IslemNo"
        Dim command3 As New SqlCommand(Sorgu3, baglanti)
        command3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adapter3 As New SqlDataAdapter(command3)
        adapter3.Fill(DataSet3, "TBLcarbil")
        DataBinding3.DataSource = DataSet3.Tables("TBLcarbil") 'TBLcarbil burada kullanılan Tablodur
        DataGridView2.DataSource = DataBinding3
        DataGridView2.Refresh()

        Dim DataBinding5 As New BindingSource
        Dim DataSet5 As New DataSet
        ' Matches the customer on both the customer code and the logged-in company code. Row 0
        ' supplies the name, address and tax fields, and every read of this grid below is guarded
        ' by RowCount > 0.
        Dim Sorgu5 As String = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
        Dim command5 As New SqlCommand(Sorgu5, baglanti)
        command5.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        command5.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adapter5 As New SqlDataAdapter(command5)
        adapter5.Fill(DataSet5, "TBLcarbil")
        DataBinding5.DataSource = DataSet5.Tables("TBLcarbil") 'TBLcarbil burada kullanılan Tablodur
        DataGridView1.DataSource = DataBinding5
        DataGridView1.Refresh()

        'YAZICI DIZAYN AYARLARI
        '**************************************************************************************************

        Dim UstFontAdı, UstFontStil, AltFontAdı, AltFontStil As String
        Dim UstFontBoyut, sayfaNo, AltFontBoyut As Integer
        ' The company code is quote-escaped once here and then pasted into every design-table
        ' query below. Those queries are built as literal SQL strings, unlike the parameterized
        ' data queries above.
        Dim SirketKodu As String = SqlMetni(FrmGiris.txtsubekodu.Text)
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", UstFontAdı)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", UstFontBoyut)
        If UstFontBoyut = 0 Then UstFontBoyut = 10
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", UstFontStil)
        Select Case UstFontStil
            Case "Kalın"
                altStil = Drawing.FontStyle.Bold
            Case "Italik"
                altStil = Drawing.FontStyle.Italic
            Case "Normal"
                altStil = Drawing.FontStyle.Regular
            Case "Ustu Cizili"
                altStil = Drawing.FontStyle.Strikeout
            Case "Altı Cizili"
                altStil = Drawing.FontStyle.Underline

        End Select

        ' Font requires a size above 0. The size comes from the 'Ust Font Boyut' row, or is 10 when none is stored.
        Dim MainFont As New Drawing.Font(UstFontAdı, UstFontBoyut, altStil)
        '---------------------------------------------------------------------
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", AltFontAdı)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", AltFontBoyut)
        ' Uses the same fallback as the upper font, but with 9 points for the lower font when no
        ' size is stored.
        If AltFontBoyut = 0 Then AltFontBoyut = 9
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", AltFontStil)
        Select Case AltFontStil
            Case "Kalın"
                SartAltST = Drawing.FontStyle.Bold
            Case "Italik"
                SartAltST = Drawing.FontStyle.Italic
            Case "Normal"
                SartAltST = Drawing.FontStyle.Regular
            Case "Ustu Cizili"
                SartAltST = Drawing.FontStyle.Strikeout
            Case "Altı Cizili"
                SartAltST = Drawing.FontStyle.Underline

        End Select

        ' AltFont draws the item rows and every total, while MainFont draws the header fields;
        ' MainFont's height also sets the item row spacing.
        AltFont = New Drawing.Font(AltFontAdı, AltFontBoyut, SartAltST)
        Dim CariAdiKarAdet, AdresKarAdet As Integer
        ' These character limits decide whether the customer name and the address are split over
        ' two lines. Both come back as 0 when no row is stored.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", CariAdiKarAdet)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", AdresKarAdet)
        ''''''''''''''''''''
        Dim sayfaSayisi As Integer = 1

        ' The document name and portrait orientation are set inside the page event, so they are
        ' reapplied on every page.
        PrintDocument1.DocumentName = "Irsaliye"

        Dim maxy As Integer

        Dim topla As Integer = 0
        Dim topla2 As Integer = 0
        Dim line As Integer = 0
        Dim slnm As Single = 0
        Dim bykdk As Integer = 0
        Dim sat As String = Nothing
        maxy = cons
        line = (e.MarginBounds.Height / MainFont.GetHeight(e.Graphics))
        line = line + 4

        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim pen As New Pen(Color.Black)
        pen.DashStyle = Drawing2D.DashStyle.Solid

        ' The printed name joins Cari_Adi, Ad and Soyad with single spaces and is upper-cased by
        ' UCase before drawing.
        If DataGridView1.RowCount > 0 Then sat = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value
        ' A name longer than the limit is split. With a limit of 30 and a 70-character name,
        ' characters 1 to 30 go to 'Cari Adı', characters 31 to 60 go to 'Cari Adı 2', and the
        ' last ten are not drawn.
        If Len(sat) > CariAdiKarAdet Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            e.Graphics.DrawString(Mid(UCase(sat), 1, CariAdiKarAdet), MainFont, Brushes.Black, l, c, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            e.Graphics.DrawString(Mid(UCase(sat), CariAdiKarAdet + 1, CariAdiKarAdet), MainFont, Brushes.Black, l, c, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            e.Graphics.DrawString(UCase(sat), MainFont, Brushes.Black, l, c, New StringFormat)
        End If

        ' The address follows the same split rule with AdresKarAdet. The district/province line
        ' goes to 'Adres 2 (Il/Ilce)' when the address takes two lines and to 'Adres (Il/Ilce)'
        ' otherwise, so the layout can place it under either version.
        If DataGridView1.RowCount > 0 Then sat = DataGridView1.Item("Adres", 0).Value
        If Len(sat) > AdresKarAdet Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            e.Graphics.DrawString(Mid(UCase(sat), 1, AdresKarAdet), MainFont, Brushes.Black, l, c, New StringFormat)


            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(Mid(UCase(sat), AdresKarAdet + 1, AdresKarAdet), MainFont, Brushes.Black, l, c, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)


            ' Prints the district and province upper-cased and separated by " \ ".
            If DataGridView1.RowCount > 0 Then e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), MainFont, Brushes.Black, l, c, New StringFormat)

        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(UCase(sat), MainFont, Brushes.Black, l, c, New StringFormat)

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            If DataGridView1.RowCount > 0 Then e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), MainFont, Brushes.Black, l, c, New StringFormat)
        End If

        Dim vergi_dairesi, vergi_no As String
        If DataGridView1.RowCount > 0 Then

            vergi_dairesi = DataGridView1.Item("Vergi_Dairesi", 0).Value
            ' A Sahis_Sirketi value equal to "False" selects Vergi_Kimlik_No; any other value
            ' selects TC_Kimlik_No. Without a customer row both strings stay Nothing.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                vergi_no = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                vergi_no = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If
        End If
        sat = vergi_dairesi

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, MainFont, Brushes.Black, l, c, New StringFormat)
        sat = vergi_no
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, MainFont, Brushes.Black, l, c, New StringFormat)

        'duzenlemetarihı
        sat = DtDTarih.Value.Date
        ' sat receives the date with its time set to midnight. Converting such a Date to String
        ' gives the short date only, with no time part.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, MainFont, Brushes.Black, l, c, New StringFormat)

        'Fiili sevk tarihi
        sat = DtFSTarih.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, MainFont, Brushes.Black, l, c, New StringFormat)
        'Düzenleneme saatı
        sat = TextBox2.Text
        ' The time is printed exactly as typed in TextBox2.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, MainFont, Brushes.Black, l, c, New StringFormat)

        ' maxy steps through the item rows. When the loop ends it holds DataGridView2.RowCount,
        ' the value the page-break check uses.
        For maxy = 0 To DataGridView2.RowCount - 1

            'CİZGİ AYAR
            '****************************************************************************
            slnm = topla + bykdk * MainFont.GetHeight(e.Graphics)
            ' The row Y is topla + bykdk × MainFont height + the 'ypos' start. topla stays 0 and
            ' bykdk grows by 'count' per row, so with ypos 300, count 1 and a font height of 16,
            ' rows land at 300, 316 and 332.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, CizgiBoyut)
            slnm = slnm + CizgiBoyut
            '******************************************************************************
            sat = DataGridView2.Item("Kdv", maxy).Value
            ' Item columns share slnm as their Y; only their X comes from TBLDZYNTXT, and no Y is
            ' read for these fields.
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = DataGridView2.Item("StokKodu", maxy).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = DataGridView2.Item("StokAdi", maxy).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(UCase(sat), AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = DataGridView2.Item("Miktar", maxy).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(UCase(sat), AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = DataGridView2.Item("Birim", maxy).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(UCase(sat), AltFont, Brushes.Black, l, slnm, New StringFormat)

            ' Prices and amounts go through FormatNumber with two decimals, while the KDV rate,
            ' discount rate, quantity and unit are drawn as stored.
            sat = FormatNumber(DataGridView2.Item("BirimFiyat", maxy).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = DataGridView2.Item("IskontoOrani", maxy).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = FormatNumber(DataGridView2.Item("NetBirimFiyat", maxy).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", maxy).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = FormatNumber(DataGridView2.Item("Tutar", maxy).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)

            sat = FormatNumber(DataGridView2.Item("NetTutar", maxy).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm, New StringFormat)


            'Çizgi Boyut ayarı
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, CizgiBoyut)
            ' bykdk is the running row count scaled by 'count'. A count of 2 leaves one empty
            ' MainFont line between items.
            bykdk = bykdk + CizgiBoyut

            'COUNTER
            '****************************************************************************************************************

            sat = Nothing

        Next
        '---------------------------------ARA TOPLAM(ETIKET)--------------------------------------------------------------------------------------
        'BRÜT TOPLAM
        sat = "BRÜT TOPLAM : "
        ' From here on, Y is slnm + c. slnm is the Y of the last item row, or 0 when there are no
        ' items, so the totals block moves down with the number of lines and each stored Y acts as
        ' an offset below that row.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)
        'BRÜT TOPLAM
        sat = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)

        'ISKONTO TOPLAMI
        sat = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)
        'ISKONTO TOPLAMI
        sat = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)

        'ARATOPLAM
        sat = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)
        'ARATOPLAM
        sat = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)

        ' The grand total from row 0 is passed in and Yazilitutar is filled. Yazilitutar lives
        ' outside this method and is printed later after "YALNIZ : ".
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)

        '------------------------------------------ALT TOPLAM------------------------------------------------------------------------------
        Dim KdvYaz As Integer = 0
        ' KdvYaz is the running offset for the stacked KDV and withholding rows and starts at the
        ' 'pix' value. With pix 20, two KDV rates and one withholding rate, the rows fall at +20,
        ' +35 and +50, and the grand total at +65.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, CizgiBoyut)
        KdvYaz = CizgiBoyut

        For k = 0 To DataGridView9.RowCount - 1

            'ALT TOPLAM KDV ORANI

            sat = "KDV %" & DataGridView9.Item("Kdv", k).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)

            'ALT TOPLAM KDV TUTARI
            sat = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", k).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)

            ' Each stacked row takes a fixed 15 units, whatever the AltFont size.
            KdvYaz = KdvYaz + 15


        Next

        '----------------------------------TEVKİFAT----------------------------------------------------------------
        For s = 0 To DataGridView3.RowCount - 1
            ' Withholding rows reuse KdvYaz, so they continue directly under the last KDV row.
            ' Zero-rate groups from Sorgu2 are skipped and take no space.
            If DataGridView3.Item("TevkifatOrani", s).Value > 0 Then
                'Tevkifat Oranı ()
                sat = "% " & DataGridView3.Item("TevkifatOrani", s).Value & " TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

                e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)

                ' TevfikatToplami is the summed TevkifatTutari for this rate and reason code,
                ' rounded and shown with two decimals.
                sat = FormatNumber(Math.Round(DataGridView3.Item("TevfikatToplami", s).Value, 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

                e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)
                KdvYaz = KdvYaz + 15

            End If
        Next
        '-----------------------------------------------------------------------------_

        sat = "KDV %"
        ' The three matrah column headers sit at slnm + c with no added offset; the rows under
        ' them start 15 units lower.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)

        sat = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)

        sat = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c, New StringFormat)


        'matrah 
        sayfaNo = 15
        ' Here sayfaNo is used as a vertical offset. It starts at 15 and grows by 15 per KDV rate,
        ' so with two rates the rows sit at +15 and +30 and sayfaNo ends at 45.
        For i = 0 To DataGridView9.RowCount - 1

            sat = "MATRAH %" & DataGridView9.Item("Kdv", i).Value & " : " &
         FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2) & ""
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)

            ' Each KDV rate row prints three columns: the rate, the tax amount and the base, all
            ' taken from DataGridView9.
            sat = DataGridView9.Item("Kdv", i).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + sayfaNo, New StringFormat)

            sat = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + sayfaNo, New StringFormat)

            sat = FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
            e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + sayfaNo, New StringFormat)

            sayfaNo = sayfaNo + 15

        Next

        'TEVKİFAT NEDENİ
        Dim NedenYaz As Integer = 0
        For i = 0 To DataGridView3.RowCount - 1
            ' Each printed reason is placed by KdvYaz + NedenYaz, yet it adds 30 to sayfaNo (15 before
            ' and 15 after). That only moves the amount-in-words line further down.
            If DataGridView3.Item("TevkifatOrani", i).Value > 0 Then
                sayfaNo = sayfaNo + 15
                ' The reason text is looked up by ReasonCode in TBLTVKFT, with the code
                ' quote-escaped by SqlMetni. It is printed after the code and cut to its first 90
                ' characters.
                strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & SqlMetni(DataGridView3.Item("ReasonCode", i).Value) & "'", "Aciklama", "", SartAlt)

                sat = DataGridView3.Item("ReasonCode", i).Value & " : " & Microsoft.VisualBasic.Left(SartAlt, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
                ' NedenYaz starts at 0 and grows by 15 per printed reason, so the first reason
                ' uses the KdvYaz offset unchanged.
                e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz + NedenYaz, New StringFormat)
                NedenYaz = NedenYaz + 15
                sayfaNo = sayfaNo + 15
            End If
        Next

        'YAZIYLA TUTAR


        sat = "YALNIZ : " & Yazilitutar
        ' The amount in words goes at the final sayfaNo offset, below the matrah rows and reasons.
        ' With two KDV rates and one reason, sayfaNo is 45 + 30 = 75.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + sayfaNo, New StringFormat)


        Try

            sat = ""

        Catch ex As ArgumentOutOfRangeException
        End Try

        e.Graphics.DrawString(sat, AltFont, Brushes.Black, 40, slnm + 40 + sayfaNo, New StringFormat)

        'GENEL TOPLAM(ETIKET)
        sat = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        ' The grand total label and value use KdvYaz after all KDV and withholding rows, so they
        ' sit one 15-unit step below the last of those rows when the stored Y values match.
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)

        'GENEL TOPLAM
        sat = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, l)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, c)
        e.Graphics.DrawString(sat, AltFont, Brushes.Black, l, slnm + c + KdvYaz, New StringFormat)

        'sayfa arası
        If DataGridView2.RowCount > 0 AndAlso maxy < sayfaSayisi Then
            ' maxy is the value the item loop left behind, one past the last index (3 for three
            ' items), and it is compared with sayfaSayisi, which is 1. In the true branch, pcount
            ' is incremented and cons grows by bykdk; both live outside this method.
            e.HasMorePages = True
            pcount += 1
            cons += bykdk
        Else
            e.HasMorePages = False
        End If

        ' The fonts and the pen are created again on every page event and are released here.
        MainFont.Dispose()
        AltFont.Dispose()
        pen.Dispose()

    End Sub

    ''' <summary>
    ''' Turns any value into text (Convert.ToString gives an empty string for Nothing) and doubles
    ''' each single quote so the value can sit inside a quoted SQL literal; for example, a'b becomes
    ''' a''b. It is used for the company code and for the withholding reason code, the two values
    ''' spliced into query text.
    ''' </summary>
    Private Shared Function SqlMetni(deger As Object) As String
        Return Convert.ToString(deger).Replace("'", "''")
    End Function


End Class
