' Keeps the return-waybill item grid consistent as the user edits it and mirrors its state in the
' surrounding controls. When a cell edit ends, the row's numeric cells are normalized and the net
' unit price is derived from the typed price and VAT flag. BirimHesapla and Satirtoplamlarial then
' recompute, and the chosen unit is checked against TBLSTOK. Entering or double-clicking certain
' cells opens the stock, tax or warehouse list forms, each first given a text naming this module.
' Clicks and arrow keys refresh movements through Hareketleri_Goster, three grids get numbered row
' headers, and other handlers switch the withholding layout and open the barcode panel.
Imports Ionic.Zip
Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the row of CurrentCell rather than e.RowIndex. The steps run in a fixed order:
    ''' discount reset, price derivation, empty-cell defaults, recalculation, then the unit check.
    ''' This order ensures BirimHesapla and Satirtoplamlarial never see an empty cell that this
    ''' handler fills.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        Dim kayitsayi3 As Integer

        ' A row whose Tur is "Indirim" becomes a discount line. Only its Indirim cell becomes
        ' editable, and quantity, prices, VAT, points, currency and tax amounts are all zeroed.
        ' Kdv_D_H is emptied, so the step below refills it from kdvstr.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            ' Once a discount row has been edited, every column becomes unsortable, so clicking a
            ' header can no longer reorder the rows around it.
            For e111 As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(e111).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            ' Any other row has its Indirim cell locked again, so a row changed away from
            ' "Indirim" can no longer take a discount value.
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' A price typed with VAT included ("Dahil") is reduced to the net unit price as gross
        ' / ((100 + Kdv) / 100), rounded to 4 places. For example, 118 at Kdv 18 gives 118 /
        ' 1.18 = 100.0000. Any other setting copies Birim_Fiyat2 unchanged except for
        ' rounding. An empty flag first takes kdvstr; the other empty-cell defaults below come
        ' after this step, so it reads Kdv and Birim_Fiyat2 as they stand.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            ' CDbl turns the cell text into a number before rounding, so "12.34567" becomes
            ' 12.3457.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        ' In these late-bound comparisons, a cell holding 0 or an empty string also equals
        ' Nothing. Such cells are simply rewritten with the same zero default, so only their
        ' formatting changes.
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' FormatNumber returns text, so Birim_Fiyat ends up as a culture-formatted string with
            ' four decimals: for example, 100 becomes "100.0000" under a culture that uses a dot.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            ' The VAT amount is stored as two-decimal text, so 18.456 becomes "18.46".
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If


        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        ' Recalculation comes only after every cell read above holds a value. BirimHesapla runs
        ' before the row totals are taken.
        BirimHesapla()
        Satirtoplamlarial()

        ' Runs only when the row has a unit, a stock name and a stock code. TBLSTOK rows matching
        ' all three plus the branch code from FrmGiris are counted, with single quotes doubled
        ' inside each value. A count below one shows a warning, but the row and its unit are left
        ' unchanged.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Stok_Kodu='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND  Fiyat_Birimi='" & Replace(Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Sayi", 0, kayitsayi3)
                If kayitsayi3 < 1 Then
                    Dim ifd As Integer
                    ifd = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : " & "Irsaliye\Satış Irsaliyesi" & "", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each time a cell gains focus. An empty Tur is set to "Malzeme" first, so every row the
    ''' user enters becomes a material line unless changed.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

        End If

        ' The stock picker opens only for a row with no stock code and no name, and only when the
        ' Stok_Kodu cell is entered. Discount rows leave early so they never open it. The search
        ' box text is selected and focused so typing replaces it.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
                Exit Sub
            Else
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Alınan Iade Irsaliyesi"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Applies the same empty-cell defaults as CellEndEdit, plus a zero Indirim, and then re-totals
    ''' the row. It does not derive Birim_Fiyat from Birim_Fiyat2 or call BirimHesapla, so leaving a
    ''' cell without editing only reformats and re-totals. CurrentCell here is still the cell being
    ''' left.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then

        End If

        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If


        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If


        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

        End If

        Satirtoplamlarial()
    End Sub

    ''' <summary>
    ''' Unlike CellEnter, this also opens the stock picker for rows that already hold a stock.
    ''' Temizle clears the picker first, and the picker becomes a child of this form's MDI parent.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Alınan Iade Irsaliyesi"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column -1 is the row header. The Count - 1 bound skips the new-row placeholder: with 3 data
    ''' rows, Count is 4, so rows 0 to 2 show "1" to "3". The number is drawn right-aligned (x =
    ''' header width minus text width) and vertically centred. Default painting runs first, and
    ''' Handled stops the grid from painting over the number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim headerText As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(headerText, DataGridKalemler.Font)

            Dim location As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(headerText, DataGridKalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every click on the grid refreshes the movement display for the current selection.
    ''' </summary>
    Private Sub DataGridView11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Because a handler is attached, the grid shows no default error dialog in any context.
    ''' ThrowException stays false, so bad cell values raise no exception either.
    ''' </summary>
    Private Sub DataGridView11_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then

        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires after the grid has already moved the current cell on KeyDown, so the refresh
    ''' sees the newly selected row.
    ''' </summary>
    Private Sub DataGridView11_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Leaving a row re-totals it, which covers rows left without any cell edit finishing.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub

    ''' <summary>
    ''' This bound uses Rows.Count without subtracting one, so the last row of this grid is numbered
    ''' too.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            Dim headerText As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(headerText, DataGridView12.Font)

            Dim location As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(headerText, DataGridView12.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same numbering as the item grid, again leaving the last row out.
    ''' </summary>
    Private Sub DataGridView6_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView6.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView6.Rows.Count - 1 Then
            Dim headerText As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(headerText, DataGridView6.Font)

            Dim location As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(headerText, DataGridView6.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change, and the same layout also runs on list selection below, so typed
    ''' and chosen values act alike. "TEVKIFAT" shows the withholding label and totals at y 149/146
    ''' and pushes the net-total row down 23 pixels, to 172/169. Any other text hides them and moves
    ''' the net total up into the freed row.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.TextChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False

            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    ''' <summary>
    ''' Same layout switch as TextChanged, so a selection made from the list applies it even without
    ''' a text change.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If


    End Sub


    ''' <summary>
    ''' The tax list opens only for rows that already have a stock code, a name and a type, and only
    ''' from the Vergi_Kodu column.
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Alınan Iade Irsaliyesi"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Counts the branch's warehouses, and when there is exactly one, fills its code and name into
    ''' TextBox26 and TextBox64. Otherwise those boxes keep their current text.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim depokayitsayi As Integer
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, depokayitsayi)

        If depokayitsayi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If

        Panel3.Visible = True
        ' The panel is centred on the form. The Double from / is converted to Integer with
        ' banker's rounding: form width 801 and panel width 300 give 250.5, which becomes 250.
        Panel3.Location = New System.Drawing.Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        TextBox62.SelectionStart = 0
        ' Selects the barcode box's text so the next scan or typed code replaces it.
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Alınan Iade Irsaliyesi"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub

    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        ' RadioButton2 is set before the refresh, so Hareketleri_Goster runs with that option
        ' chosen and the first tab in view.
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        ' Same as the menu item above, but RadioButton1 is chosen before the refresh.
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Fills the warehouse fields only when the branch has exactly one warehouse, then centres the
    ''' barcode panel and selects its input. With a form 801 wide and a panel 300 wide, the x
    ''' position is 250.5, rounded to 250.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim depokayitsayi As Integer
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, depokayitsayi)

        If depokayitsayi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If

        Panel3.Visible = True
        Panel3.Location = New System.Drawing.Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub


    Private Sub TextBox62_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox62.KeyDown
        ' Only Enter triggers the lookup, so the whole scanned or typed code in TextBox62 goes to
        ' barkodkoduara at once.
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtirsaliyeno.TextChanged

    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' Combo box cells commit as soon as the choice changes, instead of when the cell is left.
        ' This makes CellEndEdit run right away, so choosing "Indirim" resets the row immediately.
        If DataGridKalemler.IsCurrentCellDirty AndAlso TypeOf (DataGridKalemler.CurrentCell) Is DataGridViewComboBoxCell Then
            DataGridKalemler.EndEdit()
        End If
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row at the current index, pushing the current row down: with the
        ' cursor on index 2, the new row takes index 2 and the old one moves to 3.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub
End Class
