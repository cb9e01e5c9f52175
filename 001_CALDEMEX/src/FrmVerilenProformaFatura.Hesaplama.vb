' Recalculates the line values and totals of a proforma invoice held in DataGridKalemler.
' BirimHesapla loads the stock card of the selected line into DataGridView4. It reads that grid's
' row 0 for unit names, unit multipliers and the sales price, then converts the line's
' Birim_Fiyat, Puan and Puan_Degeri to the unit chosen on the line. Satirtoplamlarial works in two
' passes. The first rewrites Tutar, NetTutar and Kdv_Tutari row by row and applies cascading
' discounts. The second only sums those columns, so the totals it writes to the form's text boxes
' reflect the first pass.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the current line's price and points into the unit picked in its Birim cell, using
    ''' the stock card matched on stock code and branch. Only the branch whose unit pair matches
    ''' writes anything, and any failure is shown in a message box.
    ''' </summary>
    Public Sub BirimHesapla()

        Dim bsdz As New BindingSource
        Dim dstra As New DataSet
        ' The stock code comes from the current row of DataGridKalemler, and the Sirket_Kodu value
        ' is the text of FrmGiris.txtsubekodu.
        Dim querystra As String = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"

        Dim cmnd As New SqlClient.SqlCommand(querystra, baglanti)
        cmnd.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        cmnd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dsstra As New SqlClient.SqlDataAdapter(cmnd)  'sorgu sonucunda dönen kayıtları listeler 
        dsstra.Fill(dstra, "Ad_dsstara")

        ' DataGridView4 is rebound on every call, before the column check, so it always holds the
        ' stock card of the most recently selected line. All later reads use its row 0.
        bsdz.DataSource = dstra.Tables("Ad_dsstara")
        DataGridView4.DataSource = bsdz
        DataGridView4.Refresh()
        ' Any error is shown in a message and the line keeps its old price and points. One example is no
        ' stock card for this code and branch, so row 0 does not exist.
        Try
            '****BİRİM BİRİM1 den alınınca fiyatın hesabı
            Dim iki, iki1, iki2 As Double

            'BİRİMİ "BİRİM2 "OLARAK SEÇİLİNCE 
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Birim").Index Then
                ' Conversion runs only when the Birim column is the current cell and the grid has
                ' at least two rows.
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' Satis_Fiyati1 is used unchanged when the line's unit equals this value, so
                    ' it is the unit the card price is stated in.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' Birim2 priced from Birim1 multiplies by Birim2_Miktar: a price of 10 with
                    ' Birim2_Miktar 12 gives 120. And does not short-circuit, so every comparison
                    ' here is evaluated. The checks are separate Ifs rather than ElseIf, so if two
                    ' stock units share a name, a later block overwrites an earlier result.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        iki = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = iki
                        ' Points scale by the same unit factor as the price, then by the line
                        ' quantity, and Puan_Degeri is Puan times Birim_Deger. With Birim_Puan 2,
                        ' factor 12 and Miktar 3, Puan is 72.
                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' Birim3 priced from Birim1 multiplies by both factors: 10 × 12 × 4 gives 480
                    ' when Birim3_Miktar is 4. Like the branch above, it stores the unrounded
                    ' Double.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        iki = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = iki
                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' Birim1 priced from Birim2 divides instead: 10 / 12 is 0.8333, which is
                    ' rounded and stored as the formatted text 0.83. The points are not rounded.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Dim ikii As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value

                        Dim ikiz1 As Double = ikii


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Round(ikiz1, 2), 2)

                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value

                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' Birim3 priced from Birim2 needs only Birim3_Miktar: 120 × 4 gives 480.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        Dim ikii1 As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim ikiz11 As Double = ikii1


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Round(ikiz11, 2), 2)

                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)

                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' Birim1 priced from Birim3 divides by both factors: 480 / 4 / 12 gives 10.00.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        Dim ikii2 As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim ikiz111 As Double = ikii2


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Round(ikiz111, 2), 2)

                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value

                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' Birim2 priced from Birim3 divides by Birim3_Miktar only: 480 / 4 gives
                    ' 120.00.
                    If fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value And DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then

                        Dim iky As Double = DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value

                        Dim ikz As Double = iky


                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Round(ikz, 2), 2)

                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value

                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                    ' When the unit is fiyatbirimi, whichever of Birim1 to Birim3, the stock card
                    ' price and plain points are restored.
                    If fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value Then

                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value

                        iki1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        iki2 = iki1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = iki1
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = iki2
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Recomputes every line amount, applies discount rows to the line above them, taxes each
    ''' non-discount line, and writes the rounded totals to the form's text boxes.
    ''' </summary>
    Public Sub Satirtoplamlarial()
        Dim i As Integer
        Dim kdvtutar, ekverg, netutar, netutar10, ektutar As Double
        Dim toplampuan, toplampuandegeri As Double

        Dim toplamekler, toplamekt1 As Double

        indirimlitutar = 0

        Dim np As Integer

        Dim j As Integer
        Dim indirmimiktar10, toplamindirimtutari3, indirimtutari As Double
        Dim toplamgercekindirim As Double 'gerçek indirim kıyası İçin
        Dim kontroltutar As Double 'tutar kıyaslaması için
        netutar = 0
        ' First pass: updates amounts, net amounts and VAT in row order. The order matters because
        ' a discount row uses the running state left by the rows before it.
        For j = 0 To DataGridKalemler.RowCount - 1

            'BU İNDİRİMMM TUTARINI HESAPLAR
            If Not (IsDBNull(DataGridKalemler.Item("Tutar", j).Value)) And DataGridKalemler.Item("Tur", j).Value <> "Promosyon" Then
                ' Promosyon rows, and rows whose Tutar is empty, skip this block. Because they
                ' never reset kontroltutar or np, a discount row after a promotion row still
                ' applies to the last base line before it.
                If Not IsDBNull(DataGridKalemler.Item("Miktar", j).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", j).Value) Then
                    DataGridKalemler.Item("Tutar", j).Value = Round(DataGridKalemler.Item("Miktar", j).Value * DataGridKalemler.Item("Birim_Fiyat", j).Value, 4)
                    Select Case DataGridKalemler.Item("Tur", j).Value
                        ' Any row that is not Indirim, including Masraf rows, becomes the base
                        ' line. Its amount is remembered in kontroltutar and its index in np, and
                        ' the discount accumulators are reset for the discount rows that follow.
                        Case Is <> "Indirim"

                            kontroltutar = CDbl(DataGridKalemler.Item("Tutar", j).Value)

                            DataGridKalemler.Item("NetTutar", j).Value = Round(DataGridKalemler.Item("Miktar", j).Value * DataGridKalemler.Item("Birim_Fiyat", j).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", j).Value = Round(DataGridKalemler.Item("NetTutar", j).Value * (DataGridKalemler.Item("Kdv", j).Value / 100), 4)
                            np = j
                            indirimtutari = 0
                            toplamgercekindirim = 0
                            indirmimiktar10 = 0

                        Case Else
                            DataGridKalemler.Rows(j).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(j).DefaultCellStyle.BackColor = Color.LightGray


                            indirmimiktar10 = CDbl(DataGridKalemler.Item("Indirim", j).Value)
                            ' Discounts cascade on what remains. On a base of 100, a 10% row gives
                            ' 10 (net 90), and a following 5% row gives 4.5 on 90 (net 85.5), for
                            ' 14.5 in total.
                            indirimtutari = Math.Round(((kontroltutar - toplamgercekindirim) * indirmimiktar10 / 100), 2)


                            toplamgercekindirim = toplamgercekindirim + indirimtutari

                            ' The discount row's Tutar, first set from Miktar × Birim_Fiyat above,
                            ' is replaced by the discount amount.
                            DataGridKalemler.Item("Tutar", j).Value = indirimtutari
                            'indirimin nettutarı
                            DataGridKalemler.Item("NetTutar", np).Value = Round(kontroltutar - toplamgercekindirim, 4)
                            ' The base line's VAT is recomputed on its discounted net, so 85.5 at
                            ' 20% gives 17.1.
                            DataGridKalemler.Item("Kdv_Tutari", np).Value = Round(DataGridKalemler.Item("NetTutar", np).Value * (DataGridKalemler.Item("Kdv", np).Value / 100), 4)

                            toplamindirimtutari3 = toplamindirimtutari3 + indirimtutari

                    End Select

                End If
            End If
            ' Masraf totals use NetTutar after this row has been updated, and only for rows whose
            ' Tutar is not empty.
            If Not (IsDBNull(DataGridKalemler.Item("Tutar", j).Value)) And DataGridKalemler.Item("Tur", j).Value = "Masraf" Then
                netutar10 = netutar10 + DataGridKalemler.Item("NetTutar", j).Value
            End If

        Next

        Dim ektutar5 As Double = 0


        ' Second pass: sums VAT, net amount, points and point value over every row as the cells
        ' now stand, including discount and promotion rows.
        For i = 0 To DataGridKalemler.RowCount - 1

            kdvtutar = kdvtutar + DataGridKalemler.Item("Kdv_Tutari", i).Value

            '***NET TUTARIN HESAPLANMASI
            netutar = netutar + DataGridKalemler.Item("NetTutar", i).Value

            toplampuan = toplampuan + DataGridKalemler.Item("Puan", i).Value
            toplampuandegeri = toplampuandegeri + DataGridKalemler.Item("Puan_Degeri", i).Value

            'VERGİLERİN HESAPLANMASI
            'VERGİ KODUNUN 9015 OLMASI DURUMUNDA İSE KDVNİN KENDİSİNİ VERGİLENDİRİYORUZ
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                ' With tax code 9015, the rate applies to the line's VAT rather than its net. That
                ' share goes to toplamekler, which is subtracted from the grand total, and the
                ' row's Vergi_Tutari is set to 0.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then

                    ektutar5 = DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100


                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                Else

                    ' Other codes tax the net amount. For example, a net of 100 at a rate of 5
                    ' gives a Vergi_Tutari of 5.
                    ektutar = DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100

                    DataGridKalemler.Item("Vergi_Tutari", i).Value = ektutar 'NET TUTARIN 6,8,9000,ler için çarpanla çarpılmış hali

                    ektutar5 = 0
                End If
                toplamekler = toplamekler + (ektutar5)
            End If
            ' Added for every row, so discount rows contribute whatever Vergi_Tutari they already
            ' hold.
            ekverg = ekverg + DataGridKalemler.Item("Vergi_Tutari", i).Value


        Next

        ' For a net of 100 with 20 VAT and code 9015 at rate 50, the total is 100 + 0 + 20 − 10 =
        ' 110.
        toplamekt1 = netutar + ekverg + (kdvtutar + (-toplamekler))

        'hesaplanan değerlerin yazdırılması

        TxtToplamKdv.Text = FormatNumber(Round(kdvtutar, 2), 2)
        ' Every total is rounded to two decimals and shown as formatted text. TxtToplamKdv shows
        ' VAT before the 9015 share is subtracted.
        txtToplamIndirim.Text = FormatNumber(Round(toplamindirimtutari3, 2), 2)

        TxtToplamEkVergiler.Text = FormatNumber(Round(ekverg, 2), 2)
        TxtNetTutar.Text = FormatNumber(Round(toplamekt1, 2), 2)
        TxtToplam.Text = FormatNumber(Round(netutar, 2), 2)
        TextBox20.Text = FormatNumber(Round(toplampuan, 2), 2)
        TextBox24.Text = FormatNumber(Round(toplampuandegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Round(netutar10, 2), 2)
    End Sub

End Class
