' Reloads the invoice grid on the form's selected tab from SQL Server through the connection
' baglanti, then formats the columns and colors the rows. Yenile first passes efaturamodulaktif to
' Yetki_Sorgula and reads the flag afterwards. That flag decides whether the TabGelenKutusu page
' stays, whether the sales grid gets a status color column, and whether that grid shows its
' response and envelope columns. Tab index 1 fills DataGridSatisFaturalari from TBL_SGFATURA,
' index 0 fills DataGridAlimFaturalari from TBL_AGFATURA, and index 2 does nothing. Both loads
' read the row limit from CBoxKayitSayisi and the company code from FrmGiris, and keep their
' BindingSource in a variable outside the method.
Imports System.Data.SqlClient

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    Public Sub Yenile()
        ' efaturamodulaktif is read right after this call, so every flag check below sees whatever
        ' value the variable holds once Yetki_Sorgula returns.
        Yetki_Sorgula("1100", efaturamodulaktif)
        ' The tab checks below compare positional indices, so which page index 0, 1 or 2 matches
        ' depends on the page order left after this removal. The Else branch is empty: when the
        ' flag is True, no page is added back here.
        If efaturamodulaktif = False Then
            TabControl1.TabPages.Remove(TabGelenKutusu)
        Else

        End If

        ' The three index checks are separate Ifs, but SelectedIndex has one value, so at most one
        ' branch runs per call.
        If TabControl1.SelectedIndex = 1 Then

            ' Each call inserts an unbound "Renk" column. Clearing first removes the one from the
            ' previous refresh, so the grid ends up with a single "Renk" column. The bound columns
            ' are regenerated when the new DataSource is assigned.
            DataGridSatisFaturalari.Columns.Clear()
            Dim DataSatisFaturalari As New DataSet
            Dim binsatfat As New BindingSource
            ' The CASE has no ELSE, so an unlisted Senaryo yields NULL, and ISNULL turns that into
            ' ''. For example, 'IHRACAT' becomes 'IHR', an empty Senaryo becomes 'SF', and a NULL
            ' Senaryo becomes ''. Only rows with F='0' for this company are returned, newest Tarih
            ' first. The vbCr is just whitespace inside the SQL text.
            Dim SorguSatis As String = " SELECT TOP (@KayitSayisi)" _
                 & " ISNULL(CASE [Senaryo]  WHEN 'TEMELFATURA' THEN 'EF' " _
                 & " WHEN 'TICARIFATURA' THEN 'EF' " _
                 & " WHEN 'EARSIVFATURA' THEN 'EA' " _
                 & " WHEN 'IHRACAT' THEN 'IHR' " _
                 & " WHEN '' THEN 'SF' " _
                 & " WHEN 'YOLCUBERABERFATURA' THEN 'YBF' END,'') AS 'Tip',[Fatura_Turu],[IslemNo],[Fatura_No] " & vbCr _
                 & ",[Tarih],[Zaman],[Cari_Kodu],[Cari_Adi],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Primary_Key],[UUID],[Sirket_Kodu],[F], [Senaryo],[Cevap_Durum_Kodu],[Cevap_Durum_Aciklamasi],[Cevap_Durum_Aciklamasi_Detay],[Fatura_Cevabi],[Fatura_Cevap_Notu],[Fatura_Cevap_Tarihi],[Fatura_Durum_Kodu],[Fatura_Durum_Aciklamasi],[Fatura_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Iptal],[Kullanici],[KayitTarihi] FROM TBL_SGFATURA " _
                 & "WHERE Sirket_Kodu=@SirketKodu" _
                 & " AND F='0'" _
                 & " ORDER BY Tarih DESC "
            Dim SorguIslemleraALim As New SqlCommand(SorguSatis, baglanti)
            ' TOP takes its row count as a parameter. CInt converts the combo text, so text that
            ' is not numeric raises a conversion error before the query runs.
            SorguIslemleraALim.Parameters.AddWithValue("@KayitSayisi", CInt(CBoxKayitSayisi.Text))
            ' The company filter comes from the text of txtsubekodu on the FrmGiris default
            ' instance, not from a value stored on this form.
            SorguIslemleraALim.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adptrsatfat As New SqlDataAdapter(SorguIslemleraALim)

            ' The table name "TBL5" given to Fill must match the name read back on the next step.
            ' Otherwise Tables("TBL5") returns Nothing and the grid binds to nothing.
            adptrsatfat.Fill(DataSatisFaturalari, "TBL5")

            binsatfat.DataSource = DataSatisFaturalari.Tables("TBL5")
            DataGridSatisFaturalari.DataSource = binsatfat
            ' The color column exists only when the flag is True. This is why the status coloring
            ' in the row loop sits inside the same flag check: without this column, Cells("Renk")
            ' would fail.
            If efaturamodulaktif = True Then
                Dim efaturadurumu As New DataGridViewTextBoxColumn
                With efaturadurumu
                    .HeaderText = ""
                    .Name = "Renk"
                End With

                ' Inserting at position 0 puts the narrow, headerless color strip at the left
                ' edge, ahead of all the bound columns.
                DataGridSatisFaturalari.Columns.Insert(0, efaturadurumu)
                DataGridSatisFaturalari.Columns("Renk").Width = 15
            Else

            End If
            ' The new binding is copied to binsafat so it outlives this method. The sales grid
            ' uses binsafat, while the purchase grid further down uses binalfat.
            binsafat = binsatfat
            ' Every column looked up by name from here on must be in the SELECT list above.
            ' Renaming or dropping a field in the query makes that lookup return Nothing and the
            ' property assignment fail.
            DataGridSatisFaturalari.Columns("Tip").Width = 30
            DataGridSatisFaturalari.Columns("Fatura_No").Width = 150
            DataGridSatisFaturalari.Columns("IslemNo").Width = 150
            DataGridSatisFaturalari.Columns("F").Visible = False
            DataGridSatisFaturalari.Columns("Primary_Key").Visible = False
            DataGridSatisFaturalari.Columns("Sirket_Kodu").Visible = False
            ' Without the module, the customer-response, invoice-status and envelope columns are
            ' hidden. Their header texts are still set below, so they read correctly if they are
            ' shown later.
            If efaturamodulaktif = False Then
                DataGridSatisFaturalari.Columns("Cevap_Durum_Kodu").Visible = False
                DataGridSatisFaturalari.Columns("Cevap_Durum_Aciklamasi").Visible = False
                DataGridSatisFaturalari.Columns("Cevap_Durum_Aciklamasi_Detay").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Cevabi").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Cevap_Notu").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Cevap_Tarihi").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Durum_Kodu").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Durum_Aciklamasi").Visible = False
                DataGridSatisFaturalari.Columns("Fatura_Durum_Aciklamasi_Detay").Visible = False
                DataGridSatisFaturalari.Columns("Zarf_No").Visible = False
                DataGridSatisFaturalari.Columns("Zarf_Tarihi").Visible = False
            End If
            ' Headers are assigned whether the flag is True or False. Hiding a column does not
            ' stop its header text from being changed.
            DataGridSatisFaturalari.Columns("Cevap_Durum_Kodu").HeaderText = "Cevap Durum Kodu"
            DataGridSatisFaturalari.Columns("Cevap_Durum_Aciklamasi").HeaderText = "Cevap Durum Açıklaması"
            DataGridSatisFaturalari.Columns("Cevap_Durum_Aciklamasi_Detay").HeaderText = "C.D.Açıklama Detay"
            DataGridSatisFaturalari.Columns("Fatura_Cevabi").HeaderText = "Fatura Cevabı"
            DataGridSatisFaturalari.Columns("Fatura_Cevap_Notu").HeaderText = "Cevap Notu"
            DataGridSatisFaturalari.Columns("Fatura_Cevap_Tarihi").HeaderText = "Cevap Tarihi"
            DataGridSatisFaturalari.Columns("Fatura_Durum_Kodu").HeaderText = "Fatura Durum Kodu"
            DataGridSatisFaturalari.Columns("Fatura_Durum_Aciklamasi").HeaderText = "Fatura Durum Açıklaması"
            DataGridSatisFaturalari.Columns("Fatura_Durum_Aciklamasi_Detay").HeaderText = "F.D.Açıklama Detay"
            DataGridSatisFaturalari.Columns("Zarf_No").HeaderText = "Zarf No"
            DataGridSatisFaturalari.Columns("Zarf_Tarihi").HeaderText = "Zarf Tarihi"
            DataGridSatisFaturalari.Columns("Kullanici").Width = 100
            DataGridSatisFaturalari.Columns("Kullanici").HeaderText = "Kullanıcı"
            DataGridSatisFaturalari.Columns("KayitTarihi").Width = 150
            DataGridSatisFaturalari.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
            ' KayitTarihi is shown as day.month.year plus 24-hour time. For example, a value at
            ' 14:05 on the 3rd of March shows as 03.03.yyyy 14:05.
            DataGridSatisFaturalari.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
            DataGridSatisFaturalari.Columns("Iptal").Visible = False
            ' "N2" shows two decimals with group separators from the current culture. For example,
            ' 1234.5 is shown as 1,234.50 under an English culture. The alignment lines after this
            ' put every amount column flush right.
            DataGridSatisFaturalari.Columns("T_Masraf").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Indirim").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Tutar").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Ek_Vergiler").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Kdv").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("Net_Tutar").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Tevkifat").DefaultCellStyle.Format = "N2"
            DataGridSatisFaturalari.Columns("T_Masraf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Indirim").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Ek_Vergiler").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Kdv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("Net_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Tevkifat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisFaturalari.Columns("T_Masraf").HeaderText = "Masraf"
            DataGridSatisFaturalari.Columns("T_Indirim").HeaderText = "Indirim"
            DataGridSatisFaturalari.Columns("T_Tutar").HeaderText = "Tutar"
            DataGridSatisFaturalari.Columns("T_Ek_Vergiler").HeaderText = "Ek Vergiler"
            DataGridSatisFaturalari.Columns("T_Kdv").HeaderText = "Kdv"
            DataGridSatisFaturalari.Columns("Net_Tutar").HeaderText = "Net Tutar"
            DataGridSatisFaturalari.Columns("T_Tevkifat").HeaderText = "Tevkifat"

            DataGridSatisFaturalari.Columns("Fatura_No").HeaderText = "Fatura No"
            DataGridSatisFaturalari.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            DataGridSatisFaturalari.Columns("Cari_Adi").HeaderText = "Cari Adı"
            ' The UUID field is labelled ETTN in the grid. The column name stays "UUID" for
            ' lookups.
            DataGridSatisFaturalari.Columns("UUID").HeaderText = "ETTN"

            ' Rows are walked by index once all columns exist, because the styles below address
            ' cells by column name.
            For i As Integer = 0 To DataGridSatisFaturalari.Rows.Count - 1
                ' Status coloring applies only when the module flag is True, matching the
                ' condition under which the "Renk" column was inserted.
                If efaturamodulaktif = True Then
                    If DataGridSatisFaturalari.Item("Tip", i).Value = "EA" And DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value.ToString <> "105" And DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value.ToString <> "124" And DataGridSatisFaturalari.Item("UUID", i).Value.ToString <> "" Then
                    End If
                    If DataGridSatisFaturalari.Item("Tip", i).Value = "EF" And DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value.ToString <> "105" And DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value.ToString <> "124" And DataGridSatisFaturalari.Item("UUID", i).Value.ToString <> "" Then
                    End If
                    ' A DBNull status converts to an empty string, so rows without a status code
                    ' are skipped and their color cell keeps the default style.
                    If DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value.ToString.Length > 0 Then
                        ' The cell value is compared against integer cases, so a stored "105"
                        ' matches Case 105. The color groups are: red for 101, 102, 106, 131, 132,
                        ' 165, 2009 and 4000; orange for 103, 104, 121, 122, 123, 2001, 2002, 2007
                        ' and 2012; green for 105, 124, 2000, 2003 and 2008. Any other code leaves
                        ' the cell uncolored.
                        Select Case DataGridSatisFaturalari.Item("Fatura_Durum_Kodu", i).Value
                            Case 101
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 102
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 103
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 104
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 105
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.LimeGreen
                            Case 106
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 121
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 122
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 123
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 124
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.LimeGreen
                            Case 131
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 132
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 165
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 2001
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 2007
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 2008
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.LimeGreen
                            Case 2009
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                            Case 2012
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 2002
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Orange
                            Case 2003
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.LimeGreen
                            Case 2000
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.LimeGreen
                            Case 4000
                                DataGridSatisFaturalari.Rows(i).Cells("Renk").Style.BackColor = Color.Red
                        End Select
                    End If
                End If

                ' This sets the bold font on the whole Tip column, not on one row. Running it once
                ' per row gives the same result each time.
                DataGridSatisFaturalari.Columns("Tip").DefaultCellStyle.Font = New Font(DataGridSatisFaturalari.DefaultCellStyle.Font, FontStyle.Bold)
                ' A cancelled row gets a strikeout font with a fixed face and size. This replaces
                ' the row's font entirely, and it is independent of the Tip coloring that follows.
                If DataGridSatisFaturalari.Item("Iptal", i).Value = True Then DataGridSatisFaturalari.Rows(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Strikeout)
                ' The Tip text color marks the scenario: EF green, EA red, IHR blue, YBF orange.
                ' SF rows and rows with an empty Tip keep the default color. For EF rows, the
                ' Iptal cell is also shaded, though that column was hidden above.
                If DataGridSatisFaturalari.Item("Tip", i).Value = "EF" Then
                    DataGridSatisFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Green
                    DataGridSatisFaturalari.Rows(i).Cells("Iptal").Style.BackColor = SystemColors.AppWorkspace
                End If
                If DataGridSatisFaturalari.Item("Tip", i).Value = "EA" Then DataGridSatisFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Red
                If DataGridSatisFaturalari.Item("Tip", i).Value = "IHR" Then DataGridSatisFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Blue
                If DataGridSatisFaturalari.Item("Tip", i).Value = "YBF" Then DataGridSatisFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Orange

            Next
            ' Refresh redraws the grid so the per-cell styles set in the loop are painted.
            DataGridSatisFaturalari.Refresh()
        End If

        ' The purchase branch differs from the sales branch in several ways. It does not clear
        ' columns, it adds no color column, it always hides the response and status columns, and
        ' it maps an empty Senaryo to '' instead of 'SF'.
        If TabControl1.SelectedIndex = 0 Then

            Dim DataAlimFaturalari As New DataSet
            Dim binfat As New BindingSource
            ' This query uses the same Senaryo-to-Tip mapping as the sales query, except that
            ' empty maps to ''. It adds Irsaliye_No and reads TBL_AGFATURA with the same company,
            ' F='0' and date-order rules.
            Dim Sorgu As String = " SELECT TOP (@KayitSayisi)" _
                 & " ISNULL(CASE [Senaryo]  WHEN 'TEMELFATURA' THEN 'EF' " _
                 & " WHEN 'TICARIFATURA' THEN 'EF' " _
                 & " WHEN 'EARSIVFATURA' THEN 'EA' " _
                 & " WHEN 'IHRACAT' THEN 'IHR' " _
                 & " WHEN '' THEN '' " _
                 & " WHEN 'YOLCUBERABERFATURA' THEN 'YBF' END,'') AS 'Tip',[Fatura_Turu],[IslemNo],[Fatura_No], Irsaliye_No " & vbCr _
                 & ",[Tarih],[Zaman],[Cari_Kodu],[Cari_Adi],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Primary_Key],[UUID],[Sirket_Kodu],[F], [Senaryo],[Cevap_Durum_Kodu],[Cevap_Durum_Aciklamasi],[Cevap_Durum_Aciklamasi_Detay],[Fatura_Cevabi],[Fatura_Cevap_Notu],[Fatura_Cevap_Tarihi],[Fatura_Durum_Kodu],[Fatura_Durum_Aciklamasi],[Fatura_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Iptal],[Kullanici],[KayitTarihi] FROM TBL_AGFATURA " _
                 & "WHERE  Sirket_Kodu=@SirketKodu" _
                 & " AND F='0' " _
                 & " ORDER BY Tarih DESC"
            Dim Sorgula As New SqlCommand(Sorgu, baglanti)
            ' The same CInt conversion on the combo text applies here, so a non-numeric limit
            ' fails before the purchase query runs.
            Sorgula.Parameters.AddWithValue("@KayitSayisi", CInt(CBoxKayitSayisi.Text))
            Sorgula.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adptr As New SqlDataAdapter(Sorgula)

            ' "TBL1" must match the name used to pick the table on the next step.
            adptr.Fill(DataAlimFaturalari, "TBL1")

            binfat.DataSource = DataAlimFaturalari.Tables("TBL1")
            DataGridAlimFaturalari.DataSource = binfat


            ' The purchase binding is kept in binalfat, separate from the sales binding in
            ' binsafat.
            binalfat = binfat
            DataGridAlimFaturalari.Columns("Tip").Width = 30
            DataGridAlimFaturalari.Columns("Fatura_No").Width = 150
            DataGridAlimFaturalari.Columns("IslemNo").Width = 150
            DataGridAlimFaturalari.Columns("Irsaliye_No").Width = 110
            DataGridAlimFaturalari.Columns("F").Visible = False
            DataGridAlimFaturalari.Columns("Primary_Key").Visible = False
            DataGridAlimFaturalari.Columns("Sirket_Kodu").Visible = False

            ' These columns are hidden whatever the module flag is, unlike on the sales grid where
            ' the flag decides.
            DataGridAlimFaturalari.Columns("Cevap_Durum_Kodu").Visible = False
            DataGridAlimFaturalari.Columns("Cevap_Durum_Aciklamasi").Visible = False
            DataGridAlimFaturalari.Columns("Cevap_Durum_Aciklamasi_Detay").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Cevabi").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Cevap_Notu").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Cevap_Tarihi").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Durum_Kodu").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Durum_Aciklamasi").Visible = False
            DataGridAlimFaturalari.Columns("Fatura_Durum_Aciklamasi_Detay").Visible = False
            DataGridAlimFaturalari.Columns("Zarf_No").Visible = False
            DataGridAlimFaturalari.Columns("Zarf_Tarihi").Visible = False

            DataGridAlimFaturalari.Columns("Iptal").Visible = False


            DataGridAlimFaturalari.Columns("Kullanici").Width = 100
            DataGridAlimFaturalari.Columns("Kullanici").HeaderText = "Kullanıcı"
            DataGridAlimFaturalari.Columns("KayitTarihi").Width = 150
            DataGridAlimFaturalari.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
            DataGridAlimFaturalari.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
            DataGridAlimFaturalari.Columns("T_Masraf").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Indirim").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Tutar").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Ek_Vergiler").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Kdv").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("Net_Tutar").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Tevkifat").DefaultCellStyle.Format = "N2"
            DataGridAlimFaturalari.Columns("T_Masraf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Indirim").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Ek_Vergiler").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Kdv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("Net_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Tevkifat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimFaturalari.Columns("T_Masraf").HeaderText = "Masraf"
            DataGridAlimFaturalari.Columns("T_Indirim").HeaderText = "Indirim"
            DataGridAlimFaturalari.Columns("T_Tutar").HeaderText = "Tutar"
            DataGridAlimFaturalari.Columns("T_Ek_Vergiler").HeaderText = "Ek Vergiler"
            DataGridAlimFaturalari.Columns("T_Kdv").HeaderText = "Kdv"
            DataGridAlimFaturalari.Columns("Net_Tutar").HeaderText = "Net Tutar"
            DataGridAlimFaturalari.Columns("T_Tevkifat").HeaderText = "Tevkifat"

            DataGridAlimFaturalari.Columns("Fatura_No").HeaderText = "Fatura No"
            ' Irsaliye_No exists only in the purchase query. The sales grid has no such column to
            ' look up.
            DataGridAlimFaturalari.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridAlimFaturalari.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            DataGridAlimFaturalari.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridAlimFaturalari.Columns("UUID").HeaderText = "ETTN"

            ' This refresh runs before the styling loop. The cell styles set in the loop are not
            ' followed by another explicit Refresh.
            DataGridAlimFaturalari.Refresh()
            ' The row loop applies only the Tip colors and cancellation strikeout. No status code
            ' is translated into a color on this grid.
            For i As Integer = 0 To DataGridAlimFaturalari.Rows.Count - 1

                DataGridAlimFaturalari.Columns("Tip").DefaultCellStyle.Font = New Font(DataGridAlimFaturalari.DefaultCellStyle.Font, FontStyle.Bold)
                If DataGridAlimFaturalari.Item("Tip", i).Value = "EF" Then
                    DataGridAlimFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Green
                    DataGridAlimFaturalari.Rows(i).Cells("Iptal").Style.BackColor = SystemColors.AppWorkspace

                End If
                ' EA rows have their response and envelope cells shaded. These columns are hidden
                ' above, so the shading appears only if they are shown again.
                If DataGridAlimFaturalari.Item("Tip", i).Value = "EA" Then
                    DataGridAlimFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Red
                    DataGridAlimFaturalari.Rows(i).Cells("Cevap_Durum_Kodu").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Cevap_Durum_Aciklamasi").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Cevap_Durum_Aciklamasi_Detay").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Fatura_Cevabi").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Fatura_Cevap_Notu").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Fatura_Cevap_Tarihi").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Zarf_No").Style.BackColor = SystemColors.AppWorkspace
                    DataGridAlimFaturalari.Rows(i).Cells("Zarf_Tarihi").Style.BackColor = SystemColors.AppWorkspace
                End If

                If DataGridAlimFaturalari.Item("Tip", i).Value = "IHR" Then
                    DataGridAlimFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Blue
                End If
                If DataGridAlimFaturalari.Item("Tip", i).Value = "YBF" Then
                    DataGridAlimFaturalari.Rows(i).Cells("Tip").Style.ForeColor = Color.Orange
                End If

                ' A cancelled purchase row gets the same fixed strikeout font as a cancelled sales
                ' row.
                If DataGridAlimFaturalari.Item("Iptal", i).Value = True Then DataGridAlimFaturalari.Rows(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Strikeout)

            Next

        End If

        ' Index 2 has no loading code, so selecting that page leaves whatever it already shows.
        If TabControl1.SelectedIndex = 2 Then

        End If

    End Sub

End Class
