' Drives the line-item grid of the issued proforma invoice form and prints that invoice through
' FastReport layouts. Grid events normalise the current row's cells, open the stock or tax picker
' for empty key cells, number the row headers and refresh the movement view; row and invoice
' figures come from the class helpers BirimHesapla and Satirtoplamlarial. Dizayn_Ac lists the
' company's invoice layouts. The preview and design buttons pass the focused layout name to
' Fatura_Hazırla, which queries the shared connection baglanti and feeds the tables to report1.
' Every handler finds its row through CurrentCell, so a current cell must exist when they run.
Imports System.Data.SqlClient
Imports FastReport
Imports Tulpep.NotificationWindow

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the current cell's row, not on e.RowIndex. It resets discount rows first, then
    ''' fills the VAT mode, derives Birim_Fiyat from Birim_Fiyat2, fills blank cells, recomputes,
    ''' and last of all checks the unit against the stock table.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        ' Stays 0 unless the count query returns a row, so an empty result is treated as an
        ' invalid unit.
        Dim KayitSayisi As Integer

        ' A discount row carries no quantity, price, VAT or points of its own. The Indirim cell is
        ' unlocked and every money cell is reset. Kdv_D_H is cleared here and refilled from kdvstr
        ' below, so the price step turns the zeroed Birim_Fiyat2 into 0 in either branch.
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows.Item(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            ' Every column becomes NotSortable, so clicking a header no longer reorders the rows.
            ' Nothing in this file turns sorting back on.
            For i = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Else
            DataGridKalemler.Rows.Item(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' This runs before the price is derived below, so a row whose VAT mode is still blank
        ' is converted according to the default from kdvstr.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            ' A VB = Nothing test on a cell value is also true for an empty string, and for 0 on
            ' numeric values. Blank text therefore gets the default here and in the checks below.
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If

        ' Dahil means the entered price includes VAT. For example, Birim_Fiyat2 = 118 and Kdv = 18
        ' give 118 / (118 / 100) = 100.0000.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round((DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)), 4)
        Else
            ' Any other mode takes the entered price as net and only rounds it to four places, for
            ' example 12.34567 becomes 12.3457.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' FormatNumber stores text with four decimals and the culture's digit grouping, for
            ' example 1234.5 becomes "1,234.5000" under en-US settings. Later arithmetic on this
            ' cell relies on implicit conversion back from that text.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If


        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            ' The VAT amount is kept as text with two decimals, for example 18.456 becomes
            ' "18.46".
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If

        ' Runs only after quantity, price, VAT rate, VAT amount and amount have been filled, so
        ' the helpers never see those cells blank on this row.
        BirimHesapla()
        Satirtoplamlarial()

        ' A Nothing cell compared with <> "" gives False, so an empty unit, name or code skips the
        ' check entirely.
        If DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                ' Counts stock records that have this name, code and price unit for the logged-in
                ' company code. A count of 0 means the chosen unit is not defined for this
                ' product.
                Dim sqlcBirim As New SqlCommand("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi=@Stok_Adi AND Stok_Kodu=@Stok_Kodu AND  Fiyat_Birimi=@Fiyat_Birimi AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                sqlcBirim.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                sqlcBirim.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                sqlcBirim.Parameters.AddWithValue("@Fiyat_Birimi", Convert.ToString(DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value))
                sqlcBirim.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim daBirim As New SqlDataAdapter(sqlcBirim)
                Dim dtBirim As New DataTable
                daBirim.Fill(dtBirim)
                If dtBirim.Rows.Count > 0 Then
                    KayitSayisi = CInt(dtBirim.Rows(0)("Sayi"))
                End If

                ' The warning is only informational: the unit cell keeps the rejected value and
                ' the row's totals have already been recomputed.
                If KayitSayisi < 1 Then
                    Dim SelectedRowIndex As Integer = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath() & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + vbMsgBoxHelp, "© Cyletix Yazılım")

                Else
                End If

            Else
            End If

        Else
        End If

    End Sub

    ''' <summary>
    ''' Entering any cell gives a row with no type the default Malzeme. Then, depending on which
    ''' cell was entered, the tax picker or the stock picker may open.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If

        ' The tax list opens only for a row that already has code, name and type, and only when
        ' the cell entered is an empty Vergi_Kodu.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    ' Before the tax list is shown, its TextBox1 receives the caller label
                    ' "Verilen Proforma Fatura".
                    FrmVergiListesi.TextBox1.Text = "Verilen Proforma Fatura"
                    FrmVergiListesi.Show()
                End If
            End If

        End If

        ' Because the first step fills Tur, the non-blank Tur test here holds for every row. In
        ' practice the branch depends on code and name both being blank.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                ' The stock list opens automatically only when the cursor lands on Stok_Kodu of an
                ' empty, non-discount row. Its search box is then selected so typing replaces the
                ' old text.
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then


                    FrmStokListesi.TextBox6.Text = "Verilen Proforma Fatura"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills blank cells of the row being left with zero defaults, as CellEndEdit does, but without
    ''' re-deriving the price from Birim_Fiyat2. It also defaults Indirim to 0, then refreshes the
    ''' totals.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave

        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then
        End If

        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' The price is reformatted on every leave. A value that is already formatted text
            ' passes through FormatNumber again and keeps four decimals.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If

        If DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' Totals are recomputed even when no cell changed, so merely moving the cursor keeps them
        ' current.
        Satirtoplamlarial()

    End Sub

    ''' <summary>
    ''' Unlike CellEnter, a double-click opens the stock list even when Stok_Kodu already has a
    ''' value. That lets the user replace the product on any non-discount row.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then


                ' Temizle clears the list first and MdiParent places it in the same MDI container
                ' as this form, before it is shown.
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Verilen Proforma Fatura"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers into the row header (ColumnIndex -1). The last grid row is
    ''' skipped, so with 5 rows the headers read 1 to 4 and the final row stays blank.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting

        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < (DataGridKalemler.Rows.Count - 1)) Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridKalemler.Font)

            ' Adjust the starting location depending on your padding and
            ' alignment preference.
            Dim location As PointF = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            ' The default header is painted first and the number is drawn over it. Handled = True
            ' then stops the grid from painting the header again and hiding the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridKalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click or an arrow-key release reloads the movement view for the row now current.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub

    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub

    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub

    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Unlike the item grid, this test has no -1 on Rows.Count, so every row of DataGridView12
        ' gets a number, the last one included.
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count) Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridView12.Font)

            ' Adjust the starting location depending on your padding and
            ' alignment preference.
            Dim location As PointF = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridView12.Font, Brushes.Black, location)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The radio button is set and the first tab selected before Hareketleri_Goster runs, so the
    ''' refresh sees the new choice. The stock menu item below follows the same order with
    ''' RadioButton1.
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        Try
            ' If the call fails, for example because no layout item is focused, the list is given
            ' focus and the call is tried once more. A second failure is shown to the user.
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
        Catch ex As Exception

            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                ' Only the retry's error is shown; the first exception is discarded.
                MessageBox.Show(ex2.Message)
            End Try

        End Try

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Fatura_YAZDIR()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            ' Same two-try sequence as the preview button, but passes "design" so the layout opens
            ' in the designer instead of the preview.
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Hides the layout chooser that Dizayn_Ac shows.
        GroupBox13.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the layouts whose module is Fatura for the logged-in company into DataGridView10. It
    ''' copies their names into ListView1 and shows GroupBox13 centred on the form.
    ''' </summary>
    Public Sub Dizayn_Ac()

        Dim dss As New DataSet()
        Dim dgws As New BindingSource
        Dim SQLQuery10 = "SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Fatura' AND Sirket_Kodu=@Sirket_Kodu"
        Dim sqlc10 As New SqlCommand(SQLQuery10, baglanti)
        sqlc10.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da10 As New SqlDataAdapter(sqlc10)
        da10.Fill(dss, "dizayn")
        dgws.DataSource = dss.Tables("dizayn")
        DataGridView10.DataSource = dgws
        DataGridView10.Refresh()
        ListView1.Items.Clear()

        ' Names are read back from the grid cells rather than the table, so row i of the grid must
        ' match row i of the binding source. Each item uses image index 0.
        For i As Integer = 0 To dgws.Count - 1
            ListView1.Items.Add(DataGridView10("Dizayn_Adi", i).Value, 0)
        Next
        ' Centres the box, for example form width 1000 and box width 400 give x = 300. The
        ' division yields a Double that VB rounds when converting it to a Point coordinate.
        GroupBox13.Location = New Point((Me.Width - GroupBox13.Width) / 2, (Me.Height - GroupBox13.Height) / 2)
        GroupBox13.Visible = True


    End Sub

    ''' <summary>
    ''' The account rows are selected by the Cari_Kod argument, but every invoice query is keyed by
    ''' the form's TxtIslemNo text. Dizayn_Adi picks the .frx file, and goruntu chooses between
    ''' preview ("show") and design.
    ''' </summary>
    Public Sub Fatura_Hazırla(Dizayn_Adi As String, fatura_No As String, Cari_Kod As String, cari_Adi As String, sirket_kodu As String, goruntu As String)

        ' The queries are stored in shared fields. Queries 2 and 4 have identical text, so the
        ' same header rows are registered under two data source names. All invoice queries keep
        ' only rows with F = '0'.
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Groups detail lines with a non-zero rate by rate and invoice number. For example, two
        ' 18% lines of 100 and 50 become one row with Tutar 150 and their VAT amounts summed.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Fatura_No FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Fatura_No"


        Dim dgw As New BindingSource
        Dim dss As New DataSet()
        Dim sqlstr As String
        sqlstr = SQLQuery
        Dim sqlc1 As New SqlCommand(sqlstr, baglanti)
        sqlc1.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        sqlc1.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim da As New SqlDataAdapter(sqlc1)
        ' ExecuteNonQuery runs the SELECT once before Fill runs it again. It needs baglanti to be
        ' open already, otherwise it throws and the button handlers catch the error.
        sqlc1.ExecuteNonQuery()
        Dim dt1 As New DataTable
        da.Fill(dt1)

        Dim dgw2 As New BindingSource
        Dim dss2 As New DataSet()
        Dim sqlstr2 As String
        sqlstr2 = SQLQuery2
        Dim sqlc2 As New SqlCommand(sqlstr2, baglanti)
        sqlc2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlc2.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim da2 As New SqlDataAdapter(sqlc2)
        sqlc2.ExecuteNonQuery()
        Dim dt2 As New DataTable
        da2.Fill(dt2)

        Dim dgw3 As New BindingSource
        Dim dss3 As New DataSet()
        Dim sqlstr3 As String
        sqlstr3 = SQLQuery3
        Dim sqlc3 As New SqlCommand(sqlstr3, baglanti)
        sqlc3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlc3.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim da3 As New SqlDataAdapter(sqlc3)
        sqlc3.ExecuteNonQuery()
        Dim dt3 As New DataTable
        da3.Fill(dt3)

        Dim dgw4 As New BindingSource
        Dim dss4 As New DataSet()
        Dim sqlstr4 As String
        sqlstr4 = SQLQuery4
        Dim sqlc4 As New SqlCommand(sqlstr4, baglanti)
        sqlc4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlc4.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim da4 As New SqlDataAdapter(sqlc4)
        sqlc4.ExecuteNonQuery()
        Dim dt4 As New DataTable
        da4.Fill(dt4)

        Dim dgw5 As New BindingSource
        Dim dss5 As New DataSet()
        Dim sqlstr5 As String
        sqlstr5 = SQLQuery5
        Dim sqlc5 As New SqlCommand(sqlstr5, baglanti)
        sqlc5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlc5.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim da5 As New SqlDataAdapter(sqlc5)
        sqlc5.ExecuteNonQuery()
        Dim dt5 As New DataTable
        da5.Fill(dt5)

        ' A new report replaces report1 on each call. It loads raporlar\<Dizayn_Adi>.frx under the
        ' start-up folder, and a missing file throws into the caller's catch.
        report1 = New Report
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        ' The five registration names must match the data source names used inside the layout
        ' file. Each source is then enabled so the layout can draw from it.
        report1.RegisterData(dt1, "Cari Bilgiler")
        report1.RegisterData(dt2, "Genel Fatura Bilgileri")
        report1.RegisterData(dt3, "Detay Fatura Bilgileri")
        report1.RegisterData(dt4, "Diger Fatura Bilgileri")
        report1.RegisterData(dt5, "Fatura Kdv Tutarları")
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Detay Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Diger Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Fatura Kdv Tutarları").Enabled = True

        ' In preview mode the invoice list is refreshed and this form closes. Any other goruntu
        ' value opens the designer and leaves the form open.
        If goruntu = "show" Then
            report1.Show()
            FrmFaturalar.Yenile()
            Me.Close()

        Else
            report1.Design()
        End If


    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Hides Panel1; nothing else changes.
        Panel1.Visible = False
    End Sub
End Class
