' Prices and totals the line items in DataGridKalemler for FrmSatisIrsaliyesi. BirimHesapla
' reprices the current line when its unit changes. It reads the line's stock record from TBLSTOK
' through the form's baglanti connection into DataGridView4. Satirtoplamlarial then recomputes
' every line's amounts, applies discount rows to the line before them, and writes the sums into
' the total text boxes. Both routines share state only through the grid cells, and
' Satirtoplamlarial reads Birim_Fiyat and Puan. The totals therefore show a repricing only if
' Satirtoplamlarial runs after BirimHesapla.
Imports System.Data.SqlClient
Imports Tulpep.NotificationWindow
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

#Region "Irsaliye"
    ''' <summary>
    ''' Reprices the focused line from its stock record and sets Birim_Fiyat, Puan and Puan_Degeri.
    ''' The formulas treat Birim2_Miktar as the number of Birim1 in one Birim2, and Birim3_Miktar as
    ''' the number of Birim2 in one Birim3. Only the first row of DataGridView4 is read, so if
    ''' several stock rows match, the others are ignored.
    ''' </summary>
    Sub BirimHesapla()
        Dim Ad_dtstara As New BindingSource
        Dim Ad_dsetstara As New DataSet
        Dim Name_komut As String
        Name_komut = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim sqlcmma As New SqlCommand(Name_komut, baglanti)
        ' Appending an empty string turns a Nothing cell into an empty stock code instead of
        ' passing Nothing as the parameter.
        sqlcmma.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "")
        ' The company code comes from the login form, so a stock code held by another company is
        ' not matched.
        sqlcmma.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adpsqlma As New SqlDataAdapter(sqlcmma)
        adpsqlma.Fill(Ad_dsetstara, "Ad_dsstara")
        Ad_dtstara.DataSource = Ad_dsetstara.Tables("Ad_dsstara")
        ' DataGridView4 holds the looked-up record, and every unit and price below is read from
        ' its row 0.
        DataGridView4.DataSource = Ad_dtstara
        DataGridView4.Refresh()
        ' The lookup above runs outside this block, so database errors still surface; any error
        ' from here on, such as a missing stock row, is shown in a message and leaves the line as far as it
        ' got.
        Try
            Dim a As Double = 0
            Dim birimfiyat As Double = 0
            ' Only an edit in the Birim column triggers repricing; edits to other columns leave
            ' price and points unchanged.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim").Index Then
                ' DataGridKalemler must have at least two rows; with one row nothing is
                ' recomputed.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' fiyatbirimi is the price unit of this row's stock record; each branch handles
                    ' one from/to pair of the stock record's three units.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Birim1 price to a Birim2 line multiplies by Birim2_Miktar. For example,
                        ' Satis_Fiyati1 5 and Birim2_Miktar 12 give 60, and Birim_Puan 2 with
                        ' Miktar 3 give 2 × 3 × 12 = 72 points.
                        a = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = a
                        ' Points are Birim_Puan times Miktar, scaled by the same factor as the
                        ' price, and the result overwrites the Puan cell.
                        ' Point value is points times Birim_Deger.
                        Dim puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    ' If two of Birim1 to Birim3 are equal, more than one of these branches can
                    ' match, and the later one's values overwrite the earlier ones. If the line's
                    ' unit matches none of them, the cells keep their values.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        ' Birim1 price to a Birim3 line multiplies by both factors: with
                        ' Birim3_Miktar 10 this gives 5 × 12 × 10 = 600.
                        a = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = a
                        Dim puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' Birim2 price to a Birim1 line divides: 5 / 12 ≈ 0.4167 is stored as
                        ' 0.42. Points are not rounded, so 2 × 3 / 12 = 0.5.
                        Dim yenifiyat As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        ' From this branch on, the cell gets FormatNumber's text. The Birim1-based
                        ' branches above store the product as a Double.
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yenifiyat, 2), 2)
                        Dim puan As Double = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / Me.DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        ' The price is already per Birim2, so moving up to Birim3 multiplies by
                        ' Birim3_Miktar alone.
                        Dim yenifiyat As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yenifiyat, 2), 2)
                        Dim puan As Double = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Birim3 price to a Birim1 line undoes both factors: 600 / 10 / 12 = 5.
                        Dim yenifiyat As Double = (DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yenifiyat, 2), 2)
                        Dim puan As Double = ((DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        ' Birim3 price to a Birim2 line divides by Birim3_Miktar only, because one
                        ' Birim3 holds that many Birim2.
                        Dim yenifiyat As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yenifiyat, 2), 2)
                        Dim puan As Double = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value)
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                    ' Unit equal to fiyatbirimi, whichever of Birim1 to Birim3: the price is reset
                    ' to the stock record's base price and points to Birim_Puan times Miktar.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        Dim puan As Double = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        Dim puandegeri As Double = puan * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = puan
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = puandegeri
                    End If
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Recomputes line amounts in a first pass, then sums every row in a second pass. Errors are
    ''' not caught here, so a summed cell that is not a number raises to the caller.
    ''' </summary>
    Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim sat As Integer
        Dim toplam_tutar As Double = 0
        Dim toplam_KDV As Double
        Dim toplam_vergi As Double
        Dim ToplamVergisiz As Double
        Dim kdv As Double = 0
        Dim vergi As Double = 0
        Dim vergiharic As Double = 0
        Dim puan As Double = 0
        Dim puandegeri As Double = 0
        Dim Toplam_NetTutar As Double
        Dim ToplamIndirim As Double
        Dim IndirimiOndiTop As Double

        ' nettutari_indirimsiz is the undiscounted amount of the last ordinary row. toplamnet is
        ' the discount already taken from that row.
        Dim nettutari_indirimsiz As Double
        Dim toplamnet As Double = 0
        Dim indirimyuzdesig As Double = 0
        Dim indirimtutari As Double

        Dim ToplamMasraf As Double = 0
        Dim ToplamTevkifat As Double = 0
        Dim TevkifatToplam As Double = 0

        ' Index of the last ordinary row, which discount rows write into; it starts at 0.
        Dim indirimsetirnumarasi As Integer

        For sat = 0 To DataGridKalemler.RowCount - 1

            ' Rows with an empty Tutar or Tur "Promosyon" are not recomputed. Their stored
            ' NetTutar, Kdv_Tutari and points are still counted in the second pass.
            If IsDBNull(DataGridKalemler.Item("Tutar", sat).Value) = False And DataGridKalemler.Item("Tur", sat).Value <> "Promosyon" Then
                If IsDBNull(DataGridKalemler.Item("Miktar", sat).Value) = False And IsDBNull(DataGridKalemler.Item("Birim_Fiyat", sat).Value) = False Then

                    '-----------------------------

                    DataGridKalemler.Item("Tutar", sat).Value = Math.Round(DataGridKalemler.Item("Miktar", sat).Value * DataGridKalemler.Item("Birim_Fiyat", sat).Value, 4)
                    ' Tutar is rounded to four places first; discount rows overwrite it with their
                    ' discount amount.
                    Select Case DataGridKalemler.Item("Tur", sat).Value

                        Case "Indirim"


                            DataGridKalemler.Rows(sat).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(sat).DefaultCellStyle.BackColor = Color.LightGray

                            indirimyuzdesig = DataGridKalemler.Item("Indirim", sat).Value

                            ' Discounts compound on what remains. For an ordinary row of 1000
                            ' followed by 10% and 5% discount rows: 1000 × 10 / 100 = 100, then
                            ' (1000 − 100) × 5 / 100 = 45, so toplamnet is 145.
                            indirimtutari = Math.Round(((nettutari_indirimsiz - toplamnet) * indirimyuzdesig) / 100, 2)

                            toplamnet = toplamnet + indirimtutari
                            DataGridKalemler.Item("Tutar", sat).Value = indirimtutari
                            ' The discount is written back into the ordinary row, giving NetTutar
                            ' 1000 − 145 = 855 in the example. At 20% Kdv, Kdv_Tutari is
                            ' recalculated as 171. The discount row's own NetTutar and Kdv_Tutari
                            ' are not set here.
                            DataGridKalemler.Item("NetTutar", indirimsetirnumarasi).Value = Math.Round(nettutari_indirimsiz - toplamnet, 4)

                            DataGridKalemler.Item("Kdv_Tutari", indirimsetirnumarasi).Value = Math.Round(DataGridKalemler.Item("NetTutar", indirimsetirnumarasi).Value * (DataGridKalemler.Item("Kdv", indirimsetirnumarasi).Value / 100), 4)

                            ToplamIndirim = ToplamIndirim + indirimtutari


                        ' Every other Tur, including "Masraf", starts a new discount chain. A
                        ' discount row placed before any ordinary row finds a base of 0, so its
                        ' amount is 0 and row 0's NetTutar is written as 0.
                        Case Else
                            nettutari_indirimsiz = DataGridKalemler.Item("Tutar", sat).Value
                            DataGridKalemler.Item("NetTutar", sat).Value = Math.Round(DataGridKalemler.Item("Miktar", sat).Value * DataGridKalemler.Item("Birim_Fiyat", sat).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", sat).Value = Math.Round(DataGridKalemler.Item("NetTutar", sat).Value * (DataGridKalemler.Item("Kdv", sat).Value / 100), 4)

                            indirimsetirnumarasi = sat

                            indirimtutari = 0
                            toplamnet = 0
                            indirimyuzdesig = 0
                    End Select
                    '-------------------------
                End If

            End If

            ' A Masraf row's NetTutar was just recomputed in Case Else, as long as Miktar and
            ' Birim_Fiyat were not empty.
            If IsDBNull(DataGridKalemler.Item("Tutar", sat).Value) = False And DataGridKalemler.Item("Tur", sat).Value = "Masraf" Then
                ToplamMasraf = ToplamMasraf + DataGridKalemler.Item("NetTutar", sat).Value
            End If
        Next


        vergi = 0


        ' The second pass runs after the first, so NetTutar and Kdv_Tutari already include the
        ' discounts written into ordinary rows.
        For sat = 0 To DataGridKalemler.RowCount - 1
            toplam_KDV = toplam_KDV + DataGridKalemler.Item("Kdv_Tutari", sat).Value
            toplam_tutar = toplam_tutar + DataGridKalemler.Item("NetTutar", sat).Value
            puan = puan + DataGridKalemler.Item("Puan", sat).Value
            puandegeri = puandegeri + DataGridKalemler.Item("Puan_Degeri", sat).Value

            ' Discount rows get no extra tax or withholding here; their stored Vergi_Tutari is
            ' still summed below.
            If DataGridKalemler.Item("Tur", sat).Value <> "Indirim" Then

                ' Code "9015" is taken as a share of the row's Kdv_Tutari, not its net.
                ' Vergi_Tutari is zeroed so the row adds no extra tax. For example, 171 VAT at
                ' Vergi_Orani 50 gives 85.5.
                If DataGridKalemler.Item("Vergi_Kodu", sat).Value = "9015" Then
                    vergi = (DataGridKalemler.Item("Kdv_Tutari", sat).Value * DataGridKalemler.Item("Vergi_Orani", sat).Value) / 100

                    DataGridKalemler.Item("Vergi_Tutari", sat).Value = 0

                    ' ComboBox6 is set once any row carries the code and is not cleared here when
                    ' none does.
                    ComboBox6.Text = "TEVKIFAT"
                Else

                    vergiharic = (DataGridKalemler.Item("NetTutar", sat).Value * DataGridKalemler.Item("Vergi_Orani", sat).Value) / 100

                    DataGridKalemler.Item("Vergi_Tutari", sat).Value = vergiharic
                    ' Resetting vergi stops the previous row's withholding from being added again.
                    vergi = 0
                End If
                TevkifatToplam = TevkifatToplam + vergi
            End If
            ' Vergi_Tutari is summed after the branch above has set it for this row.
            toplam_vergi = toplam_vergi + DataGridKalemler.Item("Vergi_Tutari", sat).Value
        Next


        ' Net plus extra taxes plus VAT minus withholding. In the example, 855 + 0 + 171 − 85.5 =
        ' 940.5.
        ToplamVergisiz = toplam_tutar + toplam_vergi + (toplam_KDV + (-TevkifatToplam))


        TxtToplamKdv.Text = FormatNumber(Math.Round(toplam_KDV, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(ToplamIndirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(toplam_vergi, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(ToplamVergisiz, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(toplam_tutar, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(puan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(puandegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(ToplamMasraf, 2), 2)
        ' Withholding is shown as a negative figure, matching its subtraction from the total.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-TevkifatToplam, 2), 2)

    End Sub

#End Region
End Class
