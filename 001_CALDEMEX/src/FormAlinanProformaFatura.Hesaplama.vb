' Recalculates the lines and totals of a received proforma invoice grid. BirimHesapla looks up the
' current line's stock record by stock code and the company code taken from FrmGiris, and shows it
' in DataGridView4. When the Birim cell is being edited, it converts the purchase price and the
' points from the stock's price unit to the chosen unit, and writes Birim_Fiyat, Puan and
' Puan_Degeri into the line. Satirtoplamlarial walks every line to set Tutar, NetTutar and
' Kdv_Tutari, applies discount rows to the ordinary line before them, and sums the grid into the
' total text boxes.
Imports System.Data.SqlClient

Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the stock record for the current row and rewrites only that row; the three calculated
    ''' values start at 0 and are only written inside a matching branch.
    ''' </summary>
    Public Sub BirimHesapla()
        Dim bs As New BindingSource
        Dim ds As New DataSet
        Dim sorgu8 As String
        sorgu8 = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        ' The query and the fill run before the Try block, so a database error here is not caught
        ' by the handler below; whatever the result, it becomes DataGridView4's data, and every
        ' later read uses its row 0.
        Dim sqlcomm As New SqlCommand(sorgu8, baglanti)
        ' Needs a current cell in DataGridKalemler; its row decides both the stock code looked up
        ' here and the row written below.
        sqlcomm.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        sqlcomm.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(sqlcomm)
        da.Fill(ds, "Ad_dsstara")
        bs.DataSource = ds.Tables("Ad_dsstara")
        DataGridView4.DataSource = bs
        Me.DataGridView4.Refresh()

        ' Any exception here is shown to the user. A value written before the failing line stays
        ' in the row, and later values are not updated.
        Try
            Dim birimfiyati As Double = 0
            Dim hesaplanan_puan As Double = 0
            Dim hesaplanan_puan_degeri As Double = 0


            ' Only an edit in the Birim column triggers the conversion; in any other column the
            ' lookup above still runs and refreshes DataGridView4.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim").Index Then
                ' With fewer than two grid rows nothing is converted.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' fiyatbirimi is the unit in which Alis_Fiyati1 is priced; Birim_Puan is
                    ' scaled by the same factors, so it is treated as a per-fiyatbirimi value.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value


                    'BİRİM2 SEÇİLDİŞİ DURUMDA BİRİM FİYAT ŞU FORMÜLLE HESAPLANACAK.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Birim2_Miktar counts Birim1 units per Birim2, so the price is
                        ' multiplied; e.g. Alis_Fiyati1 10 with Birim2_Miktar 12 gives 120. The
                        ' value is stored unrounded as a Double.
                        birimfiyati = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birimfiyati

                        ' Points follow the same factor and the row quantity; e.g. Birim_Puan 2,
                        ' Birim2_Miktar 12, Miktar 3 gives Puan 72, and Birim_Deger 0.5 gives
                        ' Puan_Degeri 36.
                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If


                    'BİRİM 3 SEÇİLDİ İSE FİYAT OLARAK FORMÜLLE HESAPLANMALI.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Birim3 holds Birim3_Miktar Birim2 units, so both factors multiply; with
                        ' 10, 12 and 5 the price is 600.
                        birimfiyati = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birimfiyati

                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If


                    'BİRİM1 SEÇİLDİ İSE VE FİYAT BİRİMİ BİRİM2 İDİYSE FORMÜLLE HESAPLAMALI. 
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then

                        ' Going down from Birim2 to Birim1 divides by Birim2_Miktar; e.g. 120 / 12
                        ' = 10. This branch and the three after it store the price rounded to two
                        ' decimals as formatted text, not as a raw Double.
                        Dim sayi As Double = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim sayi2 As Double = sayi
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(sayi2, 2), 2)

                        ' Points are divided by the same factor before being multiplied by Miktar,
                        ' so they stay in step with the price.
                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If


                    'BİRİM3 SEÇİLDİ İSE VE FİYAT BİRİMİDE BİRİM2 İDİYSE BİRİM2FİYAT OLARAK HESAPLAMALI. 
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then

                        ' From Birim2 up to Birim3 only Birim3_Miktar applies; e.g. 120 * 5 = 600.
                        Dim sayi As Double = DataGridView4.Item("Alis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim sayi2 As Double = sayi
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(sayi2, 2), 2)

                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri

                    End If


                    'BİRİM1 SEÇİLDİ İSE VE FİYAT BİRİMİDE BİRİM3 İDİYSE BİRİM3FİYAT OLARAK HESAPLAMALI. 
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then

                        ' From Birim3 down to Birim1 both factors divide; e.g. 600 / 5 / 12 = 10.
                        Dim sayi As Double = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim sayi2 As Double = sayi
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(sayi2, 2), 2)


                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If

                    'BİRİM2 SEÇİLDİ İSE VE FİYAT BİRİMİDE BİRİM3 İDİYSE BİRİM3FİYAT OLARAK HESAPLAMALI. 
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And
                   DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And
                   fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then

                        ' From Birim3 down to Birim2 only Birim3_Miktar divides; e.g. 600 / 5 =
                        ' 120.
                        Dim sayi As Double = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim sayi2 As Double = sayi
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(sayi2, 2), 2)

                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If

                    'SEÇİLEN BİRİM FİYAT BİRİMİ İLE AYNI İSE ALIŞ FİYATI OLARAK HESAPLANMALIDIR.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then

                        ' No conversion is needed when the chosen unit equals fiyatbirimi,
                        ' whichever of Birim1, Birim2 or Birim3 it is.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value
                        ' Factor 1 here, so the points are just Birim_Puan times Miktar.
                        hesaplanan_puan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        hesaplanan_puan_degeri = hesaplanan_puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value

                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = hesaplanan_puan_degeri
                    End If

                End If
            End If
        Catch ex As Exception
            ' Only the message is shown; values already written to the row stay there.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every line and the form totals in two passes: the first fixes line amounts and
    ''' discounts, the second sums them and the extra taxes.
    ''' </summary>
    Public Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim sayici As Integer
        Dim toplam As Double = 0, toplam_kdv As Double
        Dim aratoplam As Double, fatura_toplami As Double
        Dim gecici_toplam_kdv As Double, toplam_indirim As Double
        Dim toplam_ekvergi As Double, hesaplanan_vergi As Double
        Dim toplam_puan As Double, toplam_puan_degeri As Double
        Dim ikincirow As Integer
        Dim masraf_toplami As Double
        Dim masraf_net_tutar As Double
        Dim indirimdusulecekkdv As Double, dusulen_indirim As Double, indirim_orani As Double

        ' aratoplam and ikincirow carry the last ordinary line forward, so the discount rows that
        ' follow it are applied to that line's amount.
        For satirsayisi As Integer = 0 To DataGridKalemler.RowCount - 1
            ' Rows with no Tutar and Promosyon rows are not recalculated here, but the second loop
            ' still adds their stored NetTutar, KDV and points.
            If IsDBNull(DataGridKalemler.Item("Tutar", satirsayisi).Value) = False And
               DataGridKalemler.Item("Tur", satirsayisi).Value <> "Promosyon" Then

                If IsDBNull(DataGridKalemler.Item("Miktar", satirsayisi).Value) = False And
                   IsDBNull(DataGridKalemler.Item("Birim_Fiyat", satirsayisi).Value) = False Then

                    ' Each recalculated row first gets Tutar = Miktar × Birim_Fiyat rounded to
                    ' four places; for a discount row this value is replaced below.
                    DataGridKalemler.Item("Tutar", satirsayisi).Value = Math.Round(DataGridKalemler.Item("Miktar", satirsayisi).Value * DataGridKalemler.Item("Birim_Fiyat", satirsayisi).Value, 4)

                    Dim ss As String
                    ss = DataGridKalemler.Item("Tur", satirsayisi).Value
                    Select Case ss
                        Case "Indirim"

                            DataGridKalemler.Rows(satirsayisi).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(satirsayisi).DefaultCellStyle.BackColor = Color.LightGray

                            indirim_orani = DataGridKalemler.Item("Indirim", satirsayisi).Value
                            ' Discounts cascade on what is left of the line: Tutar 1000 with 10%
                            ' gives 100; a following 5% row gives round(900 × 5 / 100, 2) = 45,
                            ' leaving 855.
                            indirimdusulecekkdv = Math.Round((aratoplam - dusulen_indirim) * indirim_orani / 100, 2)
                            dusulen_indirim += indirimdusulecekkdv
                            ' The discount row's Tutar holds the amount taken off, not a price.
                            DataGridKalemler.Item("Tutar", satirsayisi).Value = indirimdusulecekkdv

                            ' The discount is written back onto the preceding ordinary line, whose
                            ' NetTutar becomes the amount left after all its discounts so far;
                            ' with the numbers above, 855.
                            DataGridKalemler.Item("NetTutar", ikincirow).Value = Math.Round(aratoplam - dusulen_indirim, 4)

                            ' VAT on that line is recomputed from the reduced net; e.g. 855 at Kdv
                            ' 18 gives 153.9.
                            DataGridKalemler.Item("Kdv_Tutari", ikincirow).Value = Math.Round(DataGridKalemler.Item("NetTutar", ikincirow).Value * (DataGridKalemler.Item("Kdv", ikincirow).Value / 100), 4)
                            toplam_indirim += indirimdusulecekkdv
                        Case Else
                            ' An ordinary line starts a new discount chain: its Tutar becomes the
                            ' base, and the counters reset so earlier discounts don't carry over.
                            aratoplam = DataGridKalemler.Item("Tutar", satirsayisi).Value
                            DataGridKalemler.Item("NetTutar", satirsayisi).Value = Math.Round(DataGridKalemler.Item("Miktar", satirsayisi).Value * DataGridKalemler.Item("Birim_Fiyat", satirsayisi).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", satirsayisi).Value = Math.Round(DataGridKalemler.Item("NetTutar", satirsayisi).Value * (DataGridKalemler.Item("Kdv", satirsayisi).Value / 100), 4)
                            ' If a discount row comes before any ordinary row, ikincirow is still
                            ' 0 and aratoplam is 0, so that discount is 0 and row 0 gets a
                            ' NetTutar of 0.
                            ikincirow = satirsayisi
                            indirimdusulecekkdv = 0
                            dusulen_indirim = 0
                            indirim_orani = 0


                    End Select

                End If

            End If

            ' Expense rows are summed after their NetTutar has been set just above; a discount row
            ' that follows an expense line later lowers its NetTutar, but this sum keeps the value
            ' read at this point.
            If (IsDBNull(DataGridKalemler.Item("Tutar", satirsayisi).Value) = False) And (DataGridKalemler.Item("Tur", satirsayisi).Value = "Masraf") Then
                masraf_net_tutar += DataGridKalemler.Item("NetTutar", satirsayisi).Value

            End If

        Next

        hesaplanan_vergi = 0
        ' Reads every row without DBNull checks; hesaplanan_vergi is reset per row inside both
        ' branches, so one row's value never leaks into the next.
        For sayici = 0 To DataGridKalemler.RowCount - 1

            gecici_toplam_kdv += DataGridKalemler.Item("Kdv_Tutari", sayici).Value
            toplam += DataGridKalemler.Item("NetTutar", sayici).Value
            toplam_puan += DataGridKalemler.Item("Puan", sayici).Value
            toplam_puan_degeri += DataGridKalemler.Item("Puan_Degeri", sayici).Value
            ' Discount rows add to the sums above but take no extra-tax step; their stored
            ' Vergi_Tutari is still added below.
            If DataGridKalemler.Item("Tur", sayici).Value <> "Indirim" Then
                ' With tax code 9015 the rate is taken from the row's KDV, and that part is later
                ' subtracted from the total instead of being added as an extra tax; e.g.
                ' Kdv_Tutari 180 at rate 50 gives 90.
                If DataGridKalemler.Item("Vergi_Kodu", sayici).Value = "9015" Then
                    hesaplanan_vergi = (DataGridKalemler.Item("Kdv_Tutari", sayici).Value * DataGridKalemler.Item("Vergi_Orani", sayici).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", sayici).Value = 0

                Else
                    ' For any other code the extra tax is a percentage of the net; e.g. NetTutar
                    ' 1000 at rate 5 stores 50 in Vergi_Tutari.
                    masraf_toplami = (DataGridKalemler.Item("NetTutar", sayici).Value * DataGridKalemler.Item("Vergi_Orani", sayici).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", sayici).Value = masraf_toplami
                    hesaplanan_vergi = 0

                End If

                toplam_kdv += hesaplanan_vergi

            End If
            toplam_ekvergi += DataGridKalemler.Item("Vergi_Tutari", sayici).Value


        Next

        ' Total = net + extra taxes + full KDV − KDV removed under 9015; e.g. 1000 net, 180 KDV,
        ' 9015 at 50% gives 1090, while code 5% gives 1230.
        fatura_toplami = toplam + toplam_ekvergi + (gecici_toplam_kdv + (-(toplam_kdv)))
        ' The KDV box shows the full KDV before the 9015 part is removed; every box is rounded to
        ' two decimals only here, after summing the unrounded values.
        TxtToplamKdv.Text = FormatNumber(Math.Round(gecici_toplam_kdv, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(toplam_indirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(toplam_ekvergi, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(fatura_toplami, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(toplam, 2), 2)

        TextBox20.Text = FormatNumber(Math.Round(toplam_puan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(toplam_puan_degeri, 2), 2)

        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraf_net_tutar, 2), 2)

    End Sub



    ''' <summary>
    ''' Highlights the invoice number box and Label1 while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Enter in the invoice number box calls Fatura_Bul_Goster; other keys pass through.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub

End Class
