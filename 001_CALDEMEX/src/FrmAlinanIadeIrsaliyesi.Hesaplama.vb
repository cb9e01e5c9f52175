' Partial form class that reprices a line when its unit changes and recomputes every line amount
' and document total. BirimHesapla loads the stock record of the current line into DataGridView4.
' It then writes Birim_Fiyat, Puan and Puan_Degeri on that line of DataGridKalemler.
' Satirtoplamlarial reads those cells for every row, applies chained discounts, KDV, extra tax and
' withholding, and writes the totals to the form's text boxes, so a unit change shows in the
' totals only after Satirtoplamlarial runs. The invoice-number box handlers only colour the box
' and label, and hand Enter and focus loss to other methods.
Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reprices the current row of DataGridKalemler from the stock record for its Stok_Kodu and the
    ''' company code in FrmGiris.txtsubekodu. Row 0 of DataGridView4 then supplies Satis_Fiyati1,
    ''' the unit names Birim1 to Birim3, the factors Birim2_Miktar and Birim3_Miktar, and the price
    ''' unit Fiyat_Birimi. The query runs before the Try, so a database error goes to the caller
    ''' instead of the message box.
    ''' </summary>
    Sub BirimHesapla()
        Dim ds1 As New BindingSource
        Dim dst As New DataSet
        Dim sqlstr As String
        Dim sqlkmt As SqlClient.SqlCommand
        Dim Adapter As SqlClient.SqlDataAdapter
        sqlstr = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        sqlkmt = New SqlClient.SqlCommand(sqlstr, baglanti)
        sqlkmt.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        sqlkmt.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Adapter = New SqlClient.SqlDataAdapter(sqlkmt)
        ' A new DataSet is filled on each call, so DataGridView4 shows only the rows this query
        ' returns for the current stock code.
        Adapter.Fill(dst, "Ad_dsstara")
        ds1.DataSource = dst.Tables("Ad_dsstara")
        DataGridView4.DataSource = ds1
        DataGridView4.Refresh()
        Try
            Dim Satir_Butun As Double = 0
            Dim Satir_Net_Toplam As Double = 0
            ' Values change only when the current cell is in the Birim column; edits in other
            ' columns still reload DataGridView4 but write nothing.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Birim").Index Then
                ' RowCount must be at least two, so a grid holding a single row is never repriced.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' fiyatbirimi is the unit Satis_Fiyati1 is quoted in. Each If below pairs one
                    ' price unit with one chosen line unit, so when Birim1 to Birim3 hold distinct
                    ' names at most one conversion applies.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' VB And does not short-circuit, so every cell here is read even when the
                    ' first test fails. With no stock row in DataGridView4, the Item(…, 0) read
                    ' throws and the Catch ends the method with its message.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        Satir_Butun = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Satir_Butun
                        ' Puan is overwritten with Birim_Puan times Miktar in the new unit.
                        ' Puan_Degeri is that result times Birim_Deger.
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Price in Birim1, line in Birim3: multiply by both factors. With
                    ' Birim3_Miktar 10 that is 5 × 10 × 12 = 600, and Puan scales by the same 120.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        Satir_Butun = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Satir_Butun
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Price in Birim2, line in Birim1: divide, so 60 / 12 = 5. This case and the
                    ' three after it store Birim_Fiyat as the text from FormatNumber rounded to
                    ' two places. The two cases above and the same-unit case store the unrounded
                    ' number.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Satir_Butun = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim xyz As Double = Satir_Butun
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(xyz, 2), 2)
                        Dim ToplamPuan As Double = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Price in Birim2, line in Birim3: multiply by Birim3_Miktar only, so 60 × 10
                    ' = 600.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Satir_Butun = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim xyz As Double = Satir_Butun
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(xyz, 2), 2)
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Price in Birim3, line in Birim1. Example: 600 with factors 10 and 12 gives
                    ' 5.00, and Puan is Birim_Puan × Miktar / 120.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Birim3 to Birim1 divides by both factors. A zero factor here can raise
                        ' an exception that the Catch shows, with Birim_Fiyat possibly already
                        ' written and Puan not.
                        Satir_Butun = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim xyz As Double = Satir_Butun
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(xyz, 2), 2)
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Price in Birim3, line in Birim2: divide by Birim3_Miktar only, so 600 / 10 =
                    ' 60. Puan is divided by the same 10.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        Satir_Butun = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim xyz As Double = Satir_Butun
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(xyz, 2), 2)
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                    ' Same unit as fiyatbirimi, whichever of Birim1 to Birim3: the price is reset
                    ' to Satis_Fiyati1 and points to Birim_Puan times Miktar.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        Dim ToplamPuan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        Dim ToplamPuanDegeri As Double = ToplamPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = ToplamPuanDegeri
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception after the query is shown here, for example from a missing column or a
            ' non-numeric cell. Cells written before the failure keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes each row's Tutar, NetTutar, Kdv_Tutari and Vergi_Tutari in one pass, then adds up
    ''' every row in a second pass. Running totals are locals, so each call starts from zero. Only
    ''' indirimlitutar is a field, and it is reset here.
    ''' </summary>
    Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim Indexs As Integer
        Dim Toplam_Ekvergiler As Double = 0
        Dim Toplam_Kdv_Tutar As Double
        Dim Toplam_Ekvergiler_Tutar As Double
        Dim Toplam_Masraflar As Double
        Dim Toplam_Net_Toplam As Double
        Dim Toplam As Double
        Dim SatirKdvTutar As Double
        Dim SatirEkVergiTutar As Double
        Dim SatirMasrafTutar As Double
        Dim Satir_Net_Toplam As Double
        Dim Satir_Butun As Double
        Dim Toplam_Puan As Double
        Dim Toplam_Puan_Degeri As Double
        Dim Toplam_Indirim As Double
        Dim Toplam_Tevkifat_Tutar As Double
        Dim Toplam_Tevkifat_Kalem As Double
        Dim yuzdelik As Double
        Dim Satir_Indirim_Tutar As Double
        Dim Indirim_YUzde As Double
        Dim IndirimNetToplam As Double
        Dim IndirimButunToplam As Double
        Dim IndirimliButunToplamTutar As Double
        Dim SatirTur As String
        Dim indirimindex As Integer
        ' First pass: each non-Indirim row becomes the base amount, and any Indirim rows directly
        ' after it reduce that base step by step.
        For Indexs = 0 To DataGridKalemler.RowCount - 1
            ' Rows with a null Tutar or Tur "Promosyon" keep their cells unchanged in this pass,
            ' but the second loop still adds them.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", Indexs).Value) And DataGridKalemler.Item("Tur", Indexs).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", Indexs).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", Indexs).Value) Then
                    ' An Indirim row also gets Miktar × Birim_Fiyat here first, but the Else
                    ' branch then replaces its Tutar with the discount amount.
                    DataGridKalemler.Item("Tutar", Indexs).Value = Math.Round(DataGridKalemler.Item("Miktar", Indexs).Value * DataGridKalemler.Item("Birim_Fiyat", Indexs).Value, 4)
                    SatirTur = DataGridKalemler.Item("Tur", Indexs).Value
                    If SatirTur <> "Indirim" Then
                        ' Keeps the item's amount and row index so the discount rows that follow
                        ' can rewrite this row's NetTutar and KDV.
                        IndirimliButunToplamTutar = DataGridKalemler.Item("Tutar", Indexs).Value
                        DataGridKalemler.Item("NetTutar", Indexs).Value = Math.Round(DataGridKalemler.Item("Miktar", Indexs).Value * DataGridKalemler.Item("Birim_Fiyat", Indexs).Value, 4)
                        DataGridKalemler.Item("Kdv_Tutari", Indexs).Value = Math.Round(DataGridKalemler.Item("NetTutar", Indexs).Value * (DataGridKalemler.Item("Kdv", Indexs).Value / 100), 4)
                        indirimindex = Indexs
                        Satir_Indirim_Tutar = 0
                        IndirimNetToplam = 0
                        ' Clearing the accumulators starts a new discount chain for each item, so
                        ' earlier discounts never reduce a later item.
                        Indirim_YUzde = 0
                    Else
                        DataGridKalemler.Rows(Indexs).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                        DataGridKalemler.Rows(Indexs).DefaultCellStyle.BackColor = Color.LightGray
                        Indirim_YUzde = DataGridKalemler.Item("Indirim", Indexs).Value
                        ' Each discount applies to what is left after the earlier discounts.
                        ' Example: on 100, a 10% row gives 10 and NetTutar 90. A following 5% row
                        ' gives (100 − 10) × 5% = 4.5 and NetTutar 85.5. An Indirim row before any
                        ' item uses a base of 0 and index 0.
                        Satir_Indirim_Tutar = Math.Round((IndirimliButunToplamTutar - IndirimNetToplam) * Indirim_YUzde / 100, 2)
                        IndirimNetToplam = IndirimNetToplam + Satir_Indirim_Tutar
                        DataGridKalemler.Item("Tutar", Indexs).Value = Satir_Indirim_Tutar
                        ' The reduced amount and its KDV go on the item row at indirimindex, not
                        ' on the discount row itself.
                        DataGridKalemler.Item("NetTutar", indirimindex).Value = Math.Round(IndirimliButunToplamTutar - IndirimNetToplam, 4)
                        DataGridKalemler.Item("Kdv_Tutari", indirimindex).Value = Math.Round(DataGridKalemler.Item("NetTutar", indirimindex).Value * (DataGridKalemler.Item("Kdv", indirimindex).Value / 100), 4)
                        Toplam_Indirim = Toplam_Indirim + Satir_Indirim_Tutar
                    End If
                End If
            End If
            ' A Masraf row is not an Indirim row, so its NetTutar was already set earlier in this
            ' iteration. Masraf rows feed TxtToplamMasraf and are also counted in the net total
            ' below.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", Indexs).Value) And DataGridKalemler.Item("Tur", Indexs).Value = "Masraf" Then
                Toplam_Masraflar = Toplam_Masraflar + DataGridKalemler.Item("NetTutar", Indexs).Value
            End If
        Next
        Toplam_Tevkifat_Kalem = 0
        ' Second pass: KDV, net, Puan and Puan_Degeri are added up for every row, including
        ' Promosyon and Indirim rows.
        For Indexs = 0 To DataGridKalemler.RowCount - 1
            Toplam_Kdv_Tutar = Toplam_Kdv_Tutar + DataGridKalemler.Item("Kdv_Tutari", Indexs).Value
            Toplam_Net_Toplam = Toplam_Net_Toplam + DataGridKalemler.Item("NetTutar", Indexs).Value
            Toplam_Puan = Toplam_Puan + DataGridKalemler.Item("Puan", Indexs).Value
            Toplam_Puan_Degeri = Toplam_Puan_Degeri + DataGridKalemler.Item("Puan_Degeri", Indexs).Value
            If DataGridKalemler.Item("Tur", Indexs).Value <> "Indirim" Then
                ' A Vergi_Kodu "9015" row takes Vergi_Orani of its KDV as withholding and gets
                ' Vergi_Tutari 0. Other non-Indirim rows take Vergi_Orani of NetTutar as
                ' Vergi_Tutari. Example: KDV 200 at rate 50 withholds 100.
                If DataGridKalemler.Item("Vergi_Kodu", Indexs).Value = "9015" Then
                    Toplam_Tevkifat_Kalem = DataGridKalemler.Item("Kdv_Tutari", Indexs).Value * DataGridKalemler.Item("Vergi_Orani", Indexs).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", Indexs).Value = 0
                    ' ComboBox6 is set when any row has this code, and nothing in this method sets
                    ' it back.
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    SatirEkVergiTutar = DataGridKalemler.Item("NetTutar", Indexs).Value * DataGridKalemler.Item("Vergi_Orani", Indexs).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", Indexs).Value = SatirEkVergiTutar
                    Toplam_Tevkifat_Kalem = 0
                End If
                Toplam_Tevkifat_Tutar = Toplam_Tevkifat_Tutar + Toplam_Tevkifat_Kalem
            End If
            Toplam_Ekvergiler_Tutar = Toplam_Ekvergiler_Tutar + DataGridKalemler.Item("Vergi_Tutari", Indexs).Value
        Next
        ' Net plus extra taxes plus KDV, minus withholding. Example: net 1000, extra tax 0, KDV
        ' 200 and withholding 100 give 1100.00.
        Dim Toplam_Genel As Double = (Toplam_Net_Toplam + Toplam_Ekvergiler_Tutar) + (Toplam_Kdv_Tutar + Toplam_Tevkifat_Tutar * -1)
        TxtToplamKdv.Text = FormatNumber(Math.Round(Toplam_Kdv_Tutar, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(Toplam_Indirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(Toplam_Ekvergiler_Tutar, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(Toplam_Genel, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(Toplam_Net_Toplam, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(Toplam_Puan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(Toplam_Puan_Degeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(Toplam_Masraflar, 2), 2)
        ' Withholding is shown as a negative amount, so 100 appears as -100.00.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(Toplam_Tevkifat_Tutar * -1, 2), 2)
    End Sub

    ''' <summary>
    ''' Highlights the invoice-number box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label24.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Pressing Enter in the invoice-number box runs Irsaliye_Bul_Goster.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtirsaliyeno.KeyDown
        If e.KeyCode = Keys.Enter Then
            Irsaliye_Bul_Goster()

        End If
    End Sub
    ''' <summary>
    ''' Leaving the invoice-number box runs irsaliyenokontrol.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtirsaliyeno.LostFocus
        irsaliyenokontrol()
    End Sub

End Class
