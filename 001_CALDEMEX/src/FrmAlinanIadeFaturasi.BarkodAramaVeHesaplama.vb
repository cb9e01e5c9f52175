' Turns a scanned barcode into a line on the return invoice's item grid, and reprices a line when
' its unit is changed. barkodkoduara looks up the barcode's first two characters in tblbrkdayr to
' decide whether the code carries a weight or a count. It then finds the stock record and either
' adds the quantity to a matching line or inserts a new priced line at the top, and always ends by
' calling Satirtoplamlarial. BirimHesapla re-reads the current line's stock record and rescales
' its price and points between Birim1, Birim2 and Birim3. Both methods use the form's baglanti
' connection and the company code in FrmGiris.txtsubekodu, and both load the stock row into
' DataGridView4 and read it back from row 0.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Example: with a tblbrkdayr row marked Gramaj with Bolen 1000, barcode 2100123001500 gives
    ''' prefix 21, id2 "123" (CInt drops the leading zeros) and quantity 00150 / 1000 = 0.15. If the
    ''' row is marked Adet with Bolen 1, the quantity is 150.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim miktar1 As Double
        Dim BARKODONEK As String
        Dim id2 As String
        Dim bolen As Integer
        ' Bolen stays 0 when no prefix row is found or its Bolen is null.
        bolen = 0
        BARKODONEK = ""
        ' Left returns the whole string when the barcode is shorter than two characters. Prefix
        ' rows are matched per company code.
        Dim onekKomut As New SqlClient.SqlCommand("Select Bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        onekKomut.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
        onekKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim onekTablo As New DataTable()
        Dim onekAdapter As New SqlClient.SqlDataAdapter(onekKomut)
        onekAdapter.Fill(onekTablo)
        If onekTablo.Rows.Count > 0 Then
            If Not IsDBNull(onekTablo.Rows(0)("Bolen")) Then
                bolen = Convert.ToInt32(onekTablo.Rows(0)("Bolen"))
            End If
            If Not IsDBNull(onekTablo.Rows(0)("Aciklama")) Then
                BARKODONEK = Convert.ToString(onekTablo.Rows(0)("Aciklama"))
            End If
        End If

        ' Only the exact texts Gramaj, Adet and the empty string are handled. Any other Aciklama
        ' leaves id2 Nothing, so the stock query below searches for an empty barcode.
        If BARKODONEK = "Gramaj" Then
            id2 = CInt(Mid(barkod, 3, 5))
            miktar1 = Mid(barkod, 8, 5) / bolen
        End If
        If BARKODONEK = "Adet" Then
            id2 = CInt(Mid(barkod, 3, 5))
            miktar1 = Mid(barkod, 8, 5) * bolen
        End If
        ' Without a prefix row the whole barcode is the stock barcode, and the quantity comes from
        ' TextBox63. Every successful scan resets TextBox63 to 1.
        If BARKODONEK = "" Then
            id2 = barkod
            miktar1 = TextBox63.Text
        End If
        Dim bindingsource11 As New BindingSource()
        Dim dataset11 As New DataSet()
        Dim sorgu As String
        sorgu = " Select *  FROM  TBLSTOK  WHERE     (Barkod = @Barkod) AND (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) "
        Dim command As New SqlClient.SqlCommand(sorgu, baglanti)
        ' If() passes an empty string when id2 was never set.
        command.Parameters.AddWithValue("@Barkod", If(id2, ""))
        command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adapter As New SqlClient.SqlDataAdapter(command)
        ' The matching stock row is bound to DataGridView4, and the code below reads item data
        ' from its row 0. BirimHesapla later replaces this binding with its own query.
        adapter.Fill(dataset11, "TBLSTOKBarkod")
        bindingsource11.DataSource = dataset11.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = bindingsource11
        DataGridView4.Refresh()
        ' Exactly one match adds or merges an item, and more than one shows a message. No match
        ' changes nothing before the totals are recalculated.
        Dim counts As Integer = DataGridView4.RowCount
        If counts = 1 Then
            ' Repeated scans are merged into the line with the same trimmed barcode by adding to
            ' its Miktar. The GoTo skips the insert but still reaches the totals call.
            For Each row As DataGridViewRow In DataGridKalemler.Rows

                If Trim(row.Cells("Barkod_Kodu").Value) = Trim(id2) Then
                    row.Cells("Miktar").Value = row.Cells("Miktar").Value + (miktar1)
                    TextBox63.Text = 1
                    TextBox62.SelectionStart = 0
                    TextBox62.SelectionLength = 100
                    TextBox62.Focus()
                    GoTo bitti

                End If
            Next
            ' The new line goes in at index 0 and becomes the current cell, so every Item(...,
            ' CurrentCell.RowIndex) write below targets it.
            DataGridKalemler.Rows.Insert(0, 1)
            DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = (id2)
            DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = miktar1
            ' In VB a Nothing cell compares equal to "", so a freshly inserted row receives the
            ' stock's Fiyat_Birimi. A unit already present is kept.
            If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            End If
            ' kdvstr is a form-level value. When it is Hariç, the VAT rate used below is 0.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = (kdvstr)


            ' Only ArgumentOutOfRangeException is swallowed here, which leaves the price cells as
            ' they are. Any other exception leaves the method.
            Try
                Dim kdvstr1 As Integer
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdvstr1 = 0
                Else
                    kdvstr1 = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If
                ' For example, price 100 at rate 18 gives Birim_Fiyat2 118.
                If fiyatturu = "1-1.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdvstr1) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdvstr1) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdvstr1) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdvstr1) * 0.01)
                End If
                ' Dividing by the same factor brings Birim_Fiyat back to the list price, so 118 /
                ' 1.18 = 100. With Hariç the factor is 1, so both cells hold the list price.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvstr1) / 100)

            Catch ex As ArgumentOutOfRangeException
            End Try

            ' This is form-wide. It holds the price unit of the most recently inserted item.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

            ' Each scanned line starts with zero extra tax rate and amount.
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            ' Resetting the multiplier to 1 and selecting TextBox62's text lets the next scan
            ' replace the previous one.
            TextBox63.Text = 1
            TextBox62.SelectionStart = 0
            TextBox62.SelectionLength = 100
            TextBox62.Focus()
        ElseIf counts > 1 Then
            MsgBox("Birden Fazla Urun Bulundu")
        End If
bitti:
        ' Reached on every path: merge, insert, several matches or no match.
        Satirtoplamlarial()
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row above the current row, so a grid with a current cell is required.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub TextBox6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarikod.GotFocus
        ' Together with the handler below, this highlights the focused account field and its
        ' label.
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Works only on the current row of DataGridKalemler. One Birim2 holds Birim2_Miktar of Birim1,
    ''' and one Birim3 holds Birim3_Miktar of Birim2. Example: with list price 2 per Birim1,
    ''' Birim2_Miktar 12 and Birim3_Miktar 10, Birim2 costs 24 and Birim3 costs 240. Only
    ''' Satis_Fiyati1 is used, whatever price list barkodkoduara used.
    ''' </summary>
    Public Sub BirimHesapla()
        Dim bindingsource As New BindingSource()
        Dim dataset As New DataSet()
        Dim sorgu2 As String = "SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Dim command As New SqlClient.SqlCommand(sorgu2, baglanti)
        command.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adapter As New SqlClient.SqlDataAdapter(command)
        ' The current line's stock record is loaded into DataGridView4 by Stok_Kodu, replacing any
        ' row bound there before.
        adapter.Fill(dataset, "Ad_dsstara")
        bindingsource.DataSource = dataset.Tables("Ad_dsstara")
        DataGridView4.DataSource = bindingsource
        DataGridView4.Refresh()
        Try
            Dim fiyathesap As Double
            Dim puanhesap As Double
            fiyathesap = 0
            puanhesap = 0
            ' Prices are recalculated only when the edit is in the Birim column, and only when the
            ' grid reports more than one row.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim").Index Then
                If DataGridKalemler.RowCount - 1 > 0 Then
                    ' This local variable hides the form-level fiyatbirimi. Here it is the stock's
                    ' own price unit, the unit in which Satis_Fiyati1 is quoted.
                    Dim fiyatbirimi As Object = DataGridView4.Item("Fiyat_Birimi", 0).Value
                    ' Each branch pairs the list unit with the chosen unit. Because And evaluates
                    ' all three comparisons, every cell involved must be comparable. If two unit
                    ' names are equal, several branches can match, and the last one to run wins.
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim1", 0).Value) Then
                        ' With list price 2 per Birim1 and Birim2_Miktar 12, one Birim2 costs 24.
                        fiyathesap = (DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Satis_Fiyati1", 0).Value)
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = (fiyathesap)
                        Dim puanhesap1, puanhesap2 As Double
                        ' Points scale by the same factor and by Miktar. With Birim_Puan 1, factor
                        ' 12 and Miktar 3, Puan is 36, and with Birim_Deger 0.5, Puan_Degeri is
                        ' 18.
                        puanhesap1 = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim1", 0).Value) Then
                        ' From Birim1 to Birim3 both factors apply: 10 * 12 * 2 = 240.
                        fiyathesap = (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridView4.Item("Satis_Fiyati1", 0).Value
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = (fiyathesap)
                        Dim puanhesap1, puanhesap2 As Double
                        puanhesap1 = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridView4.Item("Birim2_Miktar", 0).Value)) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim2", 0).Value) Then
                        ' From Birim2 to Birim1: 24 / 12 = 2. From this branch on, the price is
                        ' rounded to two places and stored as formatted text, while the two
                        ' branches above store the raw number.
                        fiyathesap = (DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim val4 As Double = fiyathesap
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(val4, 2), 2)
                        Dim puanhesap1, puanhesap2 As Double
                        puanhesap1 = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim3", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim2", 0).Value) Then
                        ' From Birim2 to Birim3: 24 * 10 = 240.
                        fiyathesap = (DataGridView4.Item("Satis_Fiyati1", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value)
                        Dim val3 As Double = fiyathesap
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(val3, 2), 2)
                        Dim puanhesap1, puanhesap2 As Double
                        puanhesap1 = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * (DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim1", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim3", 0).Value) Then
                        ' From Birim3 to Birim1 both factors divide: 240 / 10 / 12 = 2.00.
                        fiyathesap = ((DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value)
                        Dim val2 As Double = fiyathesap
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(val2, 2), 2)
                        Dim puanhesap1, puanhesap2 As Double
                        puanhesap1 = ((DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    If (fiyatbirimi <> DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) And (DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim2", 0).Value) And (fiyatbirimi = DataGridView4.Item("Birim3", 0).Value) Then
                        ' From Birim3 to Birim2: 240 / 10 = 24.00.
                        fiyathesap = (DataGridView4.Item("Satis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value)
                        Dim val1 As Double = fiyathesap
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(val1, 2), 2)
                        Dim puanhesap1, puanhesap2 As Double
                        puanhesap1 = ((DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value / DataGridView4.Item("Birim3_Miktar", 0).Value)) * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                    ' When the unit is back to fiyatbirimi, whichever of Birim1 to Birim3, the
                    ' list price is restored unchanged. If no branch matches, the line keeps its
                    ' current price and points.
                    If (fiyatbirimi = DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value) Then
                        DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                        Dim puanhesap1, puanhesap2 As Double
                        ' Points go back to Birim_Puan times Miktar, with no unit factor.
                        puanhesap1 = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                        puanhesap2 = puanhesap1 * DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value
                        DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap1)
                        DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (puanhesap2)
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failure in any conversion, such as a cell value that cannot take part in
            ' arithmetic, is shown as a message. Cells written before the failure keep their new
            ' values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
