Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one invoice page entirely from the database rather than from the form's grids as the
    ''' user left them. It first runs five queries for the invoice number in TxtIslemNo: VAT per
    ''' rate, withholding per rate and reason, overall totals, item rows, and the customer. Each
    ''' result is bound to a grid that later drawing steps read back. Fonts and every field's X/Y
    ''' position come from the design tables, filtered by Dizayn_Turu 'FATURA' and the company code
    ''' from FrmGiris.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim m, i, g As Integer
        Dim o As Integer
        ''''''''''''''''''''''''kdv oranlari toplani
        Dim BindingSourceKdv As New BindingSource()
        Dim DataSetkdv As New DataSet
        ' Groups the invoice items by VAT rate and skips rate '0'. Kdv_Tutari is the sum of
        ' discounted, VAT-exclusive amount × rate / 100. For example, two items of 1000 and 500 at
        ' rate 18 give one row: Tutar 1500, Kdv_Tutari 270. These rows feed the VAT lines under
        ' the totals and the matrah table.
        Dim qrkdv As String = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         " & _
                  "dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"
        Dim cmdkdv As New SqlCommand(qrkdv, baglanti)
        cmdkdv.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim daskdv As New SqlDataAdapter(cmdkdv)
        daskdv.Fill(DataSetkdv, "TBLkdv")
        BindingSourceKdv.DataSource = DataSetkdv.Tables("TBLkdv")
        DataGridView9.DataSource = BindingSourceKdv
        DataGridView9.Refresh()
        ' The N2 formats affect only how DataGridView9 displays the values. The printed figures
        ' are formatted again with FormatNumber and Math.Round where they are drawn.
        DataGridView9.Columns.Item("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns.Item("Tutar").DefaultCellStyle.Format = "N2"
        ''''''''''''Tevkifat Toplamı alanımız
        Dim BindingSourcetevk As New BindingSource()
        Dim DataSettevk As New DataSet
        ' Unlike the VAT query, this one has no rate filter, so items with a zero withholding rate
        ' also form a group. The drawing loops below skip those groups by testing TevkifatOrani >
        ' 0.
        Dim qrtevk As String = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         " & _
                 "dbo.TBLFTKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"
        Dim cmdtevk As New SqlCommand(qrtevk, baglanti)
        cmdtevk.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim dastevk As New SqlDataAdapter(cmdtevk)
        dastevk.Fill(DataSettevk, "TBLtvk")
        BindingSourcetevk.DataSource = DataSettevk.Tables("TBLtvk")
        DataGridView3.DataSource = BindingSourcetevk
        DataGridView3.Refresh()

        ''''''''tablomuzun gelebilmesi için hizmetler tablodasyetembaglandı galiba kdv orani tablodan alindi. 4lü
        '''-sorgulama var
        Dim BindingSourcegenelgenel As New BindingSource()
        Dim DataSetgenelgenel As New DataSet
        ' Gives one row of invoice totals. Iskonto_Toplami is the gross sum minus the discounted
        ' VAT-exclusive sum: a gross of 1200 with a discounted sum of 1000 gives a discount of
        ' 200. Because of GROUP BY IslemNo, an invoice with no item rows returns no row at all.
        Dim qrgenelgenel As String = " Select SUM(TUTAR) AS BrutToplam,  SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami , " & _
                    " SUM(TutarIndirimliKdvHaric) As Ara_Toplam , " & _
                    " SUM(NetTutar) As Genel_Toplam , " & _
                    " IslemNo from tblftkalem where IslemNo=@IslemNo GROUP by IslemNo "
        Dim cmdgenelgenel As New SqlCommand(qrgenelgenel, baglanti)
        cmdgenelgenel.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim dasgenelgenel As New SqlDataAdapter(cmdgenelgenel)
        dasgenelgenel.Fill(DataSetgenelgenel, "TBLalttop")
        BindingSourcegenelgenel.DataSource = DataSetgenelgenel.Tables("TBLalttop")
        DataGridView5.DataSource = BindingSourcegenelgenel
        DataGridView5.Refresh()
        ' With no total row there are no items either, since both queries read TBLFTKALEM for the
        ' same IslemNo. The page is then left blank, and no font, pen or layout lookup happens.
        ' Every later read of DataGridView5 row 0 depends on this check.
        If DataGridView5.RowCount = 0 Then Exit Sub

        Dim BindingSourcecar As New BindingSource()
        Dim DataSetcar As New DataSet
        ' Every item row of the invoice, in the order the database returns it. The item loop below
        ' prints exactly these rows, one print line per row.
        Dim qrcar As String = "SELECT * FROM TBLFTKALEM WHERE  IslemNo=@IslemNo"
        Dim cmdcar As New SqlCommand(qrcar, baglanti)
        cmdcar.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim daskar As New SqlDataAdapter(cmdcar)
        daskar.Fill(DataSetcar, "TBLcarbil")
        BindingSourcecar.DataSource = DataSetcar.Tables("TBLcarbil")
        DataGridView2.DataSource = BindingSourcecar
        DataGridView2.Refresh()
        'tablomuzun gelebilmesi için cari tablodasyetembaglandı
        Dim BindingSourcecari As New BindingSource()
        Dim DataSetcari As New DataSet
        ' The customer is matched on both its code and the company code. Row 0 of this result
        ' supplies the name, address, district/province and tax details.
        Dim qrcari As String = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
        Dim cmdcari As New SqlCommand(qrcari, baglanti)
        cmdcari.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        cmdcari.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim dascar As New SqlDataAdapter(cmdcari)
        dascar.Fill(DataSetcari, "TBLcarbil")
        BindingSourcecari.DataSource = DataSetcari.Tables("TBLcarbil")
        DataGridView1.DataSource = BindingSourcecari
        DataGridView1.Refresh()
        ' uarisi and varisi are passed to anadeger_al before each drawn field and then used as
        ' that field's X and Y. Each field must therefore do its own lookup right before its
        ' DrawString call.
        Dim uarisi, varisi, artis As Integer
        '' Ust kisimdaki fontun ayarlarini yaptirdim
        Dim st1 As String
        Dim Size1 As Integer
        Dim Style1 As FontStyle
        Dim strFont As String
        ' Apostrophes are doubled because SirketKodu is pasted inside quoted SQL literals in all
        ' the design-table queries that follow, not sent as a parameter.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Ust Font Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", st1)
        ' The "0" passed with this call is the value the next line tests. If no size is stored, or
        ' the stored size is 0, the header font falls back to 10.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Ust Font Boyut" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Size1)
        If Size1 = 0 Then Size1 = 10
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Ust Font Stil" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", strFont)
        ' Only these five stored texts are recognised. Any other value leaves Style1 at its
        ' default of 0, which is FontStyle.Regular.
        If strFont = "Kalın" Then
            Style1 = System.Drawing.FontStyle.Bold
        ElseIf strFont = "Italik" Then
            Style1 = System.Drawing.FontStyle.Italic
        ElseIf strFont = "Normal" Then
            Style1 = System.Drawing.FontStyle.Regular
        ElseIf strFont = "Ustu Cizili" Then
            Style1 = System.Drawing.FontStyle.Strikeout
        ElseIf strFont = "Altı Cizili" Then
            Style1 = System.Drawing.FontStyle.Underline
        End If
        ' font11 draws the header fields (customer, address, tax, dates, time). Its line height
        ' also sets the vertical spacing of the item rows.
        Dim font11 As New Font(st1, Size1, Style1)

        '''Orta kisimdaki fontun ayarlarinin alinmasi
        Dim st As String
        Dim Size As Integer
        Dim Style As FontStyle
        Dim strFont1 As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Alt Font Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", st)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Alt Font Boyut" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Size)
        ' The body font falls back to size 9 when no size, or 0, is stored. It is used for the
        ' item rows and everything below them.
        If Size = 0 Then Size = 9
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Alt Font Stil" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", strFont1)
        If strFont1 = "Kalın" Then
            Style = System.Drawing.FontStyle.Bold
        ElseIf strFont1 = "Italik" Then
            Style = System.Drawing.FontStyle.Italic
        ElseIf strFont1 = "Normal" Then
            Style = System.Drawing.FontStyle.Regular
        ElseIf strFont1 = "Ustu Cizili" Then
            Style = System.Drawing.FontStyle.Strikeout
        ElseIf strFont1 = "Altı Cizili" Then
            Style = System.Drawing.FontStyle.Underline
        End If
        Dim font12 As New Font(st, Size, Style)

        ''''''''''''' CARİ ve ADRES iki ayri sira olarak yazdirmasi için degiskenler
        Dim sirinci As Integer
        Dim yukkac As Integer
        ' These two character limits decide when the customer name and the address are split
        ' across two design positions instead of one.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Cari Adı Karakter Sınırı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", sirinci)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "Adres Karakter Sınırı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", yukkac)
        Dim i1 As Integer = 1
        PrintDocument1.DocumentName = "Fatura"
        Dim i3 As Integer
        Dim tot As Integer = 0
        Dim n2 As Integer = 0
        Dim temp As Single = 0
        Dim Count As Integer = 0
        Dim ddr As String = Nothing
        Dim dur As String = Nothing
        Dim esi As String = Nothing
        i3 = cons

        ' n2 is the number of header-font lines that fit inside the page margins, plus 4. With a
        ' margin height of 1000 and a line height of 16, 62.5 rounds to 62 under CInt's banker's
        ' rounding, and n2 becomes 66.
        n2 = CInt(e.MarginBounds.Height / font11.GetHeight(e.Graphics))
        n2 += 4
        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim p As New Pen(Color.Black)
        p.DashStyle = Drawing2D.DashStyle.Solid
        ' The name is the company name followed by the first and last names, separated by spaces.
        ' For a company record with empty person fields, the spaces still remain.
        If DataGridView1.RowCount > 0 Then ddr = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value

        ' A name longer than the limit is split into two lines. With sirinci = 30 and a
        ' 45-character name, "Cari Adı" gets characters 1–30 and "Cari Adı 2" gets 31–45. Anything
        ' beyond twice the limit is not printed.
        If Len(ddr) > sirinci Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(Mid(UCase(ddr), 1, sirinci), font11, Brushes.Black, uarisi, varisi, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı 2" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı 2" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(Mid(UCase(ddr), sirinci + 1, sirinci), font11, Brushes.Black, uarisi, varisi, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cari Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(UCase(ddr), font11, Brushes.Black, uarisi, varisi, New StringFormat)
        End If

        ' The address reuses ddr. The name has already been drawn, so overwriting it here is
        ' harmless.
        If DataGridView1.RowCount > 0 Then ddr = DataGridView1.Item("Adres", 0).Value

        'cari adres
        If Len(ddr) > yukkac Then
            ' The split layout uses three positions: Adres, Adres 2, and "Adres 2 (Il/Ilce)" for
            ' the district and province. The short layout uses Adres and "Adres (Il/Ilce)". This
            ' lets the design put the district line under whichever address line is last.
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(Mid(UCase(ddr), 1, yukkac), font11, Brushes.Black, uarisi, varisi, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres 2" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres 2" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(Mid(UCase(ddr), yukkac + 1, yukkac), font11, Brushes.Black, uarisi, varisi, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres 2 (Il/Ilce)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres 2 (Il/Ilce)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            If DataGridView1.RowCount > 0 Then e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), font11, Brushes.Black, uarisi, varisi, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(UCase(ddr), font11, Brushes.Black, uarisi, varisi, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres (Il/Ilce)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Adres (Il/Ilce)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            If DataGridView1.RowCount > 0 Then e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), font11, Brushes.Black, uarisi, varisi, New StringFormat)
        End If

        ''vergi dairesi vergi numarası
        If DataGridView1.RowCount > 0 Then
            dur = DataGridView1.Item("Vergi_Dairesi", 0).Value
            ' The flag is compared with the text "False", so the cell value is matched through its
            ' string form.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                esi = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                esi = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If
        End If
        'sahis sirketse Tc_Kimlik_No ozel sirketse Vergi_Kimlik_No
        ddr = dur
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Vergi Dairesi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Vergi Dairesi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font11, Brushes.Black, uarisi, varisi, New StringFormat)
        ddr = esi
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Vergi No" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Vergi No" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font11, Brushes.Black, uarisi, varisi, New StringFormat)
        'düzenleme tarih
        ddr = Dtfaturatarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Düzenleme Tarihi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Düzenleme Tarihi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font11, Brushes.Black, uarisi, varisi, New StringFormat)
        'Fiili seket Trİhİ
        ddr = DtIrsaliyeTarihi.Value.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Fiili Sevk Tarihi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Fiili Sevk Tarihi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font11, Brushes.Black, uarisi, varisi, New StringFormat)
        'saat
        ddr = TextBox2.Text
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Düzenleme Saati" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Düzenleme Saati" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font11, Brushes.Black, uarisi, varisi, New StringFormat)

        ' Each item row's Y is tot + Count × font11 line height + the design "ypos" value. For
        ' example, with a line height of 15, a "count" step of 1 and ypos 300, the rows land at
        ' 300, 315 and 330. artis is first loaded with ypos and later with the count step, so
        ' these two lookups must stay in this order.
        For i3 = 0 To DataGridView2.RowCount - 1
            temp = tot + (Count * font11.GetHeight(e.Graphics))
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "ypos" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, artis)
            temp += artis
            'kdv oranları
            ddr = DataGridView2.Item("Kdv", i3).Value
            ' Only X is looked up for item columns. Every column of a row shares the computed Y in
            ' temp, so each row prints as one horizontal line.
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Kdv Oranı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'stok kodu
            ddr = DataGridView2.Item("StokKodu", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ürün Kodu" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            ' Urun Adi
            ddr = DataGridView2.Item("StokAdi", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ürün Adı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(UCase(ddr), font12, Brushes.Black, uarisi, temp, New StringFormat)
            'Miktar
            ddr = DataGridView2.Item("Miktar", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Miktar" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(UCase(ddr), font12, Brushes.Black, uarisi, temp, New StringFormat)
            'Birim
            ddr = DataGridView2.Item("Birim", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Birim" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(UCase(ddr), font12, Brushes.Black, uarisi, temp, New StringFormat)
            'Birim Fiyat
            ddr = FormatNumber(DataGridView2.Item("BirimFiyat", i3).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Birim Fiyatı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'iskonto oranı
            ddr = DataGridView2.Item("IskontoOrani", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Iskonto Oranı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'NET Birim fiyatı NetBirimFiyat
            ddr = FormatNumber(DataGridView2.Item("NetBirimFiyat", i3).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Net Birim Fiyat" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'Indirimli KDV HariC BirimFiyat
            ddr = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", i3).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "BirimFiyatIndirimliKdvHaric" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'tutar
            ddr = DataGridView2.Item("Tutar", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tutar" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)
            'net tutar
            ddr = DataGridView2.Item("NetTutar", i3).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Net Tutar" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp, New StringFormat)

            ' The "count" step is added after the row is drawn, so the first row sits exactly at
            ' ypos and each later row moves down by step × line height.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "count" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, artis)
            Count += artis
            ' Clearing ddr here means the string drawn at the "Cizgi" position after the loop is
            ' empty, so only the line itself appears there.
            ddr = Nothing
        Next i3
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cizgi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Cizgi" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        ' After the loop, temp holds the Y of the last item row. Every total below is placed at
        ' temp plus its own design Y, so the whole footer moves down as the invoice gets more
        ' items.
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)
        ddr = Nothing
        ' A horizontal line from the fixed X of 370 to the "Cizgi" X, at the same height as the
        ' "Cizgi" position.
        e.Graphics.DrawLine(p, 370, temp + varisi, uarisi, temp + varisi)

        'Brüt toplam
        ddr = "BRÜT TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Brüt Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Brüt Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)

        ' Row 0 always exists here because of the RowCount check made right after the totals
        ' query.
        ddr = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Brüt Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Brüt Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)
        ' iskonto toplamı
        ddr = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Iskonto Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Iskonto Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)

        ddr = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Iskonto Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Iskonto Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)
        'ara toplam

        ddr = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ara Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ara Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)

        ddr = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ara Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Ara Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)

        ' Yazilitutar is passed here together with the grand total. It is printed later after
        ' "YALNIZ : ".
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)
        'sayı pixşeli ile oynuyoruz.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='" & "pix" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, artis)
        m = artis
        Dim digerp As Integer

        For g = 0 To DataGridView9.RowCount - 1
            'kdv oranları
            ddr = "KDV %" & DataGridView9.Item("Kdv", g).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Kdv Oranı (Alt)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Kdv Oranı (Alt)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)
            'kdv tutarı yüzdesi
            ddr = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", g).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Kdv Tutarı (Alt)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Kdv Tutarı (Alt)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)
            m += 15
        Next g
        For digerp = 0 To DataGridView3.RowCount - 1
            ' Only withholding groups with a positive rate print. They continue below the VAT
            ' lines because they share the same offset m.
            If DataGridView3.Item("TevkifatOrani", digerp).Value > 0 Then
                ddr = "% " & DataGridView3.Item("TevkifatOrani", digerp).Value & " TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Oranı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Oranı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
                e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)

                'kdv tevkıfat oranı tutarı
                ddr = FormatNumber(Math.Round(DataGridView3.Item("TevfikatToplami", digerp).Value, 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Tutarı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Tutarı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
                e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)
                m += 15
            End If
        Next
        ' These three headers sit at offset 0 from their design Y. The matrah rows below start at
        ' o = 15, one step lower.
        ddr = "KDV %"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv % (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv % (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)
        ddr = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Tutarı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Tutarı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)
        ddr = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Matrahı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Matrahı (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi, New StringFormat)

        ' o is a separate offset for the matrah table and the withholding reasons, independent of
        ' m. The two columns grow on their own.
        o = 15
        For i = 0 To DataGridView9.RowCount - 1
            ddr = "MATRAH %" & DataGridView9.Item("Kdv", i).Value & " : " & FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2) & ""

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrah" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrah" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)

            ' The VAT rate is drawn at "Matrahlar Kdv %". The amount and the base follow on the
            ' same row at their own X positions.
            ddr = DataGridView9.Item("Kdv", i).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv %" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv %" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            'kdv Oranı
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + o, New StringFormat)
            'kdv tutarı yüzdesi
            ddr = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Tutarı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Tutarı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + o, New StringFormat)
            'matrahlar yanındaki sayıları getirmek için yaptık.
            ddr = FormatNumber(Math.Round(DataGridView9.Item("Tutar", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Matrahı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Matrahlar Kdv Matrahı" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
            e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + o, New StringFormat)

            o += 15
        Next i
        'tevkifat sart burada
        Dim sx As String
        For i = 0 To DataGridView3.RowCount - 1
            ' Each withholding reason adds a 15 step before and after it. For example, with two
            ' VAT rates o is 45 after the matrah loop; one reason is drawn at 60, and o ends at
            ' 75.
            If DataGridView3.Item("TevkifatOrani", i).Value > 0 Then
                'bir satır boşlama
                o += 15
                ' The reason code is inserted into the TBLTVKFT query as a literal. Only the first
                ' 90 characters of the description are printed.
                strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & DataGridView3.Item("ReasonCode", i).Value & "'", "Aciklama", "", sx)
                ddr = DataGridView3.Item("ReasonCode", i).Value & " : " & Microsoft.VisualBasic.Strings.Left(sx, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Nedeni" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Tevkifat Nedeni" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
                e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + o, New StringFormat)
                'bir satır boşlama
                o += 15
            End If
        Next i
        ' The amount line uses offset o, so it always falls below the matrah rows and any
        ' withholding reasons.
        ddr = "YALNIZ : " & Yazilitutar
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Yazıyla Tutar" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Yazıyla Tutar" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + o, New StringFormat)
        'Genel toplam
        Try
            ddr = ""
        Catch ex As ArgumentOutOfRangeException
        End Try
        e.Graphics.DrawString(ddr, font12, Brushes.Black, 40, temp + 40 + o, New StringFormat)
        ddr = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Genel Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Genel Toplam (Etiket)" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        ' The grand total label and value use m, not o, so they follow the VAT/withholding column
        ' rather than the matrah table.
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)

        ddr = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='" & "Genel Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, uarisi)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='" & "Genel Toplam" & "' AND Dizayn_Turu='" & "FATURA" & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, varisi)
        e.Graphics.DrawString(ddr, font12, Brushes.Black, uarisi, temp + varisi + m, New StringFormat)

        If DataGridView2.RowCount > 0 AndAlso i3 < i1 Then
            ' Setting HasMorePages makes the print system raise PrintPage again. pcount and cons
            ' are not local to this method, so their increments carry over to that next call.
            e.HasMorePages = True
            pcount += 1
            cons += Count
        Else
            ' With HasMorePages false, the print job ends after this page.
            e.HasMorePages = False
        End If
        ' The fonts and the pen are created anew on every page, so they are disposed here at the
        ' end of each PrintPage call.
        font11.Dispose()
        font12.Dispose()
        p.Dispose()
    End Sub

End Class
