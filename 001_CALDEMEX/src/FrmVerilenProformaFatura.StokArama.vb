' Looks up stock items for the line-item grid DataGridKalemler and computes per-line
' special-consumption-tax amounts. StokKoduAra and barkodkoduara each query TBLSTOK for the
' current company code, bind the result to the helper grid DataGridView4 and then copy its row 0
' into a line-item row. They compute prices from the form-level fields kdvstr and fiyatturu and
' set the shared field fiyatbirimi. OtvHesapla also reads row 0 of DataGridView4, so it relies on
' a lookup having filled that grid first. All writes except the existing-barcode case go to the
' row that holds DataGridKalemler.CurrentCell.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Tulpep.NotificationWindow

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the current line's Otv, Otv_Tipi and Otv_Tutari from row 0 of DataGridView4. Any
    ''' exception is caught and ignored, so the row keeps whatever was written before the failure.
    ''' </summary>
    Sub OtvHesapla()
        Try
            If DataGridView4("Otv", 0).Value = "2-Satıs" Then
                DataGridKalemler("Otv_Tipi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Otv_Tip", 0).Value
                ' For a rate, the tax is applied after the line discount. Example: Tutar 200 with
                ' Indirim 10 gives 180, and an Otv of 5 then gives an Otv_Tutari of 9.
                If DataGridKalemler("Otv_Tipi", DataGridKalemler.CurrentCell.RowIndex).Value = "Oran" Then
                    Dim indirimliTutar As Double
                    indirimliTutar = DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value - ((DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)
                    DataGridKalemler("Otv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Otv_Deger", 0).Value
                    DataGridKalemler("Otv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber((indirimliTutar * DataGridKalemler("Otv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)
                End If
                ' For a fixed amount, Otv and Otv_Tutari both hold the same value, formatted to
                ' two decimals.
                If DataGridKalemler("Otv_Tipi", DataGridKalemler.CurrentCell.RowIndex).Value = "Tutar" Then
                    DataGridKalemler("Otv", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridView4("Otv_Deger", 0).Value, 2)
                    DataGridKalemler("Otv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Otv", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
                End If
            Else
                ' When the stock has no sales-type Otv, the line's tax fields are reset.
                DataGridKalemler("Otv", DataGridKalemler.CurrentCell.RowIndex).Value = "0"
                DataGridKalemler("Otv_Tipi", DataGridKalemler.CurrentCell.RowIndex).Value = ""
                DataGridKalemler("Otv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the current line from the stock whose Stok_Kodu was typed into that line. Nothing is
    ''' copied unless the lookup grid shows exactly one row.
    ''' </summary>
    Sub StokKoduAra()
        Dim bs As New BindingSource
        Dim ds6 As New DataSet
        Dim str As String
        str = "SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi " _
         & "FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim komut6 As New SqlCommand(str, baglanti)
        komut6.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Appending "" turns an empty cell (Nothing) into an empty string, so the parameter always
        ' gets a value.
        komut6.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "")
        Dim da6 As New SqlDataAdapter(komut6)
        da6.Fill(ds6, "TBLSTOKStokKodu")
        bs.DataSource = ds6.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = bs
        DataGridView4.Refresh()
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Barkod", 0).Value
            DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Adi", 0).Value
            DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Fiyat_Birimi", 0).Value
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Kdv_Oran1", 0).Value
            Dim sbtdepobol As Object
            ' sbtdepoadi is expected in the form code-name. The loop exits after its first pass,
            ' so only parts 0 and 1 are used: part 0 becomes Depo_Kodu and part 1 becomes
            ' Depo_Adi.
            sbtdepobol = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            Dim sbtdepobolleniskadar As Integer
            For sbtdepobolleniskadar = 0 To UBound(sbtdepobol)
                DataGridKalemler("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepobol(sbtdepobolleniskadar)
                DataGridKalemler("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepobol(sbtdepobolleniskadar + 1)
                Exit For
            Next sbtdepobolleniskadar
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            Try
                Dim kdvcarpaniki As Integer
                ' With "Hariç" the multiplier is 0, so Birim_Fiyat2 equals the list price.
                ' Otherwise the VAT rate is added. The rate is held in an Integer, so a fractional
                ' rate is rounded.
                If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdvcarpaniki = 0
                Else
                    kdvcarpaniki = DataGridView4("Kdv_Oran1", 0).Value
                End If
                ' fiyatturu picks which of the four sale prices is used. If it matches none of
                ' them, Birim_Fiyat2 keeps its previous value.
                If fiyatturu = "1-1.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati1", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati2", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati3", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati4", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                End If
                ' This backs VAT out of Birim_Fiyat2 with the same multiplier, so Birim_Fiyat
                ' returns to the net list price. Example: price 100 at rate 18 gives Birim_Fiyat2
                ' 118 and Birim_Fiyat 100.
                DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvcarpaniki) / 100)
            Catch ex As ArgumentOutOfRangeException
                'hatayi önle ama işlem yapma
            End Try
            ' The shared field fiyatbirimi is left with this stock's price unit for later use by
            ' the form.
            fiyatbirimi = DataGridView4("Fiyat_Birimi", 0).Value
            DataGridKalemler("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

    End Sub
    ''' <summary>
    ''' Resolves a scanned barcode to a stock item. It either adds the quantity to an existing line
    ''' with the same barcode or inserts a new line at the top.
    ''' </summary>
    Sub barkodkoduara(ByVal barkod As String)
        Dim anadeger As Double
        Dim bolnecek As Integer
        Dim Aciklama2 As String = ""
        bolnecek = 0
        Dim dtBarkodAyar As New DataTable
        Dim komutAyar As New SqlCommand("Select Bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        ' The first two characters select a barcode setting for this company. Bolen is a divisor
        ' or multiplier, and Aciklama tells how to read the remaining digits.
        komutAyar.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
        komutAyar.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim daAyar As New SqlDataAdapter(komutAyar)
        daAyar.Fill(dtBarkodAyar)
        If dtBarkodAyar.Rows.Count > 0 Then
            If Not IsDBNull(dtBarkodAyar.Rows(0)("Bolen")) Then
                bolnecek = dtBarkodAyar.Rows(0)("Bolen")
            End If
            If Not IsDBNull(dtBarkodAyar.Rows(0)("Aciklama")) Then
                Aciklama2 = dtBarkodAyar.Rows(0)("Aciklama")
            End If
        End If
        Dim gercekbarkod As String
        ' Weighed barcodes carry the item code in characters 3 to 7 and the weight in characters 8
        ' to 12. Example: "2700123004500" gives item code "123", since CInt drops the leading
        ' zeros, and a weight of 450 / Bolen, which is 0.45 when Bolen is 1000.
        If Aciklama2 = "Gramaj" Then
            gercekbarkod = CInt(Mid(barkod, 3, 5))
            anadeger = Mid(barkod, 8, 5) / bolnecek
        End If
        If Aciklama2 = "Adet" Then
            gercekbarkod = CInt(Mid(barkod, 3, 5))
            anadeger = Mid(barkod, 8, 5) * bolnecek
        End If
        ' With no setting, the whole barcode is the item code and the quantity comes from
        ' TextBox63. Any other Aciklama value leaves gercekbarkod as Nothing and the quantity as
        ' 0.
        If Aciklama2 = "" Then
            gercekbarkod = barkod
            anadeger = TextBox63.Text
        End If

        Dim bs As New BindingSource
        Dim ds6 As New DataSet
        Dim str As String
        str = " Select *  FROM  TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim komut6 As New SqlCommand(str, baglanti)
        ' If() replaces Nothing with "", so the query still runs and simply finds no rows.
        komut6.Parameters.AddWithValue("@Barkod", If(gercekbarkod, ""))
        komut6.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da6 As New SqlDataAdapter(komut6)
        da6.Fill(ds6, "TBLSTOKBarkod")
        bs.DataSource = ds6.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = bs
        DataGridView4.Refresh()
        Select Case DataGridView4.RowCount
            Case 1
                ' An existing line is matched by trimmed barcode text. Exit Select skips the
                ' insertion below, so a repeated scan increases Miktar instead of adding a
                ' duplicate line.
                For Each Satir As DataGridViewRow In DataGridKalemler.Rows
                    If Trim(Satir.Cells("Barkod_Kodu").Value) = Trim(gercekbarkod) Then
                        Satir.Cells("Miktar").Value = Satir.Cells("Miktar").Value + anadeger
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next
                ' Moving CurrentCell to the new top row is what makes every following
                ' CurrentCell-based write land on that row.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = gercekbarkod
                DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Kodu", 0).Value
                DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Adi", 0).Value
                DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Kdv_Oran1", 0).Value
                DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Stok_Turu", 0).Value
                DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = (anadeger)
                ' The warehouse here comes from TextBox26 and TextBox64, not from sbtdepoadi as in
                ' StokKoduAra.
                DataGridKalemler("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text
                ' Birim is filled from the stock record only when the line has none yet.
                If DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Fiyat_Birimi", 0).Value
                End If
                DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

                ' Same VAT and price-level calculation as in StokKoduAra.
                Try
                    Dim kdvcarpaniki As Integer
                    If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdvcarpaniki = 0
                    Else
                        kdvcarpaniki = DataGridView4("Kdv_Oran1", 0).Value
                    End If
                    If fiyatturu = "1-1.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati1", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                    End If
                    If fiyatturu = "2-2.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati2", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                    End If
                    If fiyatturu = "3-3.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati3", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                    End If
                    If fiyatturu = "4-4.Fiyat" Then
                        DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4("Satis_Fiyati4", 0).Value * ((100 + kdvcarpaniki) * 0.01)
                    End If
                    DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvcarpaniki) / 100)
                Catch ex As ArgumentOutOfRangeException
                    'hatayi önle ama işlem yapma
                End Try
                fiyatbirimi = DataGridView4("Fiyat_Birimi", 0).Value
                DataGridKalemler("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0


                ' Resets the quantity box to 1 and selects the barcode box text, ready for the
                ' next scan.
                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
                Exit Select
            ' Zero matching rows falls through both cases silently.
            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")

        End Select
        ' Runs after every outcome, including the Exit Select paths, once the lines have changed.
        Satirtoplamlarial()

    End Sub

    ''' <summary>
    ''' Inserts one blank row above the current row, so the current row moves down by one.
    ''' </summary>
    Private Sub SatırEkleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatırEkleToolStripMenuItem.Click
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    ''' <summary>
    ''' Highlights the customer-code box and its label while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub

End Class
