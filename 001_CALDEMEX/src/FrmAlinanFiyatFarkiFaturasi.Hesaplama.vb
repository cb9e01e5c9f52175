' Works out purchase prices, points and invoice totals for the line grid DataGridkalemler.
' BirimHesapla reads the current line's stock row from TBLSTOK into DataGridView4, which acts as a
' one-row buffer read at index 0. When the Birim column is current, it converts Alis_Fiyati1 and
' the points between units Birim1, Birim2 and Birim3, using Birim2_Miktar and Birim3_Miktar.
' Satirtoplamlarial then recomputes each row's amounts, spreads discount rows onto the goods row
' above them and writes the totals to the text boxes. It reads the Birim_Fiyat, Puan and
' Puan_Degeri that BirimHesapla writes, so the totals show a unit change only after it runs again.
Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

#Region "UDF"
    Sub BirimHesapla()
        ' A new BindingSource and DataSet are built on every call, so DataGridView4 holds only the
        ' row of the latest lookup.
        Dim BS As New BindingSource
        Dim DS As New DataSet
        Dim SQL As String
        SQL = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
        ' The & "" turns an empty cell into a string, so the parameter always carries a string
        ' value.
        CMD.Parameters.AddWithValue("@Stok_Kodu", DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value & "")
        CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DA As New SqlClient.SqlDataAdapter(CMD)
        ' If no stock row matches, DataGridView4 is left empty, and the first Item(..., 0) read
        ' inside the Try throws.
        DA.Fill(DS, "Ad_dsstara")
        BS.DataSource = DS.Tables("Ad_dsstara")
        DataGridView4.DataSource = BS
        DataGridView4.Refresh()
        Dim stokbirim1fiyat As Double
        ' The lookup above runs outside the Try, so database errors reach the caller. Inside it,
        ' any failure, such as no stock row or an empty cell, is shown and the line keeps its
        ' old values.
        Try
            stokbirim1fiyat = 0
            ' Conversion happens only when the current cell is in the Birim column; from any other
            ' column the call just refreshes DataGridView4.
            If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns.Item("Birim").Index Then
                ' This needs RowCount of at least 2, so a grid with one row skips every
                ' conversion.
                If DataGridkalemler.RowCount - 1 > 0 Then
                    ' fiyatbirimi is the unit in which Alis_Fiyati1 is quoted. Every test below
                    ' compares it and the line's Birim as late-bound Objects.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' The price is in Birim1 and the line is in Birim2, so the price is multiplied
                    ' up. For example, Alis_Fiyati1 5 and Birim2_Miktar 12 give 60. Each branch
                    ' needs one exact pair of units, so with distinct Birim1 to Birim3 at most one
                    ' fires. If two unit names are equal, a later branch overwrites an earlier
                    ' one.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        stokbirim1fiyat = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = stokbirim1fiyat
                        ' Points per unit scale by the same factor as the price, then Puan_Degeri
                        ' is Puan times Birim_Deger.
                        Dim Puanbirim1 As Double = (DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                        Dim puandegerbirim1 As Double = Puanbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = Puanbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                    End If
                    ' The price is in Birim1 and the line is in Birim3, so both factors apply. For
                    ' example, 5 × 10 × 12 = 600 with Birim3_Miktar 10 and Birim2_Miktar 12.
                    ' Prices that are multiplied up are stored unrounded as Doubles.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim1", 0).Value Then
                        stokbirim1fiyat = DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Alis_Fiyati1", 0).Value
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = stokbirim1fiyat
                        Dim Puanbirim1 As Double = (DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)) * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                        Dim puandegerbirim1 As Double = Puanbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = Puanbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                    End If
                    ' This is the reverse case: the price is in Birim2 and the line is in Birim1,
                    ' so 60 / 12 = 5. Divided prices are rounded to 2 places and stored as
                    ' FormatNumber text, whose format follows the current culture.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        stokbirim1fiyat = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim yuvar As Double = stokbirim1fiyat
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvar, 2), 2)
                        ' Here puandegerbirim1 holds the points (Puan) and pdeger holds their
                        ' value; the points themselves are not rounded.
                        Dim puandegerbirim1 As Double = ((DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value)
                        Dim pdeger As Double
                        pdeger = puandegerbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = pdeger
                    End If
                    ' The price is in Birim2 and the line is in Birim3, so only Birim3_Miktar
                    ' applies. For example, 60 × 10 = 600.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value And fiyatbirimi = DataGridView4.Item("Birim2", 0).Value Then
                        stokbirim1fiyat = DataGridView4.Item("Alis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim yuvar As Double = stokbirim1fiyat
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvar, 2), 2)
                        Dim puandegerbirim1 As Double = DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value)
                        Dim pdeger As Double
                        pdeger = puandegerbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = pdeger
                    End If
                    ' The price is in Birim3 and the line is in Birim1, so both factors divide.
                    ' For example, 600 / 10 / 12 = 5.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        stokbirim1fiyat = (DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                        Dim yuvar As Double = stokbirim1fiyat
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvar, 2), 2)
                        Dim puandegerbirim1 As Double = ((DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                        Dim pdeger As Double
                        pdeger = puandegerbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = pdeger
                    End If
                    ' The price is in Birim3 and the line is in Birim2, so 600 / 10 = 60.
                    If fiyatbirimi <> DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value And DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value And fiyatbirimi = DataGridView4.Item("Birim3", 0).Value Then
                        stokbirim1fiyat = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value
                        Dim yuvar As Double = stokbirim1fiyat
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(yuvar, 2), 2)
                        Dim puandegerbirim1 As Double = (DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                        Dim pdeger As Double
                        pdeger = puandegerbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = pdeger
                    End If
                    ' Runs when the chosen unit is fiyatbirimi, whichever of Birim1 to Birim3. The
                    ' price is reset to the stock card's Alis_Fiyati1, overwriting any price typed
                    ' on the line, and points become Birim_Puan times Miktar.
                    If fiyatbirimi = DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value Then
                        DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value
                        Dim puandegerbirim1 As Double = DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                        Dim pdeger As Double
                        pdeger = puandegerbirim1 * DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value
                        DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = puandegerbirim1
                        DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = pdeger
                    End If
                End If
            End If
        Catch ex As Exception
            ' Cells written before the failing step keep their new values. For example,
            ' Birim_Fiyat is set before Birim_Puan or Miktar is read.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes two passes over the grid. The first rebuilds Tutar, NetTutar and Kdv_Tutari row by
    ''' row, and the second sums the rows and computes the extra tax and withholding per row.
    ''' </summary>
    Sub Satirtoplamlarial()
        ' indirimlitutar is reset here but not otherwise used in this routine.
        indirimlitutar = 0
        Dim i As Integer
        Dim toplam As Double
        Dim toplamkdv As Double
        Dim toplamvergi As Double
        Dim toplamtevkifat As Double
        Dim netvergi As Double
        Dim toplamindirim As Double
        Dim toplamPuan As Double
        Dim toplamPuanDegeri As Double
        Dim toplamM As Double
        ' _da is the index of the latest goods row, _gTutar is its Tutar, and _gIndirim is the
        ' discount already taken from it. They carry across iterations, so discount rows must
        ' follow their goods row.
        Dim _da As Integer
        Dim tutargenel As Double
        Dim _gIndirim As Double
        Dim _gTutar As Double
        Dim _indirim As Double

        For i = 0 To DataGridkalemler.RowCount - 1
            ' Rows with a DBNull Tutar and Promosyon rows keep their stored amounts, and the
            ' second pass still adds them.
            If Not IsDBNull(DataGridkalemler.Item("Tutar", i).Value) And DataGridkalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridkalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridkalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Tutar is Miktar × Birim_Fiyat rounded to 4 places; for Indirim rows it is
                    ' overwritten just below.
                    DataGridkalemler.Item("Tutar", i).Value = Math.Round(DataGridkalemler.Item("Miktar", i).Value * DataGridkalemler.Item("Birim_Fiyat", i).Value, 4)
                    Select Case CStr(DataGridkalemler.Item("Tur", i).Value)
                        Case "Indirim"
                            DataGridkalemler.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridkalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            _indirim = DataGridkalemler.Item("Indirim", i).Value
                            ' Each discount percent applies to what remains after earlier
                            ' discounts on the same goods row. For example, on 1000, 10% gives 100
                            ' (net 900), then 5% gives 45, for a total of 145 and a net of 855.
                            tutargenel = Math.Round(((_gTutar - _gIndirim) * _indirim / 100), 2)
                            _gIndirim = _gIndirim + tutargenel
                            DataGridkalemler.Item("Tutar", i).Value = tutargenel
                            ' The goods row's NetTutar and Kdv_Tutari are rewritten after every
                            ' discount row. A discount row placed before any goods row finds
                            ' _gTutar 0, gets Tutar 0 and sets row 0's NetTutar to 0.
                            DataGridkalemler.Item("NetTutar", _da).Value = Math.Round(_gTutar - _gIndirim, 4)
                            DataGridkalemler.Item("Kdv_Tutari", _da).Value = Math.Round(DataGridkalemler.Item("NetTutar", _da).Value * (DataGridkalemler.Item("Kdv", _da).Value / 100), 4)
                            toplamindirim = toplamindirim + tutargenel
                        Case Else
                            ' Any type other than Indirim, Masraf included, starts a new group and
                            ' resets the discount accumulators.
                            _gTutar = DataGridkalemler.Item("Tutar", i).Value
                            DataGridkalemler.Item("NetTutar", i).Value = Math.Round(DataGridkalemler.Item("Miktar", i).Value * DataGridkalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridkalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridkalemler.Item("NetTutar", i).Value * (DataGridkalemler.Item("Kdv", i).Value / 100), 4)
                            _da = i
                            tutargenel = 0
                            _gIndirim = 0
                            _indirim = 0
                    End Select
                End If

            End If
            ' Masraf rows are also counted in the general total below. This check sits outside the
            ' recompute block, so it adds whatever NetTutar the row holds.
            If Not IsDBNull(DataGridkalemler.Item("Tutar", i).Value) And DataGridkalemler.Item("Tur", i).Value = "Masraf" Then
                toplamM = toplamM + DataGridkalemler.Item("NetTutar", i).Value
            End If
        Next i
        Dim _vektifat As Double = 0
        ' Indirim rows' NetTutar and Kdv_Tutari are never written in the first pass, so whatever
        ' they already hold is added here.
        For y As Integer = 0 To DataGridkalemler.RowCount - 1
            toplamkdv = toplamkdv + DataGridkalemler.Item("Kdv_Tutari", y).Value
            toplam = toplam + DataGridkalemler.Item("NetTutar", y).Value
            toplamPuan = toplamPuan + DataGridkalemler.Item("Puan", y).Value
            toplamPuanDegeri = toplamPuanDegeri + DataGridkalemler.Item("Puan_Degeri", y).Value
            If DataGridkalemler.Item("Tur", y).Value <> "Indirim" Then
                ' For Vergi_Kodu 9015 the rate applies to the VAT, not the net amount. For
                ' example, Kdv_Tutari 180 at 50% withholds 90. The line's own extra tax is zeroed,
                ' and ComboBox6 is set to TEVKIFAT and is not reset here when no such row remains.
                If DataGridkalemler.Item("Vergi_Kodu", y).Value = "9015" Then
                    _vektifat = DataGridkalemler.Item("Kdv_Tutari", y).Value * DataGridkalemler.Item("Vergi_Orani", y).Value / 100
                    DataGridkalemler.Item("Vergi_Tutari", y).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ' Other codes take Vergi_Orani as a percent of NetTutar, so 1000 at 5% gives
                    ' 50.
                    netvergi = DataGridkalemler.Item("NetTutar", y).Value * DataGridkalemler.Item("Vergi_Orani", y).Value / 100
                    DataGridkalemler.Item("Vergi_Tutari", y).Value = netvergi
                    _vektifat = 0
                End If
                toplamtevkifat = toplamtevkifat + _vektifat
            End If
            ' Indirim rows skip the tax step, but their stored Vergi_Tutari is still added here.
            toplamvergi = toplamvergi + DataGridkalemler.Item("Vergi_Tutari", y).Value
        Next
        Dim netToplam As Double
        ' For example, 855 + 0 + 171 − 85.5 = 940.5. Withholding lowers the payable total.
        netToplam = (toplam + toplamvergi + (toplamkdv + (-toplamtevkifat)))
        ' All totals are rounded to 2 places and formatted by FormatNumber. Withholding is shown
        ' as a negative figure.
        TxtToplamKdv.Text = FormatNumber(Math.Round(toplamkdv, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(toplamindirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(toplamvergi, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(netToplam, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(toplam, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(toplamPuan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(toplamPuanDegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(toplamM, 2), 2)
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-toplamtevkifat, 2), 2)
    End Sub

#End Region

End Class
