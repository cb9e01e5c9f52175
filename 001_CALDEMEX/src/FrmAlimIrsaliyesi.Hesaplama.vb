' Recalculates purchase line items in DataGridKalemler and totals them into the form's summary
' boxes, and wires up the waybill-number text box. BirimHesapla looks up the current line's stock
' card through the baglanti connection into DataGridView4 and reads row 0 of it. When the line's
' unit changes, it rewrites that line's Birim_Fiyat, Puan and Puan_Degeri. Satirtoplamlarial then
' rebuilds Tutar, NetTutar, Kdv_Tutari and Vergi_Tutari from Birim_Fiyat and Miktar, applies
' discount rows to the item above them, and fills the total text boxes. A unit change therefore
' reaches the totals only once Satirtoplamlarial runs after BirimHesapla.
Imports System.Data.SqlClient

Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Converts the stock card's Satis_Fiyati1 from the card's price unit (Fiyat_Birimi) to the
    ''' unit chosen in the current line's Birim cell, using the conversion factors Birim2_Miktar and
    ''' Birim3_Miktar. Points are scaled by the same factor.
    ''' </summary>
    Public Sub BirimHesapla()


        Dim BindingSource5 As New BindingSource
        Dim DataSet7 As New DataSet
        Dim SqlQuery9 As String
        ' The stock code comes from the current line, and the company code comes from
        ' FrmGiris.txtsubekodu, so the lookup is limited to the logged-in company.
        SqlQuery9 = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim SqlCommand9 As New SqlCommand(SqlQuery9, baglanti)
        SqlCommand9.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        SqlCommand9.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter9 As New SqlDataAdapter(SqlCommand9)


        ' This fill runs before the Try, so a connection or query exception here goes to the
        ' caller instead of the message box. Only row 0 of the result is read below.
        DataAdapter9.Fill(DataSet7, "Ad_dsstara")
        BindingSource5.DataSource = DataSet7.Tables("Ad_dsstara")
        DataGridView4.DataSource = BindingSource5
        DataGridView4.Refresh()

        ' Every exception below is shown in a message, and the line keeps whatever cells were already
        ' written. This covers no matching stock row, DBNull cells and values that do not convert.
        Try

            Dim HesaplanacakBirim As Double = 0
            Dim HesaplamaPuan As Double = 0
            Dim HesaplanacakPuan As Double = 0

            ' Nothing happens unless the current cell is the Birim column. The grid must also
            ' report at least two rows, because RowCount - 1 has to be above zero.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim").Index Then
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' The six If blocks below each match one pair of (card price unit, chosen
                    ' unit) among Birim1, Birim2 and Birim3. If two unit cells hold the same
                    ' value, more than one block can match, and the last matching block's values
                    ' remain.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value


                    ' Price unit Birim1, chosen Birim2: the price is multiplied by Birim2_Miktar.
                    ' For example, Satis_Fiyati1 5 and Birim2_Miktar 12 give Birim_Fiyat 60. The
                    ' raw Double is stored without rounding.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then

                        HesaplanacakBirim = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakBirim

                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        ' The new Puan is Birim_Puan times Miktar, scaled to the chosen unit, so
                        ' picking a unit again gives the same points. Puan_Degeri is that result
                        ' times Birim_Deger.
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If
                    ' Price unit Birim1, chosen Birim3: both factors multiply the price. For
                    ' example, 5 × Birim3_Miktar 10 × Birim2_Miktar 12 gives 600, and points are
                    ' scaled by the same 120.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then

                        HesaplanacakBirim = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakBirim

                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If

                    ' Price unit Birim2, chosen Birim1: the price is divided by Birim2_Miktar. For
                    ' example, 60 / 12 gives 5. This block and the three after it store
                    ' FormatNumber's two-decimal string, not a Double.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        HesaplanacakBirim = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim DegerA8 As Double = HesaplanacakBirim
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DegerA8, 2), 2)

                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan


                    End If
                    ' Price unit Birim2, chosen Birim3: the price is multiplied by Birim3_Miktar
                    ' only. For example, 60 × 10 gives 600.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        HesaplanacakBirim = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim DegerA77 As Double = HesaplanacakBirim
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DegerA77, 2), 2)

                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If
                    ' Price unit Birim3, chosen Birim1: the price is divided by both factors. For
                    ' example, 600 / 10 / 12 gives 5.00.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        HesaplanacakBirim = (DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim DegerA7 As Double = HesaplanacakBirim
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DegerA7, 2), 2)

                        'puan
                        HesaplanacakPuan = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If
                    ' Price unit Birim3, chosen Birim2: the price is divided by Birim3_Miktar
                    ' only. For example, 600 / 10 gives 60.00.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        HesaplanacakBirim = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim DegerA7 As Double = HesaplanacakBirim
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DegerA7, 2), 2)

                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If

                    ' When the chosen unit is fiyatbirimi, whichever of Birim1 to Birim3, the card
                    ' price is restored unconverted.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        'puan
                        HesaplanacakPuan = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        HesaplamaPuan = HesaplanacakPuan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplanacakPuan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = HesaplamaPuan

                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes every line's amounts in one pass over the grid, then sums all rows in a second
    ''' pass and writes the rounded totals to the text boxes. An "Indirim" row is a percentage
    ''' discount on the nearest non-discount row above it.
    ''' </summary>
    Public Sub Satirtoplamlarial()

        ' indirimlitutar is a class-level field. It is only reset here and is not read again in
        ' this method.
        indirimlitutar = 0
        Dim toplamvergi As Double = 0
        Dim toplamnettutar As Double = 0
        Dim toplamindirim As Double = 0
        Dim toplamleven As Double = 0
        ' satirindirimtoplami holds the discount already taken from the current item. It restarts
        ' at 0 on each non-discount row.
        Dim satirindirimtoplami As Double = 0
        Dim indirimsatirtutari As Double = 0
        Dim kdvtutari As Double = 0
        Dim indirimyuzdesi As Double = 0
        Dim masraftoplam As Double = 0
        Dim toplanacakpuan As Double = 0
        Dim toplanacakpuandegeri As Double = 0
        Dim toplamsonson As Double = 0
        ' This starts at 0, so a discount row above any item row writes into row 0 with
        ' toplamleven 0 and gives a zero discount.
        Dim indirimlirownumber As Integer
        Dim Tevkifatdegeri As Double = 0
        Dim Tevkifatyuruttugudeger As Double = 0
        Dim VergiTutari As Double = 0


        'donguyle hesaplama


        For i = 0 To DataGridKalemler.RowCount - 1
            ' Promosyon rows, and rows whose Tutar is DBNull, are not recomputed here. The second
            ' loop still adds whatever NetTutar, Kdv_Tutari and points they hold.
            If (Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon") Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Every row gets Miktar × Birim_Fiyat rounded to four places, including a
                    ' discount row. A discount row's Tutar is overwritten just below.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round((DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value), 4)

                    Select Case CStr(DataGridKalemler.Item("Tur", i).Value)
                        Case "Indirim"
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            indirimyuzdesi = DataGridKalemler.Item("Indirim", i).Value
                            ' Discounts compound on the amount that remains. For example, an item
                            ' Tutar of 200 with a 10% discount row gives 20 (net 180), and a
                            ' following 5% discount row gives (200 - 20) × 5 / 100 = 9 (net 171).
                            indirimsatirtutari = Math.Round(((toplamleven - satirindirimtoplami) * indirimyuzdesi / 100), 2)
                            satirindirimtoplami = satirindirimtoplami + indirimsatirtutari

                            DataGridKalemler.Item("Tutar", i).Value = indirimsatirtutari
                            ' The discounted net and its KDV are written into the item row. The
                            ' discount row's own NetTutar and Kdv_Tutari are left as they were.
                            DataGridKalemler.Item("NetTutar", indirimlirownumber).Value = Math.Round(toplamleven - satirindirimtoplami, 4)

                            DataGridKalemler.Item("Kdv_Tutari", indirimlirownumber).Value = Math.Round(DataGridKalemler.Item("NetTutar", indirimlirownumber).Value * (DataGridKalemler.Item("Kdv", indirimlirownumber).Value / 100), 4)
                            toplamindirim = toplamindirim + indirimsatirtutari

                        Case Else

                            ' An item row becomes the target for any discount rows that follow. It
                            ' clears the discount accumulators, so discounts never carry across
                            ' items.
                            toplamleven = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round((DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value), 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            indirimlirownumber = i
                            indirimsatirtutari = 0
                            satirindirimtoplami = 0
                            indirimyuzdesi = 0

                    End Select

                End If
            End If

            ' Masraf rows pass through Case Else, so their NetTutar is already refreshed before it
            ' is added to the expense total.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                masraftoplam = masraftoplam + DataGridKalemler.Item("NetTutar", i).Value
            End If

        Next
        Tevkifatdegeri = 0
        ' The second loop sums every row, with no Tur filter on the KDV, net and point totals.
        ' Discount rows therefore count with the NetTutar and Kdv_Tutari they already hold.
        For t = 0 To DataGridKalemler.RowCount - 1
            kdvtutari += DataGridKalemler.Item("Kdv_Tutari", t).Value
            toplamnettutar += DataGridKalemler.Item("NetTutar", t).Value
            toplanacakpuan += DataGridKalemler.Item("Puan", t).Value
            toplanacakpuandegeri += DataGridKalemler.Item("Puan_Degeri", t).Value
            If DataGridKalemler.Item("Tur", t).Value <> "Indirim" Then
                ' For tax code "9015", Vergi_Orani is taken as a withholding share of the row's
                ' KDV, not as an extra tax on the net. Such a row adds no Vergi_Tutari. ComboBox6
                ' is set to "TEVKIFAT" here and is not cleared anywhere in this method.
                If DataGridKalemler.Item("Vergi_Kodu", t).Value = "9015" Then
                    Tevkifatdegeri = ((DataGridKalemler.Item("Kdv_Tutari", t).Value * DataGridKalemler.Item("Vergi_Orani", t).Value) / 100)
                    DataGridKalemler.Item("Vergi_Tutari", t).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ' For any other code, Vergi_Orani is an additional tax on the row's NetTutar,
                    ' and the result is stored in the row so the sum below includes it.
                    VergiTutari = ((DataGridKalemler.Item("NetTutar", t).Value * DataGridKalemler.Item("Vergi_Orani", t).Value) / 100)
                    DataGridKalemler.Item("Vergi_Tutari", t).Value = VergiTutari
                    Tevkifatdegeri = 0

                End If
                ' Tevkifatdegeri is set on both branches before this line, so a non-9015 row adds
                ' 0 here.
                Tevkifatyuruttugudeger += Tevkifatdegeri

            End If
            ' Vergi_Tutari is added after the branch above has set it for this row.
            toplamvergi += DataGridKalemler.Item("Vergi_Tutari", t).Value
        Next


        ' Grand total = net + extra taxes + KDV - withholding. For example, net 171 with 18% KDV
        ' gives 30.78. At a 9015 rate of 50 the withholding is 15.39, so the total is 171 + 0 +
        ' 30.78 - 15.39 = 186.39.
        toplamsonson = toplamnettutar + toplamvergi + (kdvtutari + (-Tevkifatyuruttugudeger))
        TxtToplamKdv.Text = FormatNumber(Math.Round(kdvtutari, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(toplamindirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(toplamvergi, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(toplamsonson, 2), 2)
        ' TxtToplam shows the sum of NetTutar, which is the total after discounts.
        ' TxtToplamIndirim shows the discounts themselves.
        TxtToplam.Text = FormatNumber(Math.Round(toplamnettutar, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(toplanacakpuan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(toplanacakpuandegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(masraftoplam, 2), 2)
        ' Withholding is shown as a negative figure, matching how it is subtracted in the grand
        ' total.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-Tevkifatyuruttugudeger, 2), 2)


    End Sub

    ''' <summary>
    ''' Highlights the waybill-number box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus

        txtirsaliyeno.BackColor = Color.LightYellow
        Label24.ForeColor = Color.Blue

    End Sub

    ''' <summary>
    ''' Pressing Enter in the waybill-number box calls Irsaliye_Bul_Goster. Other keys are left to
    ''' the text box.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtirsaliyeno.KeyDown
        If e.KeyCode = Keys.Enter Then
            Irsaliye_Bul_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Every time focus leaves the waybill-number box, irsaliyenokontrol runs.
    ''' </summary>
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus

        irsaliyenokontrol()
    End Sub
End Class
