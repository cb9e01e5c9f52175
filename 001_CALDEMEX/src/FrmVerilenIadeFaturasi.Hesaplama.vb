' Prices and totals the lines of an invoice form's item grid, DataGridKalemler. BirimHesapla looks
' up the current line's stock record in TBLSTOK for the company code on FrmGiris through the
' shared connection baglanti, and shows it in DataGridView4. It then converts the stock's purchase
' price and points from the unit the price is quoted in to the unit chosen on the line.
' Satirtoplamlarial recomputes every line amount, applies percentage discounts from "Indirim" rows
' to the item line above them, works out VAT, extra taxes and withholding, and writes the totals
' to the form's text boxes. The Birim_Fiyat value written by BirimHesapla is one of the values
' Satirtoplamlarial multiplies.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highlights the customer name box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
    Public Sub BirimHesapla()
        Dim BindSource As New BindingSource
        Dim DS As New DataSet
        Dim SqliteAd As String
        ' The stock code comes from the row holding the current cell, so a current cell must
        ' exist; this line runs before the Try, and any error here is not caught below.
        Dim StokKoduDegeri As String = Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        SqliteAd = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"  ''TABLODAKİ STOK KODU İLE BARKODDAKİ KODU EŞİTLEYİP BİRİM FİYATI GETİRİYPRUM
        Dim SqliteAdCmd As New SqlCommand(SqliteAd, baglanti)
        SqliteAdCmd.Parameters.AddWithValue("@Stok_Kodu", StokKoduDegeri)
        ' Filtering by the company code typed on FrmGiris keeps the same stock code from another
        ' company out of the result.
        SqliteAdCmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim nw As New SqlDataAdapter(SqliteAdCmd)
        nw.Fill(DS, "Ad_dsstara")
        BindSource.DataSource = DS.Tables("Ad_dsstara")
        ' DataGridView4 is the only source the conversion below reads stock data from, always its
        ' row 0.
        DataGridView4.DataSource = BindSource
        DataGridView4.Refresh()
        ' Only the first row of DataGridView4 is read. If the stock query returned no row, the
        ' first lookup throws and the catch below ends the conversion with its message, leaving
        ' the line as it was.
        Try
            Dim birim_deger1 As Double = 0
            Dim birim_deger2 As Double = 0

            ' Conversion runs only while the user is in the Birim column and the grid has at least
            ' two rows; otherwise nothing is written.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Birim").Index Then
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' fiyatbirimi is the unit that Alis_Fiyati1 is quoted in. Each branch below
                    ' matches it and the line's Birim against the stock's Birim1, Birim2 and
                    ' Birim3. By the arithmetic, one Birim2 holds Birim2_Miktar Birim1, and one
                    ' Birim3 holds Birim3_Miktar Birim2. The branches are separate Ifs, so if two
                    ' unit names are equal, more than one can match and the last one wins.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value

                    ''verilen fiyat=birim2 ve yazılan birim1 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Line in Birim2, price in Birim1: multiply, e.g. Birim2_Miktar 12 ×
                        ' Alis_Fiyati1 5 = 60. Points scale by the same factor and then by Miktar,
                        ' and Puan_Degeri is Puan × Birim_Deger. The price is stored unrounded.
                        birim_deger1 = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birim_deger1
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''verilen fiyat=birim3 ve yazılan birim1 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Line in Birim3, price in Birim1: both factors apply, e.g. 10 × 12 × 5 =
                        ' 600.
                        birim_deger1 = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = birim_deger1
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''verilen fiyat=birim1 ve yazılan birim2 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' Line in Birim1, price in Birim2: divide, e.g. 60 / 12 = 5. The price is
                        ' rounded to two decimals and stored as the text returned by FormatNumber,
                        ' and points divide by the same factor.
                        birim_deger1 = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim yuvarla As Double = birim_deger1
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvarla, 2), 2)
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''verilen fiyat=birim3 ve yazılan birim2 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' Line in Birim3, price in Birim2: e.g. 60 × Birim3_Miktar 10 = 600.
                        birim_deger1 = DataGridView4.Item("Alis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim yuvarla As Double = birim_deger1
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvarla, 2), 2)
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''verilen fiyat=birim1 ve yazılan birim3 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Line in Birim1, price in Birim3: divide by both factors, e.g. 600 / 10 /
                        ' 12 = 5.
                        birim_deger1 = (DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim yuvarla As Double = birim_deger1
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvarla, 2), 2)
                        Dim puann As Double = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''verilen fiyat=birim2 ve yazılan birim3 ise
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Line in Birim2, price in Birim3: e.g. 600 / 10 = 60.
                        birim_deger1 = (DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value)
                        Dim yuvarla As Double = birim_deger1
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvarla, 2), 2)
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                    ''fiyat1 verilirse
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        ' Same unit as the price: the price is copied as is, and points are
                        ' Birim_Puan × Miktar.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value
                        Dim puann As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim puandeger As Double = puann * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puann
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandeger
                    End If
                End If
            End If
        Catch ex As Exception
            ' Cells already written before the error keep their new values.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Public Sub Satirtoplamlarial()
        Dim i, t1, tutartoplami As Integer
        Dim indirimlikdvsizfiyat As Double
        Dim nettoplam, kdvtutar, indtutar, indtoplam, masraftutar As Double
        Dim indkdv_matrah, vergiyokmatrah, indvergimatrah, indkdvtutar, indkdvtoplam As Double
        Dim tev, tev_tutar As Double
        Dim ind_orani, ind_tutar, indtutar2 As Double
        indirimlitutar = 0
        For i = 0 To DataGridKalemler.RowCount - 1 Step 1
            ' Only lines that already have a Tutar and are not "Promosyon" are recomputed. A line
            ' also needs both Miktar and Birim_Fiyat.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If (Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value)) Then
                    ' Every such line, "Indirim" rows included, first gets Miktar × Birim_Fiyat to
                    ' four decimals. A discount row's value is replaced further down.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)

                    Select Case DataGridKalemler.Item("Tur", i).Value
                        Case Is <> "Indirim"
                            ' Any non-discount line, "Masraf" included, becomes the base for the
                            ' discount rows after it. indtutar holds its amount and t1 its row.
                            ' The discount accumulators reset here so one item's discounts never
                            ' carry into the next.
                            indtutar = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            t1 = i
                            ind_tutar = 0
                            indvergimatrah = 0
                            ind_orani = 0
                        Case Else
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Drawing.Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            ' A discount row takes its percent of what is left of the base after
                            ' earlier discounts, so discounts cascade. E.g. base 100 with 10% then
                            ' 5%: 10, then 90 × 5% = 4.5, giving indvergimatrah 14.5 and an item
                            ' NetTutar of 85.5.
                            ind_orani = DataGridKalemler.Item("Indirim", i).Value
                            indirimlikdvsizfiyat = indtutar - indvergimatrah
                            ind_tutar = Math.Round((indirimlikdvsizfiyat * ind_orani) / 100, 2)
                            indvergimatrah = indvergimatrah + ind_tutar
                            DataGridKalemler.Item("Tutar", i).Value = ind_tutar
                            ' The reduced net amount and its VAT are written back to the item row
                            ' t1, not to the discount row. A discount row before any item line
                            ' works on base 0 and row 0.
                            DataGridKalemler.Item("NetTutar", t1).Value = Math.Round((indtutar - indvergimatrah), 4)
                            DataGridKalemler.Item("Kdv_Tutari", t1).Value = Math.Round(DataGridKalemler.Item("NetTutar", t1).Value * (DataGridKalemler.Item("Kdv", t1).Value / 100), 4)
                            ' indtutar2 sums every discount amount for the discount total box.
                            indtutar2 = indtutar2 + ind_tutar
                    End Select

                End If
            End If
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                ' Expense lines are also summed here for their own total, and they are counted in
                ' nettoplam as well.
                masraftutar = masraftutar + DataGridKalemler.Item("NetTutar", i).Value
            End If

        Next
        tev = 0
        tev_tutar = 0
        ' Despite its name, this holds the last row index.
        tutartoplami = DataGridKalemler.RowCount - 1
        ' Second pass over every row. Rows skipped above, such as promotions, still add whatever
        ' NetTutar and Kdv_Tutari they already hold.
        For i = 0 To tutartoplami Step 1
            kdvtutar = kdvtutar + DataGridKalemler.Item("Kdv_Tutari", i).Value
            nettoplam = nettoplam + DataGridKalemler.Item("NetTutar", i).Value
            indtoplam = indtoplam + DataGridKalemler.Item("Puan", i).Value
            indkdvtoplam = indkdvtoplam + DataGridKalemler.Item("Puan_Degeri", i).Value
            ' Discount rows get no extra tax or withholding computed, but their stored
            ' Vergi_Tutari is still added below.
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                    ' Tax code "9015" is a withholding on the VAT, e.g. Kdv_Tutari 18 ×
                    ' Vergi_Orani 50 / 100 = 9. The line carries no extra tax, and ComboBox6 is
                    ' switched to "TEVKIFAT"; nothing in this method switches it back.
                    tev = DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ' Any other code is an extra tax on the net amount, e.g. 200 × 5 / 100 = 10.
                    indkdv_matrah = DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = indkdv_matrah
                    tev = 0
                End If
                tev_tutar = tev_tutar + tev
            End If
            indkdvtutar = indkdvtutar + DataGridKalemler.Item("Vergi_Tutari", i).Value
        Next

        ' Grand total is net plus extra taxes plus VAT minus withholding, e.g. 100 + 0 + 18 − 9 =
        ' 109.
        vergiyokmatrah = nettoplam + indkdvtutar + (kdvtutar + (-tev_tutar))
        TxtToplamKdv.Text = FormatNumber(Math.Round(kdvtutar, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(indtutar2, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(indkdvtutar, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(vergiyokmatrah, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(nettoplam, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraftutar, 2), 2)
        ' The withholding total is shown as a negative number.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-tev_tutar, 2), 2)
    End Sub

End Class
