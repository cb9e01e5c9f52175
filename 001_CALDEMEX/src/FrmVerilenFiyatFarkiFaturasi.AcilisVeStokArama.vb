' Sets up a price-difference invoice entry form and fills its item grid from stock lookups. On
' load it hides item columns missing from the user's saved field list and reads the branch's
' VAT-included or VAT-excluded setting into kdvstr. It also loads units and then currency symbols
' through the scratch grid DataGridView5. StokKoduAra and barkodkoduara both query stock into the
' scratch grid DataGridView4. On exactly one match they copy its fields into an item row, price it
' from the shared fiyatturu and kdvstr values, and store the price unit in fiyatbirimi. The
' barcode path also splits scale barcodes into product code and quantity, merges repeat scans into
' the existing row, and ends by calling Satirtoplamlarial.
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub FrmVerilenFiyatFarkiFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim filtrelenebilir As String
        ' FaturaAlanlari holds the comma-separated column names this user may see on this branch;
        ' when no row exists, the empty default leaves every column visible.
        strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", filtrelenebilir)

        ' cols receives every item grid column name so each one can be checked against the saved
        ' list below.
        cols.Items.Clear()
        Dim i As Integer
        For i = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next

        ' An empty field list yields a single empty entry; then no grid column is hidden.
        Dim lstir = Split(filtrelenebilir, ",", , CompareMethod.Text)

        For i = 0 To UBound(lstir)
            SecilenList.Items.Add(lstir(i))
        Next

        For Each itr As Object In cols.Items

            ' A column is hidden only when a list was saved and its name is not among the saved
            ' entries; the list box's Contains compares the names as stored, so spelling and case
            ' must match.
            If filtrelenebilir <> "" And SecilenList.Items.Contains(itr) = False Then
                KaldirilanList.Items.Add(itr)
                DataGridKalemler.Columns(itr.ToString).Visible = False

            End If
        Next
        ' Birim_Fiyat is hidden whatever the saved list says; the lookups below keep the net price
        ' there, while Birim_Fiyat2 holds the gross price.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' kdvstr decides, for every later stock lookup, whether VAT is added to prices; it
        ' defaults to "Dahil" when the branch has no setting.
        strdeger_al("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ST_Kdv_D_H", "Dahil", kdvstr)

        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        DtOdemeTarihi.Value = Now
        DtTasimaTarihi.Value = Now
        DtSiparisTarihi.Value = Now
        ' TextBox2 gets only the time part of the invoice date, as hours, minutes and seconds.
        TextBox2.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")
        Dim BS As New BindingSource
        Dim DS As New DataSet
        Dim strSQL As String
        strSQL = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@SirketKodu"
        Dim sqlc As New SqlClient.SqlCommand(strSQL, baglanti)
        sqlc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim sDA As New SqlClient.SqlDataAdapter(sqlc)
        sDA.Fill(DS, "TBLSTOKBarkod")
        BS.DataSource = DS.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = BS
        DataGridView5.Refresh()
        ' Units are copied out of DataGridView5 into the Birim column's list here because
        ' Dovizleri_Getir, called below, rebinds the same grid to currency rows.
        Birim.Items.Clear()
        For i = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5("Birim", i).Value)
        Next


        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85

        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Setting the index to -1 after binding leaves no salesperson chosen, where binding alone
        ' would select the first row.
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Binds the branch's currency symbols to DataGridView5, replacing the unit rows loaded on form
    ''' load, then copies each symbol into ComboBox1 in query order.
    ''' </summary>
    Sub Dovizleri_Getir()
        Dim BS As New BindingSource
        Dim DS As New DataSet
        Dim strSQL As String

        strSQL = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@SirketKodu"
        Dim sqlc As New SqlClient.SqlCommand(strSQL, baglanti)
        sqlc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim sDA As New SqlClient.SqlDataAdapter(sqlc)
        sDA.Fill(DS, "TBLilCARI")
        BS.DataSource = DS.Tables("TBLilCARI")
        DataGridView5.DataSource = BS
        DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        Dim i As Integer


        ComboBox1.Items.Clear()
        For i = 0 To BS.Count - 1
            ComboBox1.Items.Add(DataGridView5("Sembol", i).Value)
        Next

        ' Index 0 is selected only when the branch has a currency row; on an empty list it throws.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Looks up the stock code typed in the current item row; only when exactly one stock row
    ''' matches does it fill that row's barcode, name, unit, VAT, depot and prices, and with no
    ''' match the row is left unchanged.
    ''' </summary>
    Sub StokKoduAra()
        Dim BS As New BindingSource
        Dim DS As New DataSet
        Dim strSQL As String

        strSQL = "SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Alis_Fiyati2,Alis_Fiyati3,Alis_Fiyati4 ,Fiyat_Birimi  FROM TBLSTOK A WHERE Sirket_Kodu=@SirketKodu AND Stok_Kodu = @StokKodu"
        Dim sqlc As New SqlClient.SqlCommand(strSQL, baglanti)
        sqlc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        sqlc.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim sDA As New SqlClient.SqlDataAdapter(sqlc)
        sDA.Fill(DS, "TBLSTOKStokKodu")
        BS.DataSource = DS.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BS
        DataGridView4.Refresh()
        If DataGridView4.RowCount = 1 Then

            DataGridKalemler("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Barkod", 0).Value
            DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Adi", 0).Value

            DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Fiyat_Birimi", 0).Value
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Kdv_Oran1", 0).Value

            ' sbtdepoadi is read as code-dash-name; the loop runs once, taking the first part as
            ' depot code and the second as depot name, so "D1-Main" gives D1 and Main.
            Dim sbtdepo1 = Split(sbtdepoadi, "-", , CompareMethod.Text)
            Dim i As Integer
            For i = 0 To UBound(sbtdepo1)
                DataGridKalemler("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepo1(i)
                DataGridKalemler("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepo1(i + 1)
                Exit For
            Next


            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            Try
                Dim kdv_oran As Integer
                ' Under the excluded setting the rate is forced to 0, so both price columns end up
                ' equal to the chosen purchase price; otherwise the stock's first VAT rate is
                ' used.
                If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdv_oran = 0
                Else
                    kdv_oran = DataGridView4("Kdv_Oran1", 0).Value
                End If

                ' fiyatturu picks which of the four purchase prices is used; if it matches none of
                ' the four labels, Birim_Fiyat2 keeps whatever value the row already had.
                If fiyatturu = "1-1.Fiyat" Then
                    ' Gross price is the purchase price times (100 + rate) / 100; for example, 100
                    ' at rate 18 gives 118.
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati1", 0).Value * ((100 + kdv_oran) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati2", 0).Value * ((100 + kdv_oran) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati3", 0).Value * ((100 + kdv_oran) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati4", 0).Value * ((100 + kdv_oran) * 0.01)
                End If
                ' The net price is recovered by dividing the gross by the same factor, so 118 at
                ' rate 18 returns 100, and with rate 0 both columns hold the same number.
                DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdv_oran) / 100)

            Catch ex As ArgumentOutOfRangeException
            End Try

            ' fiyatbirimi is a form-level value overwritten by each successful lookup, so it
            ' reflects the last stock found rather than any particular row.
            fiyatbirimi = DataGridView4("Fiyat_Birimi", 0).Value

            ' Both tax columns are reset to 0 on every row filled from a lookup.
            DataGridKalemler("Vergi_Orani", (DataGridKalemler.CurrentCell.RowIndex)).Value = 0
            DataGridKalemler("Vergi_Tutari", (DataGridKalemler.CurrentCell.RowIndex)).Value = 0

        End If

    End Sub
    Sub barkodkoduara(ByVal barkod As String)

        Dim katsayi As Double
        Dim barkodduzenleme, aciklama As String
        Dim bolen As Integer
        ' The first two barcode characters select a tblbrkdayr row giving a divisor (0 when no row
        ' exists) and a description that decides how the rest of the barcode is read.
        anadeger_al("Select bolen from tblbrkdayr where Barkod_Oneki='" & Replace(Strings.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Bolen", 0, bolen)
        strdeger_al("Select Aciklama from tblbrkdayr where Barkod_Oneki='" & Replace(Strings.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Aciklama", "", aciklama)

        ' For a weight barcode, characters 3 to 7 are the product code and characters 8 to 12 are
        ' the amount divided by the divisor: 2712345001500 with divisor 1000 gives code 12345 and
        ' quantity 1.5.
        If aciklama = "Gramaj" Then
            barkodduzenleme = Mid(barkod, 3, 5)
            katsayi = CDbl(Mid(barkod, 8, 5)) / bolen
        End If

        ' A count barcode splits the same way but multiplies the amount by the divisor, so 00003
        ' with divisor 6 gives quantity 18.
        If aciklama = "Adet" Then
            barkodduzenleme = Mid(barkod, 3, 5)
            katsayi = CDbl(Mid(barkod, 8, 5)) * bolen
        End If
        ' With no prefix row the whole barcode is the product code and the quantity comes from
        ' TextBox63; any other description leaves the code Nothing, so the query searches for an
        ' empty barcode and the quantity stays 0.
        If aciklama = "" Then
            barkodduzenleme = barkod
            katsayi = CDbl(Me.TextBox63.Text)

        End If
        Dim BS As New BindingSource
        Dim DS As New DataSet
        Dim strSQL As String

        strSQL = " Select  *  FROM  TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @SirketKodu) "


        Dim sqlc As New SqlClient.SqlCommand(strSQL, baglanti)
        sqlc.Parameters.AddWithValue("@Barkod", If(barkodduzenleme, ""))
        sqlc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim sDA As New SqlClient.SqlDataAdapter(sqlc)
        sDA.Fill(DS, "TBLSTOKBarkod")
        BS.DataSource = DS.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = BS
        DataGridView4.Refresh()

        ' Zero matches add nothing but still reach Satirtoplamlarial; several matches only show a
        ' message.
        Select Case DataGridView4.RowCount

            Case 1
                ' A barcode already on the grid, compared after trimming, gets the new quantity
                ' added to its Miktar instead of a new row, and GoTo d skips the new-row code.
                For Each row1 As DataGridViewRow In DataGridKalemler.Rows
                    If Trim(row1.Cells("Barkod_Kodu").Value) = Trim(barkodduzenleme) Then
                        row1.Cells("Miktar").Value = row1.Cells("Miktar").Value + katsayi
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        GoTo d
                    End If
                Next


                ' New items go at the top, and the current cell moves there so every
                ' CurrentCell.RowIndex write below targets this new row.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = barkodduzenleme

                DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Kodu", 0).Value
                DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Adi", 0).Value
                DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Kdv_Oran1", 0).Value
                DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Turu", 0).Value
                DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = katsayi
                ' The depot comes from TextBox26 and TextBox64 here, while StokKoduAra takes it
                ' from sbtdepoadi.
                DataGridKalemler("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text
                ' The stock's price unit fills Birim only when the row has no unit yet.
                If DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Fiyat_Birimi", 0).Value

                DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                Try
                    Dim kdv_oran As Integer
                    If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdv_oran = 0
                    Else
                        kdv_oran = DataGridView4("Kdv_Oran1", 0).Value
                    End If

                    ' Pricing repeats StokKoduAra: the chosen purchase price times the VAT factor
                    ' gives Birim_Fiyat2, and dividing back gives Birim_Fiyat.
                    If fiyatturu = "1-1.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati1", 0).Value * ((100 + kdv_oran) * 0.01)
                    End If
                    If fiyatturu = "2-2.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati2", 0).Value * ((100 + kdv_oran) * 0.01)
                    End If
                    If fiyatturu = "3-3.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati3", 0).Value * ((100 + kdv_oran) * 0.01)
                    End If
                    If fiyatturu = "4-4.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Alis_Fiyati4", 0).Value * ((100 + kdv_oran) * 0.01)
                    End If
                    DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdv_oran) / 100)

                Catch ex As ArgumentOutOfRangeException


                End Try

                fiyatbirimi = DataGridView4("Fiyat_Birimi", 0).Value

                DataGridKalemler("Vergi_Orani", (DataGridKalemler.CurrentCell.RowIndex)).Value = 0
                DataGridKalemler("Vergi_Tutari", (DataGridKalemler.CurrentCell.RowIndex)).Value = 0
                ' The quantity box returns to 1 and TextBox62's text is selected and focused, so
                ' the next scan overwrites it.
                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()

            Case Is > 1


                MsgBox("Birden Fazla Urun Bulundu")
        End Select

' Label d is reached on every path, including a merged scan or no match, so Satirtoplamlarial runs
' after each barcode.
d:      Satirtoplamlarial()

    End Sub
    ''' <summary>
    ''' The focus handlers colour the box and its label; nothing in these handlers restores the
    ''' colours when focus leaves.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        Me.txtcarikod.BackColor = Color.LightYellow
        Me.Label8.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        Me.txtcariadi.BackColor = Color.LightYellow
        Me.Label7.ForeColor = Color.Blue
    End Sub
End Class
