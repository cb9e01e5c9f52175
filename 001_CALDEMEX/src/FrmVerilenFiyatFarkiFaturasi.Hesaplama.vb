' Recalculates the line grid of an invoice. BirimHesapla handles the current row. It loads that
' row's stock record into DataGridView4, then rewrites the row's Birim_Fiyat, Puan and Puan_Degeri
' from four things: the stock's price unit, its Birim1–Birim3 units, and the Birim2_Miktar and
' Birim3_Miktar factors. Satirtoplamlarial walks every row of DataGridKalemler. It recomputes
' amounts and taxes, applies percentage discount rows to the item above them, and fills the footer
' total text boxes. The two methods share only grid cells, so a price written by BirimHesapla
' reaches the totals only when Satirtoplamlarial runs afterwards.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts Satis_Fiyati1, which is priced in the stock's Fiyat_Birimi, into the unit chosen in
    ''' the current row's Birim cell. It acts only when the current cell is in the Birim column.
    ''' Each branch handles one pair of price unit and chosen unit. It multiplies by the factors
    ''' when moving from Birim1 toward Birim3 and divides when moving back. Birim_Puan is scaled by
    ''' the same factor and by Miktar.
    ''' </summary>
    Public Sub BirimHesapla()
        Dim DT4 As New BindingSource
        Dim DS4 As New DataSet()
        Dim SQLSorgusu3 As String
        ' The stock row is matched on both stock code and the company code typed on FrmGiris. Only
        ' row 0 of the result is read below.
        SQLSorgusu3 = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim Komut3 As New SqlCommand(SQLSorgusu3, baglanti)
        ' Reads the row of the current cell, so CurrentCell must be set when this is called.
        Komut3.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Komut3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Da4 As New SqlDataAdapter(Komut3)
        Da4.Fill(DS4, "Ad_dsstara")
        DT4.DataSource = DS4.Tables("Ad_dsstara")
        ' DataGridView4 holds the fetched stock row. The branches read its cells by column name at
        ' row 0, which assumes the query found the stock.
        DataGridView4.DataSource = DT4
        DataGridView4.Refresh()
        ' Any exception in here ends the conversion with its message, and cells already written in this
        ' pass keep their new values. The query above is outside the Try, so its errors reach the
        ' caller.
        Try
            Dim birimfiyat2 As Double = 0
            Dim birikat As Double = 0
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim").Index Then
                ' Runs only when the grid has at least two rows.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' fiyatbirimi is an Object, so these comparisons are late-bound. And evaluates
                    ' every operand, so every unit column is read in each test. If the stock's
                    ' unit columns hold equal values, more than one branch can match, and the last
                    ' one to write wins.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Price unit Birim1, chosen unit Birim2: Satis_Fiyati1 10 with
                        ' Birim2_Miktar 12 gives 120. This branch and the next store the Double
                        ' unrounded. The later conversions store Math.Round to 2 places passed
                        ' through FormatNumber, which is formatted text.
                        birimfiyat2 = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birimfiyat2
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Birim1 to Birim3 multiplies through both factors: 10 × 12 × 4 = 480 when
                        ' Birim3_Miktar is 4.
                        birimfiyat2 = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birimfiyat2
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' Birim2 to Birim1 divides: 120 / 12 = 10.00. Points are divided by the
                        ' same factor.
                        birikat = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(birikat, 2), 2)
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' Birim2 to Birim3 uses Birim3_Miktar alone: 120 × 4 = 480.00.
                        birimfiyat2 = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(birimfiyat2, 2), 2)
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Birim3 to Birim1 divides by both factors: 480 / 4 / 12 = 10.00.
                        birikat = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(birikat, 2), 2)
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Birim3 to Birim2 divides by Birim3_Miktar alone: 480 / 4 = 120.00.
                        Dim birikat2 As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(birikat2, 2), 2)
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                    ' This branch fires when the unit is fiyatbirimi, whichever of Birim1 to
                    ' Birim3 it is. It resets the price to Satis_Fiyati1 and computes points with
                    ' no factor.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        Dim brm_puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim brm_puandegeri As Double = brm_puan * DataGridKalemler.Item("Birim_deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = brm_puandegeri
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes two passes over DataGridKalemler. The first recomputes each row's amounts and applies
    ''' discount rows to the item above them. The second sums all rows, works out extra tax and
    ''' withholding, and writes the footer. It sets the field indirimlitutar to 0 and reads it
    ''' nowhere else here.
    ''' </summary>
    Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim i As Integer
        Dim NetToplam As Double = 0
        ' The accumulators are locals that start at 0, so totals are rebuilt on every call.
        ' birim_f, indirim_toplam and iskontosirasi carry state from an item row to the Indirim
        ' rows that follow it.
        Dim kdv_topla As Double
        Dim kdv_toplaF As Double
        Dim birim_f As Double
        Dim Ek_vergi_toplam As Double
        Dim sol_toplamq As Double
        Dim genel_indirim As Double
        Dim indirim_toplam As Double
        Dim masraf_toplam As Double
        Dim Tutart As Double

        Dim brimpuan As Double
        Dim brimpuandegeri As Double
        Dim Iskonto As Double
        Dim Farktutar As Double
        Dim oran As Double
        Dim iskontosirasi As Integer
        For i = 0 To DataGridKalemler.RowCount - 1
            ' Rows with a DBNull Tutar, or with Tur Promosyon, keep their stored values, and the
            ' second loop still adds those values to the totals.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Tutar is Miktar × Birim_Fiyat rounded to 4 places. An Indirim row gets this
                    ' too, but it is overwritten with the discount amount below.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                    Select Case DataGridKalemler.Item("Tur", i).Value
                        ' Any row that is not Indirim, Masraf rows included, starts a new discount
                        ' chain. Its gross amount goes into birim_f and its index into
                        ' iskontosirasi, and the running discount is reset.
                        Case Is <> "Indirim"
                            birim_f = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)

                            ' Kdv is a percentage: NetTutar 1000 with Kdv 20 gives 200.
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            iskontosirasi = i
                            indirim_toplam = 0
                            Iskonto = 0
                            Farktutar = 0
                        Case Else
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            ' The Indirim column is a percentage applied to what remains after
                            ' earlier discounts in the same chain. Take an item of 1000 followed
                            ' by rows of 10% and 5%. The first gives 100, the second (1000 − 100)
                            ' × 5% = 45, leaving NetTutar 855 on the item.
                            Farktutar = DataGridKalemler.Item("Indirim", i).Value
                            Iskonto = Math.Round(((birim_f - indirim_toplam) * Farktutar) / 100, 2)
                            indirim_toplam = indirim_toplam + Iskonto
                            DataGridKalemler.Item("Tutar", i).Value = Iskonto
                            ' The item's NetTutar and VAT are rewritten after every discount row,
                            ' so they end up reflecting the whole chain. The discount row's own
                            ' NetTutar and Kdv_Tutari are not changed here.
                            DataGridKalemler.Item("NetTutar", iskontosirasi).Value = Math.Round(birim_f - indirim_toplam, 4)
                            DataGridKalemler.Item("Kdv_Tutari", iskontosirasi).Value = Math.Round(DataGridKalemler.Item("NetTutar", iskontosirasi).Value * (DataGridKalemler.Item("Kdv", iskontosirasi).Value / 100), 4)

                            genel_indirim += Iskonto
                    End Select
                End If
            End If
            ' Masraf rows add their NetTutar, which by this point already has any following
            ' discounts deducted.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                masraf_toplam += DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next
        oran = 0
        ' Sums every row with no Tur filter, discount and Promosyon rows included.
        For i = 0 To DataGridKalemler.RowCount - 1

            kdv_topla += DataGridKalemler.Item("Kdv_Tutari", i).Value
            NetToplam += DataGridKalemler.Item("NetTutar", i).Value
            brimpuan += DataGridKalemler.Item("Puan", i).Value
            brimpuandegeri += DataGridKalemler.Item("Puan_Degeri", i).Value
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then

                ' Tax code 9015 marks withholding. Instead of adding tax on NetTutar, it takes
                ' Vergi_Orani percent of the row's VAT into oran, and zeroes Vergi_Tutari. For
                ' example, Kdv_Tutari 200 at 50 gives 100.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                    oran = (DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0

                    ' ComboBox6 is set to TEVKIFAT here but is not cleared by this method.
                    ComboBox6.Text = "TEVKIFAT"
                Else

                    ' Other codes add Vergi_Orani percent of NetTutar as extra tax: 1000 at 5
                    ' gives 50.
                    Tutart = (DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = Tutart
                    oran = 0

                End If
                ' oran is reset on every non-9015 row, so Ek_vergi_toplam collects only
                ' withholding amounts.
                Ek_vergi_toplam += oran
            End If
            ' Vergi_Tutari is read after the branch above has recalculated it.
            kdv_toplaF += DataGridKalemler.Item("Vergi_Tutari", i).Value

        Next
        ' The grand total is net plus extra taxes plus VAT minus withholding. For example,
        ' NetToplam 1000, kdv_toplaF 0, kdv_topla 200 and withholding 100 give 1100.
        sol_toplamq = NetToplam + kdv_toplaF + (kdv_topla + -Ek_vergi_toplam)

        TxtToplamKdv.Text = FormatNumber(Math.Round(kdv_topla, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(genel_indirim, 2), 2)
        ' The extra-tax box shows kdv_toplaF, the sum of Vergi_Tutari, not Ek_vergi_toplam.
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(kdv_toplaF, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(sol_toplamq, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(NetToplam, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(brimpuan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(brimpuandegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraf_toplam, 2), 2)
        ' Withholding is shown as a negative amount.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-Ek_vergi_toplam, 2), 2)

    End Sub

End Class
