' Turns ticked dispatch notes on this form into a pre-filled return invoice on another form. After
' a permission check, the active tab picks the source: sales notes on tab 1 feed
' FrmVerilenIadeFaturasi, and purchase notes on tab 0 feed FrmAlinanIadeFaturasi. For each ticked
' note it warns if the note already appears on a live invoice, and it builds a comma-joined list
' of the notes' quoted transaction numbers for SQL IN clauses. That list drives a line query whose
' result is bound to the helper grid DataGridView1. The rows are then copied cell by cell into the
' target form's line grid, with point values looked up per stock item. Lines from several notes
' are merged with summed quantities unless any line is a discount, in which case they are copied
' one to one.
Imports FastReport
Imports Tulpep.NotificationWindow
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters: input comes from the grids, the selected tab and the branch code in
    ''' FrmGiris.txtsubekodu, which limits every query to one company. The result is an invoice form
    ''' that is shown and filled in.
    ''' </summary>
    Public Sub VerilenIadeFaturası_Faturalandır()
        ' Counts ticked notes that pass the warning. It stays 0 when nothing is ticked, and a
        ' value of 2 or more switches the line query to the grouped form below.
        Dim SayacIrsaliye = 0
        Dim YetkiDurum2 As Boolean
        ' Permission code 313 governs the whole method. Yetki_Sorgula fills YetkiDurum2, and when
        ' that is not True only the refusal message at the end runs.
        Yetki_Sorgula("313", YetkiDurum2)
        If YetkiDurum2 = True Then
            ' Tab index 1 holds sales dispatch notes. The index 0 branch follows as a separate If,
            ' so at most one branch runs per call, and any other tab index does nothing after the
            ' permission check.
            If TabControl1.SelectedIndex = 1 Then 'Satış irsaliyeden iade faturasına kayıt
                Dim Star As String
                Dim Faturalanan_Irsaliye_numarası As String
                Dim Irsaliye_IslemNo As String
                Dim Irsaliye_IslemNo2 As String
                ' Walks every grid row and keeps only those whose StIrsSec cell compares equal to
                ' Boolean.TrueString, the text "True", which is how a ticked checkbox value is
                ' detected here.
                For SatırSayısı As Integer = 0 To DataGridSatisIrsaliyeler.Rows.Count - 1
                    If DataGridSatisIrsaliyeler("StIrsSec", SatırSayısı).Value = Boolean.TrueString Then
                        ' Looks for a live (F='0') sales invoice of this branch whose
                        ' Irsaliye_IslemNo column, split on ';' by dbo.SimpleSplitFunction,
                        ' contains this note's IslemNo. The matching invoice number lands in Star,
                        ' so a non-empty Star means the note was invoiced before.
                        strdeger_al("SELECT Fatura_No FROM TBL_SGFATURA WHERE F='0' AND " & SqlMetni(DataGridSatisIrsaliyeler("IslemNo", SatırSayısı).Value) & " IN (SELECT * FROM dbo.SimpleSplitFunction(Irsaliye_IslemNo,';')) AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Fatura_No", "", Star)
                        If Star <> "" Then
                            Dim Bilgial As Integer
                            ' Style 4 + 64 + 16384 gives Yes/No buttons, an information icon and a
                            ' Help button. The text names the earlier invoice number and the
                            ' executable path.
                            Bilgial = MsgBox("Uyarı : " & vbCr & "Secmis oldugunuz satıs irsaliyesi, onceden " & Star & " no olarak faturalandırılmıstır." & "Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Irsaliyeler", 4 + 64 + 16384, "© Cyletix Yazılım")
                            If Bilgial = vbYes Then
                                'devam et
                            Else
                                ' Answering No leaves the whole method, not just this row: no form
                                ' opens, and notes ticked before this one are dropped too.
                                ' Answering Yes keeps the note, so one note can end up on two
                                ' invoices.
                                Exit Sub
                            End If
                        End If
                        ' Only ticked rows that get past the warning are counted and joined.
                        SayacIrsaliye = SayacIrsaliye + 1
                        ' Each value is prefixed with its separator, so after notes A and B this
                        ' string reads ";A;B". The leading separator is cut after the loop.
                        Faturalanan_Irsaliye_numarası = Faturalanan_Irsaliye_numarası & ";" & DataGridSatisIrsaliyeler("Irsaliye_No", SatırSayısı).Value
                        Irsaliye_IslemNo = Irsaliye_IslemNo & ";" & DataGridSatisIrsaliyeler("IslemNo", SatırSayısı).Value

                        ' This comma-joined list of SqlMetni forms goes straight into the IN (...)
                        ' lists of the queries below, so it must not be empty when they run; the
                        ' fallback after the loop provides a value when nothing is ticked.
                        Irsaliye_IslemNo2 = Irsaliye_IslemNo2 & "," & SqlMetni(DataGridSatisIrsaliyeler("IslemNo", SatırSayısı).Value)
                    End If
                Next
                ' The string starts as Nothing, and VB concatenation treats Nothing as empty, so
                ' it stays Nothing only when no row was ticked. Remove(0, 1) then drops the
                ' leading separator, turning ";A;B" into "A;B".
                If Faturalanan_Irsaliye_numarası IsNot Nothing Then
                    Faturalanan_Irsaliye_numarası = Faturalanan_Irsaliye_numarası.Remove(0, 1)
                    Irsaliye_IslemNo = Irsaliye_IslemNo.Remove(0, 1)
                    Irsaliye_IslemNo2 = Irsaliye_IslemNo2.Remove(0, 1)
                Else 'Hiç satır seçilmeden emir verildiğinde düzeltilmesini sağlar.
                    ' With nothing ticked, the row holding the current cell is used alone.
                    ' SayacIrsaliye stays 0, which later picks the ungrouped query, and the
                    ' invoiced-before check is not made for this row.
                    Faturalanan_Irsaliye_numarası = DataGridSatisIrsaliyeler("Irsaliye_No", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                    Irsaliye_IslemNo = DataGridSatisIrsaliyeler("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                    Irsaliye_IslemNo2 = SqlMetni(DataGridSatisIrsaliyeler("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value)
                End If
                ' Shows the default instance of the return invoice form as a child of this form's
                ' MDI parent. It gives the form a transaction number from IslemNoGetir before any
                ' lines are added.
                FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent : FrmVerilenIadeFaturasi.Show() : FrmVerilenIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
                '---------------------------------------------Kalemde İndirim türünde kayıtın olup olmadığı anlaşılıyor------------------------------------------
                Dim RhcKayıtSayısı As Integer
                ' Counts lines of type 'Indirim' across all chosen notes. anadeger_al places the
                ' count in RhcKayıtSayısı, with 0 passed as the default.
                anadeger_al("Select count(Tur) as k from TBL_SDIRSALIYE where F='0' AND Tur='Indirim'and IslemNo IN (" & Irsaliye_IslemNo2 & ") AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "k", 0, RhcKayıtSayısı)

                '---------------------------------------------Kalemde İndirim türünde kayıt varmış------------------------------------------
                Dim Sorgu20 As String
                ' Any discount line forces the plain query, so every line keeps its own row and
                ' its Primary_Key order. Merging is tried only when there are none.
                If RhcKayıtSayısı >= 1 Then
                    Sorgu20 = "SELECT * FROM TBL_SDIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC"

                Else
                    ' With zero or one counted note there is nothing to merge, so the same plain
                    ' query is used. Zero happens in the current-row fallback.
                    If (SayacIrsaliye = 0) Or (SayacIrsaliye = 1) Then
                        Sorgu20 = "SELECT * FROM TBL_SDIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC"
                    Else 'Sayac İki ve iki'den büyükse demektir ki 2 irsaliyeli ve daha fazla irsaliyeli kayıt bir faturada birleşecek.

                        ' Merges lines across notes: rows that agree on every listed column become
                        ' one row with Miktar summed. Tutar and the other amount columns are
                        ' grouped, not summed, so two lines merge only if those match as well. For
                        ' example, stock X with Miktar 4 and identical amounts on each of two
                        ' notes yields one row with Miktar 8. The result has no ORDER BY and no
                        ' Primary_Key.
                        Sorgu20 = "SELECT     Stok_Kodu, Stok_Adi, SUM(Miktar) AS Miktar, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu , Doviz_Turu" & vbCr &
                            " , Indirim, Plasiyer_Adi,  Plasiyer_Kodu, Odeme_Sekli, Siparis_Tarihi, Siparis_Fis_No, Cikis_Izleme_No, Ozel_Hareket_No, Teslimat_No, Vergi_Tutari, Kdv_Tutari, Doviz_Tutari, Tutar, Dovizli_Birim_Fiyat" & vbCr &
                            " FROM        dbo.TBL_SDIRSALIYE " & vbCr &
                            " WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) " & vbCr &
                            " GROUP  BY Stok_Kodu, Stok_Adi, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu, Doviz_Turu " & vbCr &
                            ", Indirim, Plasiyer_Adi, Plasiyer_Kodu, Odeme_Sekli, Siparis_Tarihi, Siparis_Fis_No, Cikis_Izleme_No, Ozel_Hareket_No, Teslimat_No, Vergi_Tutari, Kdv_Tutari, Doviz_Tutari, Tutar, Dovizli_Birim_Fiyat"
                    End If
                End If
                ' Only the branch code travels as a parameter; the IN list is already in the text.
                ' SqlDataAdapter.Fill opens and closes baglanti itself if the connection is
                ' closed.
                Dim Data11 As New DataSet()
                Dim Bsource As New BindingSource()
                Dim SqlComm11 As New SqlClient.SqlCommand(Sorgu20, baglanti)
                SqlComm11.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim SqlAdpt11 As New SqlClient.SqlDataAdapter(SqlComm11)
                SqlAdpt11.Fill(Data11, "p2")
                Bsource.DataSource = Data11.Tables("p2")
                ' The result is bound to DataGridView1 on this form. The copy loop below reads
                ' that grid by row index, so its rows must stay in BindingSource order while the
                ' loop runs.
                DataGridView1.DataSource = Bsource : DataGridView1.Refresh()

                Dim SatırıNumarası As Integer
                ' Bsource.Count is the number of fetched lines. An empty result skips the loop and
                ' leaves the invoice form without lines.
                For SatırıNumarası = 0 To Bsource.Count - 1
                    ' Inserts one blank row at the same index as the source row, then fills it
                    ' cell by cell by column name. The target grid must have every column name
                    ' used below.
                    FrmVerilenIadeFaturasi.DataGridKalemler.Rows.Insert(SatırıNumarası, 1)
                    Dim TarihPuan As Integer
                    Dim TarihPuanDeger As Double
                    ' Reads the stock item's Birim_Puan and Puan_Degeri into TarihPuan and
                    ' TarihPuanDeger, with 0 passed as the default. TarihPuan is an Integer, so
                    ' per-unit points are held as whole numbers.
                    puandeger_al("SELECT * FROM TBLSTOK WHERE STOK_KODU=" & SqlMetni(DataGridView1("Stok_Kodu", SatırıNumarası).Value) & " AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Birim_Puan", "Puan_Degeri", 0, TarihPuan, TarihPuanDeger)
                    FrmVerilenIadeFaturasi.DataGridKalemler("Tur", SatırıNumarası).Value = DataGridView1("Tur", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Birim_Puan", SatırıNumarası).Value = TarihPuan
                    FrmVerilenIadeFaturasi.DataGridKalemler("Birim_Deger", SatırıNumarası).Value = TarihPuanDeger

                    FrmVerilenIadeFaturasi.DataGridKalemler("Barkod_Kodu", SatırıNumarası).Value = DataGridView1("Barkod_Kodu", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Stok_Kodu", SatırıNumarası).Value = DataGridView1("Stok_Kodu", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Stok_Adi", SatırıNumarası).Value = DataGridView1("Stok_Adi", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Miktar", SatırıNumarası).Value = DataGridView1("Miktar", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Birim", SatırıNumarası).Value = DataGridView1("Birim", SatırıNumarası).Value
                    ' Birim_Fiyat2 and Birim_Fiyat both receive the note's unit price. Kdv_D_H is
                    ' set to the fixed text "Hariç" for every line, whatever the source.
                    FrmVerilenIadeFaturasi.DataGridKalemler("Birim_Fiyat2", SatırıNumarası).Value = DataGridView1("Birim_Fiyat", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Kdv_D_H", SatırıNumarası).Value = "Hariç"
                    FrmVerilenIadeFaturasi.DataGridKalemler("Birim_Fiyat", SatırıNumarası).Value = DataGridView1("Birim_Fiyat", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Dovizli_Birim_Fiyat", SatırıNumarası).Value = DataGridView1("Dovizli_Birim_Fiyat", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Doviz_Turu", SatırıNumarası).Value = DataGridView1("Doviz_Turu", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Indirim", SatırıNumarası).Value = DataGridView1("Indirim", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Kdv", SatırıNumarası).Value = DataGridView1("Kdv", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Vergi_Kodu", SatırıNumarası).Value = DataGridView1("Vergi_Kodu", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Vergi_Orani", SatırıNumarası).Value = DataGridView1("Vergi_Orani", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Tutar", SatırıNumarası).Value = DataGridView1("Tutar", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Doviz_Tutari", SatırıNumarası).Value = DataGridView1("Doviz_Tutari", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Kdv_Tutari", SatırıNumarası).Value = DataGridView1("Kdv_Tutari", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Vergi_Tutari", SatırıNumarası).Value = DataGridView1("Vergi_Tutari", SatırıNumarası).Value

                    FrmVerilenIadeFaturasi.DataGridKalemler("Ozel_Hareket_No", SatırıNumarası).Value = DataGridView1("Ozel_Hareket_No", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Teslimat_No", SatırıNumarası).Value = DataGridView1("Teslimat_No", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Cikis_Izleme_No", SatırıNumarası).Value = DataGridView1("Cikis_Izleme_No", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Siparis_Fis_No", SatırıNumarası).Value = DataGridView1("Siparis_Fis_No", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Siparis_Tarihi", SatırıNumarası).Value = DataGridView1("Siparis_Tarihi", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Odeme_Sekli", SatırıNumarası).Value = DataGridView1("Odeme_Sekli", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Depo_Kodu", SatırıNumarası).Value = DataGridView1("Depo_Kodu", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Depo_Adi", SatırıNumarası).Value = DataGridView1("Depo_Adi", SatırıNumarası).Value
                    ' Point totals scale with quantity: TarihPuan 2 and Miktar 5 give Puan 10, and
                    ' TarihPuanDeger 0.5 with Miktar 5 gives Puan_Degeri 2.5. For merged rows,
                    ' Miktar is already the summed quantity.
                    FrmVerilenIadeFaturasi.DataGridKalemler("Puan", SatırıNumarası).Value = TarihPuan * DataGridView1("Miktar", SatırıNumarası).Value
                    FrmVerilenIadeFaturasi.DataGridKalemler("Puan_Degeri", SatırıNumarası).Value = TarihPuanDeger * DataGridView1("Miktar", SatırıNumarası).Value
                Next
                ' Called once, after every line is in place, so it works over the complete line
                ' grid.
                Call FrmVerilenIadeFaturasi.Satirtoplamlarial()
                ' The invoice's dispatch date is the D_Tarih of the row holding the current cell,
                ' whichever rows were ticked. With several notes, only that one date is used.
                FrmVerilenIadeFaturasi.DtIrsaliyeTarihi.Value = DataGridSatisIrsaliyeler("D_Tarih", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
            End If

            ' The purchase branch runs the same flow against TBL_AGFATURA, TBL_ADIRSALIYE and
            ' FrmAlinanIadeFaturasi, with AlIrsSec as the tick column.
            If TabControl1.SelectedIndex = 0 Then 'Alış irsaliyesinden iade faturasına 
                Dim Star As String
                ' These strings start as "" rather than Nothing, so the test after the loop
                ' compares with "" instead of checking for Nothing.
                Dim Faturalanan_Irsaliye_numarası As String = ""
                Dim Irsaliye_IslemNo As String = ""
                Dim Irsaliye_IslemNo2 As String = ""
                For SatırSayısı As Integer = 0 To DataGridAlimIrsaliyeler.Rows.Count - 1
                    If DataGridAlimIrsaliyeler("AlIrsSec", SatırSayısı).Value = Boolean.TrueString Then
                        ' Same invoiced-before lookup, against the purchase invoice table.
                        strdeger_al("SELECT Fatura_No FROM TBL_AGFATURA WHERE F='0' AND " & SqlMetni(DataGridAlimIrsaliyeler("IslemNo", SatırSayısı).Value) & " IN (SELECT * FROM dbo.SimpleSplitFunction(Irsaliye_IslemNo,';'))  AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Fatura_No", "", Star)
                        If Star <> "" Then
                            Dim Bilgial As Integer
                            ' Same Yes/No warning; answering No leaves the method before the form
                            ' opens.
                            Bilgial = MsgBox("Uyarı : " & vbCr & "Secmis oldugunuz alım irsaliyesi, onceden " & Star & " no olarak faturalandırılmıstır." & "Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Irsaliyeler", 4 + 64 + 16384, "© Cyletix Yazılım")
                            If Bilgial = vbYes Then
                                'devam et
                            Else
                                Exit Sub
                            End If
                        End If

                        ' Counted per ticked note, as in the sales branch.
                        SayacIrsaliye = SayacIrsaliye + 1
                        Faturalanan_Irsaliye_numarası = Faturalanan_Irsaliye_numarası & ";" & DataGridAlimIrsaliyeler("Irsaliye_No", SatırSayısı).Value
                        Irsaliye_IslemNo = Irsaliye_IslemNo & ";" & DataGridAlimIrsaliyeler("IslemNo", SatırSayısı).Value

                        Irsaliye_IslemNo2 = Irsaliye_IslemNo2 & "," & SqlMetni(DataGridAlimIrsaliyeler("IslemNo", SatırSayısı).Value)
                    End If
                Next
                ' A non-empty string means at least one row was ticked. Remove(0, 1) strips the
                ' leading separator from all three strings.
                If Faturalanan_Irsaliye_numarası <> "" Then
                    Faturalanan_Irsaliye_numarası = Faturalanan_Irsaliye_numarası.Remove(0, 1)
                    Irsaliye_IslemNo = Irsaliye_IslemNo.Remove(0, 1)
                    Irsaliye_IslemNo2 = Irsaliye_IslemNo2.Remove(0, 1)
                Else
                    ' Same current-row fallback as the sales branch; the counter stays 0.
                    Faturalanan_Irsaliye_numarası = DataGridAlimIrsaliyeler("Irsaliye_No", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    Irsaliye_IslemNo = DataGridAlimIrsaliyeler("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    Irsaliye_IslemNo2 = SqlMetni(DataGridAlimIrsaliyeler("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value)
                End If
                ' Opens the received-return invoice form under the same MDI parent and sets its
                ' transaction number before filling lines.
                FrmAlinanIadeFaturasi.MdiParent = Me.MdiParent : FrmAlinanIadeFaturasi.Show() : FrmAlinanIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
                '----------------------------------------------------Kalemde İndirim türü olup olmadığı anlaşılıyor-----------------------------------------------
                Dim SayacIndirim As Integer
                ' Discount-line count for the chosen purchase notes.
                anadeger_al("Select count(Tur) as k from TBL_ADIRSALIYE where F='0' AND Tur='Indirim'and IslemNo IN (" & Irsaliye_IslemNo2 & ") AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "k", 0, SayacIndirim)
                Dim Sorgu20 As String
                '----------------------------------------------------Kalemde İndirim türü Varmış-----------------------------------------------
                If SayacIndirim >= 1 Then
                    ' Plain per-line query, in Primary_Key order, whenever a discount line exists.
                    Sorgu20 = "SELECT * FROM TBL_ADIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC"
                Else
                    ' Zero or one note also uses the plain query.
                    If (SayacIrsaliye = 0) Or (SayacIrsaliye = 1) Then
                        Sorgu20 = "SELECT * FROM TBL_ADIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC"
                    Else 'Sayac İki ve iki'den büyükse demektir ki 2 irsaliyeli ve daha fazla irsaliyeli kayıt bir faturada birleşecek.
                        ' Same grouped merge as the sales branch, reading TBL_ADIRSALIYE.
                        Sorgu20 = "SELECT     Stok_Kodu, Stok_Adi, SUM(Miktar) AS Miktar, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu , Doviz_Turu" & vbCr &
                            " , Indirim, Plasiyer_Adi,  Plasiyer_Kodu, Odeme_Sekli, Siparis_Tarihi, Siparis_Fis_No, Cikis_Izleme_No, Ozel_Hareket_No, Teslimat_No, Vergi_Tutari, Kdv_Tutari, Doviz_Tutari, Tutar, Dovizli_Birim_Fiyat" & vbCr &
                            " FROM        dbo.TBL_ADIRSALIYE " & vbCr &
                            " WHERE (F = '0') AND (IslemNo IN (" & Irsaliye_IslemNo2 & ")) AND (Sirket_Kodu = @Sirket_Kodu) " & vbCr &
                            " GROUP  BY Stok_Kodu, Stok_Adi, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu, Doviz_Turu " & vbCr &
                            ", Indirim, Plasiyer_Adi, Plasiyer_Kodu, Odeme_Sekli, Siparis_Tarihi, Siparis_Fis_No, Cikis_Izleme_No, Ozel_Hareket_No, Teslimat_No, Vergi_Tutari, Kdv_Tutari, Doviz_Tutari, Tutar, Dovizli_Birim_Fiyat"
                    End If
                End If
                Dim Data111 As New DataSet()
                Dim Bsource111 As New BindingSource()
                ' Same parameterised fill, into table "p3". It is bound through its own
                ' BindingSource to the same DataGridView1, replacing any earlier binding.
                Dim SqlComm111 As New SqlClient.SqlCommand(Sorgu20, baglanti)
                SqlComm111.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim SqlAdpt111 As New SqlClient.SqlDataAdapter(SqlComm111)
                SqlAdpt111.Fill(Data111, "p3")
                Bsource111.DataSource = Data111.Tables("p3")
                DataGridView1.DataSource = Bsource111 : DataGridView1.Refresh()
                For SatırıNumarası As Integer = 0 To Bsource111.Count - 1
                    ' Copies row by row into FrmAlinanIadeFaturasi.DataGridKalemler, with each
                    ' index matching the DataGridView1 row.
                    FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Insert(SatırıNumarası, 1)
                    Dim TarihPuan As Integer
                    Dim TarihPuanDeger As Double
                    ' Per-item point lookup, identical to the sales branch.
                    puandeger_al("SELECT * FROM TBLSTOK WHERE STOK_KODU=" & SqlMetni(DataGridView1("Stok_Kodu", SatırıNumarası).Value) & " AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Birim_Puan", "Puan_Degeri", 0, TarihPuan, TarihPuanDeger)
                    FrmAlinanIadeFaturasi.DataGridKalemler("Tur", SatırıNumarası).Value = DataGridView1("Tur", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Puan", SatırıNumarası).Value = TarihPuan
                    FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Deger", SatırıNumarası).Value = TarihPuanDeger

                    FrmAlinanIadeFaturasi.DataGridKalemler("Barkod_Kodu", SatırıNumarası).Value = DataGridView1("Barkod_Kodu", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Stok_Kodu", SatırıNumarası).Value = DataGridView1("Stok_Kodu", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Stok_Adi", SatırıNumarası).Value = DataGridView1("Stok_Adi", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Miktar", SatırıNumarası).Value = DataGridView1("Miktar", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Birim", SatırıNumarası).Value = DataGridView1("Birim", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Fiyat2", SatırıNumarası).Value = DataGridView1("Birim_Fiyat", SatırıNumarası).Value
                    ' Same fixed "Hariç" text and duplicated unit price as the sales branch.
                    FrmAlinanIadeFaturasi.DataGridKalemler("Kdv_D_H", SatırıNumarası).Value = "Hariç"
                    FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Fiyat", SatırıNumarası).Value = DataGridView1("Birim_Fiyat", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Dovizli_Birim_Fiyat", SatırıNumarası).Value = DataGridView1("Dovizli_Birim_Fiyat", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Doviz_Turu", SatırıNumarası).Value = DataGridView1("Doviz_Turu", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Indirim", SatırıNumarası).Value = DataGridView1("Indirim", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Kdv", SatırıNumarası).Value = DataGridView1("Kdv", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Vergi_Kodu", SatırıNumarası).Value = DataGridView1("Vergi_Kodu", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Vergi_Orani", SatırıNumarası).Value = DataGridView1("Vergi_Orani", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Tutar", SatırıNumarası).Value = DataGridView1("Tutar", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Doviz_Tutari", SatırıNumarası).Value = DataGridView1("Doviz_Tutari", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Kdv_Tutari", SatırıNumarası).Value = DataGridView1("Kdv_Tutari", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Vergi_Tutari", SatırıNumarası).Value = DataGridView1("Vergi_Tutari", SatırıNumarası).Value

                    FrmAlinanIadeFaturasi.DataGridKalemler("Ozel_Hareket_No", SatırıNumarası).Value = DataGridView1("Ozel_Hareket_No", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Teslimat_No", SatırıNumarası).Value = DataGridView1("Teslimat_No", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Cikis_Izleme_No", SatırıNumarası).Value = DataGridView1("Cikis_Izleme_No", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Siparis_Fis_No", SatırıNumarası).Value = DataGridView1("Siparis_Fis_No", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Siparis_Tarihi", SatırıNumarası).Value = DataGridView1("Siparis_Tarihi", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Odeme_Sekli", SatırıNumarası).Value = DataGridView1("Odeme_Sekli", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Depo_Kodu", SatırıNumarası).Value = DataGridView1("Depo_Kodu", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Depo_Adi", SatırıNumarası).Value = DataGridView1("Depo_Adi", SatırıNumarası).Value
                    ' Same quantity scaling for points: per-unit value times Miktar.
                    FrmAlinanIadeFaturasi.DataGridKalemler("Puan", SatırıNumarası).Value = TarihPuan * DataGridView1("Miktar", SatırıNumarası).Value
                    FrmAlinanIadeFaturasi.DataGridKalemler("Puan_Degeri", SatırıNumarası).Value = TarihPuanDeger * DataGridView1("Miktar", SatırıNumarası).Value
                Next
                ' Totals are recomputed once, after all lines are copied.
                Call FrmAlinanIadeFaturasi.Satirtoplamlarial()
                ' The date comes from the current row of the purchase grid.
                FrmAlinanIadeFaturasi.DtIrsaliyeTarihi.Value = DataGridAlimIrsaliyeler("D_Tarih", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
            End If

        Else
            Dim bilgi44 As Integer
            ' Without permission 313, only this message shows. Style 16 + 16384 gives a critical
            ' icon and a Help button.
            bilgi44 = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", 16 + 16384, "© Cyletix Yazılım")
        End If
    End Sub

End Class
