Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the return delivery slip for the number in TxtIslemNo on one page. It first runs five
    ''' queries and binds each result to a hidden grid: per-rate KDV sums, withholding groups, slip
    ''' totals, the slip's lines and the customer record. It then reads fonts, character limits and
    ''' offsets from TBLDZYNTXTSABIT, and draws each field at the X and Y stored for its Alan_Adi in
    ''' TBLDZYNTXT for the current Sirket_Kodu. Line rows stack downward from a start offset, and
    ''' the footer blocks are placed relative to the last row's YPos, so the whole footer moves down
    ''' as the slip gets longer.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim X As Integer
        Dim Y As Integer
        Dim Kalem_p As Integer
        Dim Count As Integer
        Dim LinesCount As Integer
        Dim LineCount As Integer
        Dim YPos As Single
        Dim HeaderHeight As Integer
        Dim TopMargin As Integer
        Dim PrintLines As String
        Dim VergiDairesi As String
        Dim vergikimlik As String
        Dim myPen As Pen
        Dim BindingSource1 As New BindingSource
        Dim DataSet1 As New DataSet

        Dim Query1 As String
        ' Lines with rate '0' are left out. Each rate's tax is the sum of the discounted pre-tax
        ' amount times the rate over 100. Example: lines of 100 and 50 at rate 18 give Tutar 150
        ' and Kdv_Tutari 27.
        Query1 = "  Select     Kdv, SUM((TutarIndirimliKdvHaric * Kdv) / 100) As Kdv_Tutari , SUM(TutarIndirimliKdvHaric) As Tutar ,IslemNo FROM         dbo.TBLIRSKALEM  WHERE     IslemNo=@IslemNo AND KDV<>'0' GROUP BY Kdv,IslemNo"
        Dim cmdx1 As New SqlClient.SqlCommand(Query1, baglanti)
        cmdx1.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adp1 As New SqlClient.SqlDataAdapter(cmdx1)
        adp1.Fill(DataSet1, "TBLkdv")

        ' The grids here only hold query results. The drawing code reads them back by column name
        ' and row index rather than from the DataSets.
        BindingSource1.DataSource = DataSet1.Tables("TBLkdv")
        DataGridView9.DataSource = BindingSource1
        DataGridView9.Refresh()
        ' These formats change only what the grid shows. The printed figures go through Math.Round
        ' and FormatNumber further down.
        DataGridView9.Columns("Kdv_Tutari").DefaultCellStyle.Format = "N2"
        DataGridView9.Columns("Tutar").DefaultCellStyle.Format = "N2"


        Dim BindingSource2 As New BindingSource
        Dim DataSet2 As New DataSet
        Dim Query2 As String
        ' Withholding is grouped by rate and reason code, so two reasons with the same rate come
        ' out as separate rows. Groups with rate 0 are kept here and skipped only when drawing.
        Query2 = "  Select     ReasonCode, TevkifatOrani, SUM(TevkifatTutari) AS TevfikatToplami, IslemNo FROM         dbo.TBLIRSKALEM  WHERE     IslemNo=@IslemNo  GROUP BY TevkifatOrani,IslemNo,ReasonCode"
        Dim cmdx2 As New SqlClient.SqlCommand(Query2, baglanti)
        cmdx2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adp2 As New SqlClient.SqlDataAdapter(cmdx2)
        adp2.Fill(DataSet2, "TBLtvk")
        BindingSource2.DataSource = DataSet2.Tables("TBLtvk")
        DataGridView3.DataSource = BindingSource2
        DataGridView3.Refresh()

        Dim BindingSource3 As New BindingSource
        Dim DataSet3 As New DataSet
        Dim Query3 As String
        ' The discount total is derived as gross minus discounted pre-tax amount. Example: a Tutar
        ' sum of 200 and a TutarIndirimliKdvHaric sum of 180 give Iskonto_Toplami 20 and
        ' Ara_Toplam 180. Grouping by IslemNo yields one row, or none when the slip has no lines.
        Query3 = " Select SUM(TUTAR) AS BrutToplam,  SUM(Tutar)-SUM(TutarIndirimliKdvHaric) As Iskonto_Toplami ,  SUM(TutarIndirimliKdvHaric) As Ara_Toplam ,  SUM(NetTutar) As Genel_Toplam ,  IslemNo from TBLIRSKALEM where IslemNo=@IslemNo GROUP by IslemNo "
        Dim cmdx3 As New SqlClient.SqlCommand(Query3, baglanti)
        cmdx3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adp3 As New SqlClient.SqlDataAdapter(cmdx3)
        adp3.Fill(DataSet3, "TBLalttop")
        BindingSource3.DataSource = DataSet3.Tables("TBLalttop")
        DataGridView5.DataSource = BindingSource3
        DataGridView5.Refresh()

        Dim BindingSource5 As New BindingSource
        Dim DataSet5 As New DataSet
        Dim Query5 As String
        ' One grid row per stored line of this slip. This is the set the line loop walks, so
        ' unsaved grid edits do not print.
        Query5 = "SELECT * FROM TBLIRSKALEM WHERE  IslemNo=@IslemNo"
        Dim cmdx5 As New SqlClient.SqlCommand(Query5, baglanti)
        cmdx5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Dim adp5 As New SqlClient.SqlDataAdapter(cmdx5)
        adp5.Fill(DataSet5, "TBLcarbil")
        BindingSource5.DataSource = DataSet5.Tables("TBLcarbil")
        DataGridView2.DataSource = BindingSource5
        DataGridView2.Refresh()


        Dim BindingSource4 As New BindingSource
        Dim DataSet4 As New DataSet
        Dim Query4 As String
        ' The customer is taken from txtcarikod, not from the saved slip, so the code box must
        ' hold this slip's customer at print time.
        Query4 = "SELECT * FROM TBLCARI WHERE  Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
        Dim cmdx4 As New SqlClient.SqlCommand(Query4, baglanti)
        cmdx4.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
        cmdx4.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adp4 As New SqlClient.SqlDataAdapter(cmdx4)
        adp4.Fill(DataSet4, "TBLcarbil")
        BindingSource4.DataSource = DataSet4.Tables("TBLcarbil")
        DataGridView1.DataSource = BindingSource4
        DataGridView1.Refresh()

        Dim uf_font_adi As String
        ' Doubling single quotes keeps the company code inside the quoted literals of the setting
        ' queries built as text below.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        ' Each setting is one lookup by Deger_Adi. The query text, the column to read, a default
        ' and the variable the code then uses are passed to strdeger_al for text or anadeger_al
        ' for numbers.
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", uf_font_adi)
        Dim uf_font_boyut As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", uf_font_boyut)
        ' A missing or zero size falls back to 10 points for the upper font. The lower font below
        ' falls back to 9.
        If uf_font_boyut = 0 Then uf_font_boyut = 10
        Dim uf_font_stil As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", uf_font_stil)
        Dim uf_stil As System.Drawing.FontStyle

        ' Only these five spellings pick a style. An empty or unknown value leaves uf_stil at its
        ' default of 0, which is FontStyle.Regular.
        Select Case uf_font_stil
            Case Is = "Kalın"
                uf_stil = FontStyle.Bold
            Case Is = "Italik"
                uf_stil = FontStyle.Italic
            Case Is = "Normal"
                uf_stil = FontStyle.Regular
            Case Is = "Ustu Cizili"
                uf_stil = FontStyle.Strikeout
            Case Is = "Altı Cizili"
                uf_stil = FontStyle.Underline
        End Select

        ' The upper font draws the customer, address, tax and date fields. The lower font draws
        ' the line rows and every footer line.
        Dim uf_font As New Font(uf_font_adi, uf_font_boyut, uf_stil) '// MUSTERI
        Dim af_font_adi As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", af_font_adi)
        Dim af_font_boyut As Integer
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", af_font_boyut)
        If af_font_boyut = 0 Then af_font_boyut = 9
        Dim af_font_stil As String
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", af_font_stil)
        Dim af_stil As System.Drawing.FontStyle

        ' Same mapping as for the upper font, with the same Regular fallback for an unknown value.
        Select Case af_font_stil
            Case Is = "Kalın"
                af_stil = FontStyle.Bold
            Case Is = "Italik"
                af_stil = FontStyle.Italic
            Case Is = "Normal"
                af_stil = FontStyle.Regular
            Case Is = "Ustu Cizili"
                af_stil = FontStyle.Strikeout
            Case Is = "Altı Cizili"
                af_stil = FontStyle.Underline
        End Select

        Dim af_font As New Font(af_font_adi, af_font_boyut, af_stil) '// Adres

        Dim unvandeger As Integer
        Dim adresdeger As Integer

        ' These are the character limits for splitting the customer name and the address over two
        ' lines. A missing setting gives 0.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", unvandeger)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", adresdeger)

        Dim NoOfItems As Integer = 1
        PrintDocument1.DocumentName = "Irsaliye"

        HeaderHeight = 0
        TopMargin = 0
        LinesCount = 0
        YPos = 0
        LineCount = 0
        PrintLines = Nothing
        VergiDairesi = Nothing
        vergikimlik = Nothing
        Count = cons

        LinesCount = CInt(e.MarginBounds.Height / uf_font.GetHeight(e.Graphics))

        LinesCount = LinesCount + 4

        PrintDocument1.DefaultPageSettings.Landscape = False

        myPen = New Pen(System.Drawing.Color.Black)
        myPen.DashStyle = Drawing2D.DashStyle.Solid

        ' Name, first name and surname are joined with single spaces. Row 0 of the customer grid
        ' is read here without the RowCount test used for the address, so a customer row is needed
        ' from this point on.
        PrintLines = DataGridView1.Item("Cari_Adi", 0).Value & " " & DataGridView1.Item("Ad", 0).Value & " " & DataGridView1.Item("Soyad", 0).Value

        ' A long name is split at the limit, and text past twice the limit is not printed.
        ' Example: with limit 30, a 70-character name prints characters 1-30 at 'Cari Adı' and
        ' 31-60 at 'Cari Adı 2', and 61-70 are dropped. A limit of 0 sends every non-empty name
        ' here, where both Mid calls take zero characters.
        If Len(PrintLines) > unvandeger Then

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(Mid(UCase(PrintLines), 1, unvandeger), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(Mid(UCase(PrintLines), unvandeger + 1, unvandeger), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())
        Else

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(UCase(PrintLines), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())
        End If

        ' With no customer row, PrintLines still holds the joined name, so the address test below
        ' runs on that text.
        If DataGridView1.RowCount > 0 Then
            PrintLines = DataGridView1.Item("Adres", 0).Value
        End If

        ' The address splits the same way, by adresdeger. The district and province line uses a
        ' different position name in each branch, so the layout can place it differently for a
        ' split and an unsplit address.
        If Len(PrintLines) > adresdeger Then

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(Mid(UCase(PrintLines), 1, adresdeger), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(Mid(UCase(PrintLines), adresdeger + 1, adresdeger), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            ' Prints as "ILCE \ IL" in upper case, with the district first.
            e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())
        Else

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(UCase(PrintLines), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(UCase(DataGridView1.Item("Ilce", 0).Value & " \ " & DataGridView1.Item("Il", 0).Value), uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        End If


        If DataGridView1.RowCount > 0 Then
            VergiDairesi = DataGridView1.Item("Vergi_Dairesi", 0).Value

            ' A cell equal to "False" selects the tax number. Any other value selects the national
            ' ID number.
            If DataGridView1.Item("Sahis_Sirketi", 0).Value = "False" Then
                vergikimlik = DataGridView1.Item("Vergi_Kimlik_No", 0).Value
            Else
                vergikimlik = DataGridView1.Item("TC_Kimlik_No", 0).Value
            End If
        End If


        ' The tax office and the tax ID use the upper font at their own layout positions and are
        ' never split or upper-cased.
        PrintLines = VergiDairesi

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

        e.Graphics.DrawString(PrintLines, uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        PrintLines = vergikimlik

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        ' The date part is turned into text by VB's implicit conversion when it is assigned to the
        ' String, so its format follows the current culture.
        PrintLines = DtDTarih.Value.Date

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)

        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        PrintLines = DtFSTarih.Value.Date

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        ' The time prints exactly as typed in TextBox2.
        PrintLines = TextBox2.Text
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, uf_font, System.Drawing.Brushes.Black, X, Y, New StringFormat())

        ' Rows stack downward. YPos is LineCount font heights plus the 'ypos' start offset, so
        ' 'count' advances in lines, not pixels. Example: with a font height of 16, ypos 300 and
        ' count 1, row 0 lands at 300 and row 1 at 316. After the loop, Count equals the row
        ' count, which the page test at the end reads.
        For Count = 0 To DataGridView2.RowCount - 1
            YPos = TopMargin + (LineCount * uf_font.GetHeight(e.Graphics))

            ' The start offset is read again for each row. Kalem_p is reused for several settings,
            ' so right after this call it holds the 'ypos' value.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, Kalem_p)

            YPos = YPos + Kalem_p

            ' Each column takes its own X from the layout and shares the row's YPos. Y is computed
            ' for line rows, not read.
            PrintLines = DataGridView2.Item("Kdv", Count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = DataGridView2.Item("StokKodu", Count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = DataGridView2.Item("StokAdi", Count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(UCase(PrintLines), af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = DataGridView2.Item("Miktar", Count).Value

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(UCase(PrintLines), af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = DataGridView2.Item("Birim", Count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(UCase(PrintLines), af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            ' Prices and amounts print with two decimals. The rate, discount rate, quantity and
            ' unit print as their stored text.
            PrintLines = FormatNumber(DataGridView2.Item("BirimFiyat", Count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = DataGridView2.Item("IskontoOrani", Count).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = FormatNumber(DataGridView2.Item("NetBirimFiyat", Count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = FormatNumber(DataGridView2.Item("BirimFiyatIndirimliKdvHaric", Count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = FormatNumber(DataGridView2.Item("Tutar", Count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            PrintLines = FormatNumber(DataGridView2.Item("NetTutar", Count).Value, 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)


            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos, New StringFormat())

            ' LineCount advances by the 'count' setting after each row, so a value of 2 leaves one
            ' blank line between rows.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, Kalem_p)

            LineCount = LineCount + Kalem_p
            PrintLines = Nothing

        Next

        ' The total labels and values treat their layout Y as an offset from the last row's YPos,
        ' so the block follows the rows. With no line rows YPos stays 0 and the layout Y is used
        ' as it is.
        PrintLines = "BRÜT TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())

        ' Reads row 0 of the totals grid, which the grouped query fills only when the slip has
        ' lines.
        PrintLines = FormatNumber(DataGridView5.Item("BrutToplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())

        PrintLines = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())

        PrintLines = FormatNumber(DataGridView5.Item("Iskonto_Toplami", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())

        PrintLines = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())

        PrintLines = FormatNumber(DataGridView5.Item("Ara_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())


        ' The general total is handed to SayıyıYazıyaCevir together with Yazilitutar, which the
        ' "YALNIZ" line prints further down.
        SayıyıYazıyaCevir(DataGridView5.Item("Genel_Toplam", 0).Value, Yazilitutar)
        ' po1 starts at the 'pix' setting and is the running vertical offset for the KDV and
        ' withholding summary lines and for the general total.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, Kalem_p)
        Dim po1 As Integer = Kalem_p


        For i = 0 To DataGridView9.RowCount - 1

            ' The label shows the rate as stored, such as "KDV %18 : ". The amount is rounded to
            ' two places and then formatted.
            PrintLines = "KDV %" & DataGridView9.Item("Kdv", i).Value & " : "
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())

            PrintLines = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())

            ' Each KDV rate line sits 15 units below the previous one.
            po1 = po1 + 15
        Next
        Dim i2 As Integer
        For i2 = 0 To DataGridView3.RowCount - 1

            ' Only groups with a rate above zero print, and they continue the same 15-unit step
            ' after the KDV lines. Example: pix 10, two KDV rates and one withholding group print
            ' at offsets 10, 25 and 40, leaving po1 at 55.
            If (DataGridView3.Item("TevkifatOrani", i2).Value > 0) Then


                PrintLines = "% " & DataGridView3.Item("TevkifatOrani", i2).Value & " TEVKIFAT : "
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
                e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())

                PrintLines = FormatNumber(Math.Round(DataGridView3.Item("TevfikatToplami", i2).Value, 2), 2)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
                e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())
                po1 = po1 + 15
            End If
        Next

        ' These three headings sit at their layout Y relative to the last row with no running
        ' offset. The values under them start 15 units lower.
        PrintLines = "KDV %"

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())
        PrintLines = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())
        PrintLines = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y, New StringFormat())




        ' po is a second running offset, separate from po1, used for the base table and the
        ' withholding reasons.
        Dim po As Integer = 15
        For i0 = 0 To DataGridView9.RowCount - 1

            PrintLines = "MATRAH %" & DataGridView9.Item("Kdv", i0).Value & " : " & FormatNumber(Math.Round(DataGridView9.Item("Tutar", i0).Value, 2), 2) & ""

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrah' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            PrintLines = DataGridView9.Item("Kdv", i0).Value
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            ' Each rate prints its rate, KDV amount and base on one line at the current po, and
            ' then po grows by 15.
            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po, New StringFormat())

            PrintLines = FormatNumber(Math.Round(DataGridView9.Item("Kdv_Tutari", i0).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po, New StringFormat())

            PrintLines = FormatNumber(Math.Round(DataGridView9.Item("Tutar", i0).Value, 2), 2)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)

            e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po, New StringFormat())
            po = po + 15
        Next

        Dim i4 As Integer
        ' Each printed reason gets a 15-unit step before and after it, so it sits one extra step
        ' below the line above it. Example: two rates leave po at 45, and one reason then prints
        ' at 60 and leaves po at 75.
        For i4 = 0 To DataGridView3.RowCount - 1
            If (DataGridView3.Item("TevkifatOrani", i4).Value > 0) Then
                po = po + 15
                Dim Aciklama As String
                ' The reason text is looked up in TBLTVKFT by its code, and only its first 90
                ' characters are printed after the code.
                strdeger_al("SELECT Aciklama FROM TBLTVKFT WHERE Kod='" & DataGridView3.Item("ReasonCode", i4).Value & "'", "Aciklama", "", Aciklama)
                PrintLines = DataGridView3.Item("ReasonCode", i4).Value & " : " & Microsoft.VisualBasic.Left(Aciklama, 90)
                anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
                anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
                e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po, New StringFormat())
                po = po + 15
            End If
        Next

        ' The amount in words goes below the base table and the reasons, at the final po.
        PrintLines = "YALNIZ : " & Yazilitutar

        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po, New StringFormat())

        Try
            PrintLines = ""
        Catch ex As ArgumentOutOfRangeException

        End Try

        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, 40, YPos + 40 + po, New StringFormat())


        ' The general total uses po1, not po, so it moves with the KDV and withholding lines and
        ' not with the base table. In the example above it prints 55 units plus its layout Y below
        ' the last row.
        PrintLines = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())

        PrintLines = FormatNumber(DataGridView5.Item("Genel_Toplam", 0).Value, 2)
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, X)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='IRSALIYE' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, Y)
        e.Graphics.DrawString(PrintLines, af_font, System.Drawing.Brushes.Black, X, YPos + Y + po1, New StringFormat())
        ' With no line rows Count stays 0, so the empty grid must not ask for another page.
        If DataGridView2.RowCount > 0 AndAlso Count < NoOfItems Then
            e.HasMorePages = True
            ' pcount and cons are form fields that keep their values until the next PrintPage
            ' call. cons is the value Count is set to near the start of the handler.
            pcount += 1
            cons += LineCount
        Else
            ' With three rows, Count ends at 3 and 3 < 1 fails, so this branch sets HasMorePages
            ' to False.
            e.HasMorePages = False
        End If
        ' The fonts and the pen are created on each call, so they are disposed before the handler
        ' returns.
        uf_font.Dispose()
        af_font.Dispose()
        myPen.Dispose()
    End Sub

End Class
