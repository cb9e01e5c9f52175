' Two routines drive the pricing of the item grid DataGridKalemler on this form. BirimHesapla
' looks up the current row's stock card by stock code and company code, binds the result to
' DataGridView4, and reads that grid's row 0 to convert the card price and the row's points into
' the unit chosen on the row. Satirtoplamlarial then recomputes each row's Tutar, NetTutar and
' VAT, applying Indirim rows as chained percentage discounts on the priced row above them. It
' fills the form's total boxes from two passes over the grid, so the Birim_Fiyat that BirimHesapla
' writes feeds into those totals.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-prices the current row when the current cell is the Birim column. It converts the card's
    ''' Birim1 price and the row's Birim_Puan times Miktar into the row's unit.
    ''' </summary>
    Sub BirimHesapla()
        ' The card is read back from DataGridView4 row 0 rather than from ds, so the grid works as
        ' the holder of the looked-up card; each call rebinds it to a fresh DataSet.
        Dim bs As BindingSource = New BindingSource()
        Dim ds As DataSet = New DataSet
        Dim SQLst As String = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim cmd As SqlCommand = New SqlCommand(SQLst, baglanti)
        ' The stock code comes from the current row, and the company code from the login form's
        ' text box, so the lookup is scoped to that company.
        cmd.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adt1 As SqlDataAdapter = New SqlDataAdapter(cmd)
        adt1.Fill(ds, "Ad_dsstara")
        bs.DataSource = ds.Tables("Ad_dsstara")
        DataGridView4.DataSource = bs
        DataGridView4.Refresh()
        ' The query runs before the Try, so database errors propagate. Any failure below, such as
        ' an empty lookup with no row 0 or a DBNull in a numeric cell, is shown in a message and can leave
        ' the row partly updated.
        Try
            Dim indirimlubirim As Double = 0
            Dim puan As Double = 0
            ' The branches below are separate Ifs, not ElseIf. If two unit names on the card are
            ' equal, more than one branch runs on the same row, the later one overwriting the
            ' price and Puan.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Birim").Index Then
                ' The grid must have more than one row; with a single row no price or points are
                ' changed.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' fiyatbirimi is the unit the card's Satis_Fiyati1 is quoted in; each branch
                    ' below pairs it with the row's Birim to pick a conversion. The conditions use
                    ' And, not AndAlso, so all three comparisons are always evaluated.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' Price quoted in Birim1, row in Birim2: the price is multiplied by
                    ' Birim2_Miktar. Example: Satis_Fiyati1 5 and Birim2_Miktar 12 give 60.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        indirimlubirim = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        ' This branch and the next store the product as a Double without rounding,
                        ' unlike the branches that divide.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = indirimlubirim
                        ' Puan is Birim_Puan times Miktar, multiplied by the conversion factor,
                        ' so a later unit change starts again from Birim_Puan.
                        ' Example: Birim_Puan 2, Miktar 1 and Birim2_Miktar 12 give 24 points;
                        ' with Birim_Deger 0.01, Puan_Degeri is 0.24.
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri

                    End If
                    ' Price quoted in Birim1, row in Birim3: both factors apply, so Birim3 is
                    ' treated as Birim3_Miktar lots of Birim2. Example: 5 × 12 × 10 gives 600, and
                    ' points are scaled by 120.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        indirimlubirim = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = indirimlubirim
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri

                    End If
                    ' Price quoted in Birim2, row in Birim1: the price is divided by
                    ' Birim2_Miktar. Example: 60 / 12 gives 5.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Dim aa As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim ll As Double = aa
                        ' The cell receives the text from FormatNumber, rounded to 2 places,
                        ' rather than a Double; Satirtoplamlarial multiplies it by Miktar through
                        ' late binding.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(ll, 2), 2)
                        ' Points shrink by the same factor. Example: Birim_Puan 24 and Miktar 1
                        ' give 2.
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri

                    End If
                    ' Price quoted in Birim2, row in Birim3: only Birim3_Miktar applies. Example:
                    ' 60 × 10 gives 600.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Dim aa As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim ll As Double = aa
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(ll, 2), 2)
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri

                    End If
                    ' Price quoted in Birim3, row in Birim1: both factors divide. Example: 600 /
                    ' 10 / 12 gives 5.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        Dim aa As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim ll As Double = aa
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(ll, 2), 2)
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri
                    End If
                    ' Price quoted in Birim3, row in Birim2: only Birim3_Miktar divides. Example:
                    ' 600 / 10 gives 60.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        Dim aa As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim ll As Double = aa
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(ll, 2), 2)
                        Dim ptn As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim pdegeri As Double = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri
                    End If
                    ' When the unit is fiyatbirimi, whichever of Birim1 to Birim3, the price resets
                    ' to the card price and Puan to Birim_Puan times Miktar.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        Dim ptn As Double
                        Dim pdegeri As Double
                        ' The card price is copied unrounded, matching what the multiplying
                        ' branches store.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        ptn = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        pdegeri = ptn * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ptn
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = pdegeri

                    End If
                End If
            End If
        Catch ex As Exception
            ' Only the message is shown, and cells already written above keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' In the first pass each row's amounts are set and Indirim rows are applied to the priced row
    ''' before them. The second pass sums VAT, net, points and extra taxes, derives withholding for
    ''' rows coded "9015", and writes every total to the form.
    ''' </summary>
    Sub Satirtoplamlarial()
        Dim kdv As Double
        Dim eklavers As Double
        Dim i As Integer
        Dim netlertoplamı As Double = 0
        Dim iskonto As Double = 0
        Dim masraflar As Double = 0
        Dim ptntoplam As Double = 0
        Dim ptndegeri As Double = 0
        Dim tevkifatsonuc As Double = 0
        Dim tutar2 As Double = 0
        Dim indirimhesaplama As Double = 0
        Dim toplamtevkifat As Double
        Dim iskyuzdesi As Double
        Dim kdvl As Double
        Dim paradeg As String
        Dim vk As Integer
        ' indirimlitutar is cleared here and not otherwise written in this method.
        indirimlitutar = 0
        For i = 0 To DataGridKalemler.RowCount - 1
            ' Rows with a DBNull Tutar or of type Promosyon skip the first pass and keep their
            ' stored amounts, but the second pass still sums them.
            If IsDBNull(DataGridKalemler.Item("Tutar", i).Value) = False And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If IsDBNull(DataGridKalemler.Item("Miktar", i).Value) = False And IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) = False Then
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                    paradeg = DataGridKalemler.Item("Tur", i).Value
                    ' Every Tur other than "Indirim" is handled as a priced row, including Masraf
                    ' rows.
                    Select Case paradeg
                        Case Is <> "Indirim"
                            ' kdvl keeps this row's gross amount and vk its index so that
                            ' following Indirim rows discount it; clearing iskonto starts a new
                            ' discount chain for each priced row.
                            kdvl = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            ' VAT is NetTutar × Kdv / 100. Example: NetTutar 200 and Kdv 18 give
                            ' 36.
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            vk = i
                            tutar2 = 0
                            iskonto = 0
                            iskyuzdesi = 0
                        Case Else
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            ' An Indirim row seen before any priced row works with kdvl 0 and vk
                            ' 0, so its discount comes out as 0.
                            iskyuzdesi = DataGridKalemler.Item("Indirim", i).Value
                            ' Each percentage applies to what remains after earlier discounts in
                            ' the chain. Example: kdvl 1000 with 10% gives 100 and a net of 900; a
                            ' further 5% gives (1000 − 100) × 5 / 100 = 45, so iskonto is 145 and
                            ' the net is 855.
                            tutar2 = Math.Round(((kdvl - iskonto) * (iskyuzdesi)) / 100, 2)
                            iskonto += tutar2
                            ' The discount row's Tutar becomes its discount amount; its own
                            ' NetTutar and Kdv_Tutari are not set here, yet the second pass sums
                            ' whatever they hold.
                            DataGridKalemler.Item("Tutar", i).Value = tutar2
                            ' The priced row is rewritten after every discount, so its NetTutar
                            ' and VAT always reflect the whole chain so far.
                            DataGridKalemler.Item("NetTutar", vk).Value = Math.Round(kdvl - iskonto, 4)
                            DataGridKalemler.Item("Kdv_Tutari", vk).Value = Math.Round(DataGridKalemler.Item("NetTutar", vk).Value * (DataGridKalemler.Item("Kdv", vk).Value / 100), 4)
                            ' This running discount total is what TxtToplamIndirim shows.
                            indirimhesaplama += tutar2
                    End Select
                End If
            End If
            ' Masraf rows are already included in the net total, so masraflar is only displayed
            ' and is not added to the grand total again.
            If IsDBNull(DataGridKalemler.Item("Tutar", i).Value) = False And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                masraflar = masraflar + DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next
        ' kdvtoplam holds only the current row's withheld amount and is overwritten for each row
        ' before being added to toplamtevkifat.
        Dim kdvtoplam As Double = 0
        For i = 0 To DataGridKalemler.RowCount - 1
            ' DBNull cells count as zero in these sums.
            kdv = kdv + If(IsDBNull(DataGridKalemler.Item("Kdv_Tutari", i).Value), 0, DataGridKalemler.Item("Kdv_Tutari", i).Value)
            netlertoplamı = netlertoplamı + If(IsDBNull(DataGridKalemler.Item("NetTutar", i).Value), 0, DataGridKalemler.Item("NetTutar", i).Value)
            ptntoplam = ptntoplam + If(IsDBNull(DataGridKalemler.Item("Puan", i).Value), 0, DataGridKalemler.Item("Puan", i).Value)
            ptndegeri = ptndegeri + If(IsDBNull(DataGridKalemler.Item("Puan_Degeri", i).Value), 0, DataGridKalemler.Item("Puan_Degeri", i).Value)
            ' Indirim rows are skipped, so their Vergi_Tutari is left as it was but is still
            ' included in the sum below.
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                ' For rows coded "9015", the withheld amount is Kdv_Tutari × Vergi_Orani / 100 and
                ' the row's extra tax is zeroed. Example: VAT 36 at 50 gives 18. ComboBox6 is set
                ' here and never reset by this method.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                    kdvtoplam = DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ' For other rows, the extra tax is NetTutar × Vergi_Orani / 100. Example: 200
                    ' at 5 gives 10.
                    tevkifatsonuc = DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = tevkifatsonuc
                    kdvtoplam = 0
                End If
                toplamtevkifat = toplamtevkifat + kdvtoplam
            End If
            ' This sum covers every row, including values left on Indirim and Promosyon rows.
            eklavers = eklavers + If(IsDBNull(DataGridKalemler.Item("Vergi_Tutari", i).Value), 0, DataGridKalemler.Item("Vergi_Tutari", i).Value)
        Next
        ' Grand total = net + extra taxes + VAT − withheld VAT. Example: net 200, extra tax 0, VAT
        ' 36 and withheld 18 give 218.
        Dim genel2 As Double = netlertoplamı + eklavers + (kdv + (-toplamtevkifat))
        TxtToplamKdv.Text = FormatNumber(Math.Round(kdv, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(indirimhesaplama, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(eklavers, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(genel2, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(netlertoplamı, 2), 2)
        ' The summed points and their value go to TextBox20 and TextBox24.
        TextBox20.Text = FormatNumber(Math.Round(ptntoplam, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(ptndegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraflar, 2), 2)
        ' Withholding is displayed as a negative figure, matching how it is subtracted in genel2.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-toplamtevkifat, 2), 2)

    End Sub
End Class
