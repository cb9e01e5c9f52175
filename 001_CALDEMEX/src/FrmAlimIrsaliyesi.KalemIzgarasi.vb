' Drives the line-item grid DataGridKalemler and the side panels of the form. Cell events
' normalise the current row: blank numbers become zero, prices and VAT amounts become text with
' four and two decimals, discount rows are zeroed, and the net unit price is derived from
' Birim_Fiyat2 and the row's VAT mode before BirimHesapla and Satirtoplamlarial run. Entering or
' double-clicking the Stok_Kodu cell opens FrmStokListesi, and a finished edit checks the row's
' unit against TBLSTOK for the branch code held on FrmGiris. Other handlers number grid rows, move
' the total fields when ComboBox6 reads TEVKIFAT, and open a centred Panel3 whose Enter key passes
' a code to barkodkoduara.
Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after every committed cell edit and works only on the current row. It sets up or locks
    ''' the Indirim cell, derives Birim_Fiyat, fills empty cells, recalculates, and checks the unit.
    ''' Because the cells are filled first, BirimHesapla and Satirtoplamlarial never receive a blank
    ''' quantity, price, VAT rate or amount.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        Dim say As Integer
        ' A discount row keeps only Indirim editable and has every quantity, price, tax and
        ' currency cell forced to zero. Kdv_D_H is emptied, so the kdvstr fallback below fills it
        ' again straight away.
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            ' Once a discount row has been set up, every column is made non-sortable, so header
            ' clicks can no longer reorder the rows.
            For q As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(q).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            ' Every other row type has its Indirim cell locked, so a discount can only be typed on
            ' a discount row.
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' The row's VAT flag falls back to kdvstr before the split below, so a row whose flag is
        ' still empty is priced in the default mode.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        ' Splits a VAT-inclusive price into a net unit price. For example, Birim_Fiyat2 118 with
        ' Kdv 18 gives 118 / 1.18 = 100.0000.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            ' In any other VAT mode the entered price is taken as already net and is only rounded
            ' to four places. For example, 12.345678 becomes 12.3457.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        ' These are late-bound comparisons, so Nothing also equals an empty string or zero. Each
        ' check therefore fires for blank cells and zero cells alike, and both end up holding
        ' zero.
        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' FormatNumber returns text, so the cell then holds a string with four decimals,
            ' grouped and punctuated by the current culture. For example, 100 becomes 100.0000.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            ' The VAT amount is kept as text with two decimals. An empty or zero amount is left as
            ' the plain number 0 instead.
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If
        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        BirimHesapla()
        Satirtoplamlarial()

        ' The unit check runs only when the unit, name and code are all filled in. It counts
        ' TBLSTOK rows that match them together with the branch code, and single quotes are
        ' doubled so the values stay inside the SQL literals.
        If DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Replace(Convert.ToString(DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Stok_Kodu='" & Replace(Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND  Fiyat_Birimi='" & Replace(Convert.ToString(DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Sayi", &H0, say)
                ' If no stock row matches, the user only gets an information box. The chosen unit
                ' stays in the cell and the totals computed above are kept.
                If say < 1 Then
                    Dim mesaj As Integer
                    mesaj = MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satış Irsaliyesi", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Else

                End If
            Else

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Runs whenever focus enters a cell. A row with an empty Tur, which includes a brand-new row
    ''' because Nothing compares equal to "", is typed Malzeme.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
        End If
        ' The stock picker opens on entry only for a row with no code and no name, only when the
        ' row is not a discount row, and only in the Stok_Kodu column. The text of
        ' FrmStokListesi's search box is selected, so typing replaces it.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = Me.DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Alım Irsaliyesi"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the blank-to-zero and formatting pass of the edit handler, plus Indirim, whenever a
    ''' cell loses focus. This keeps rows consistent even when nothing was edited, then refreshes
    ''' the totals through Satirtoplamlarial.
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
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If
        If DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

        End If
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Unlike cell entry, a double-click opens the picker even when the row already holds a code.
    ''' It clears the list with Temizle first and makes the list an MDI child of this form's parent.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then

            If DataGridKalemler.CurrentCell.ColumnIndex = Me.DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Alım Irsaliyesi"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        ' Draws the 1-based row number right-aligned and vertically centred in the row header. The
        ' last row, which is the blank entry row when new rows are allowed, gets no number. For
        ' example, a 40-wide header and 10-wide text put x at 30, and Y 100, height 22 and text
        ' height 14 put y at 104.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridKalemler.Rows.Count - 1 Then
            Dim rowNumber As String = CStr((e.RowIndex + 1))
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, Me.DataGridKalemler.Font)
            Dim location As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))
            ' The default header is painted first, and Handled is set afterwards, so the number is
            ' drawn over the normal background and the grid does not paint over it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, Me.DataGridKalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A click or an arrow-key move inside the grid refreshes the movement view through
    ''' Hareketleri_Goster, so it follows the selected cell.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' With a DataError handler attached, the grid no longer shows its default error dialog, so
    ''' conversion errors are swallowed quietly.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub
    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        If (e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Right) Or (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down) Then
            Hareketleri_Goster()
        End If
    End Sub
    ''' <summary>
    ''' Leaving a row recalculates the totals, so switching rows with the mouse also updates them.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' This grid also numbers its last row, because its bound is Rows.Count and not Rows.Count
        ' - 1.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView12.Rows.Count Then
            Dim rowNumber As String = CStr((e.RowIndex + 1))
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, Me.DataGridView12.Font)
            Dim location As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, Me.DataGridView12.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView6_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView6.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView6.Rows.Count - 1 Then
            Dim rowNumber As String = CStr((e.RowIndex + 1))
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, Me.DataGridView6.Font)
            Dim location As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, Me.DataGridView6.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' For TEVKIFAT, Label66, TxtToplamTevkifat and TextBox60 are shown at y 146–149 and the
    ''' net-total row moves down 23 pixels to 169–172. Otherwise the extra row is hidden and the
    ''' net-total row moves up into its place. The selection handler below applies the same layout,
    ''' so typing and picking give the same result.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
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
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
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
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' If the branch has exactly one warehouse, its code and name are looked up with TextBox26.Text
    ''' and TextBox64.Text as targets. Otherwise those fields keep their contents. Panel3 is then
    ''' centred on the form; for example, a form width of 800 and a panel width of 300 give x = 250.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Dim sayi As Integer
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", &H0, sayi)
        If sayi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If
        Panel3.Visible = True
        Panel3.Location = New System.Drawing.Point(CInt((Me.Width - Panel3.Width) / 2), CInt((Me.Height - Panel3.Height) / 2))
        ' The text of TextBox62 is selected and the box focused, so a scanned or typed code
        ' replaces whatever it held before.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub
    ''' <summary>
    ''' Closes the Panel3 that the menu items open.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub
    ''' <summary>
    ''' Opens the warehouse list under the same MDI parent and sets its Label1, which tells the list
    ''' which form it serves.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Alım Irsaliyesi"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub
    ''' <summary>
    ''' The two movement menu items differ only in which radio button they check before they switch
    ''' to the first tab and call Hareketleri_Goster.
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
    ''' <summary>
    ''' Wired to ToolStripMenuItem1. It repeats the single-warehouse lookup, the centring of Panel3
    ''' and the selection of TextBox62 described above.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim sayi As Integer
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", &H0, sayi)
        If sayi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If
        Panel3.Visible = True
        Panel3.Location = New System.Drawing.Point(CInt((Me.Width - Panel3.Width) / 2), CInt((Me.Height - Panel3.Height) / 2))
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub
    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        ' Only Enter hands the code in TextBox62 to barkodkoduara. Other keys just edit the text.
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txtirsaliyeno.TextChanged

    End Sub

    ''' <summary>
    ''' A combo-box cell is committed as soon as its value changes. EndEdit raises CellEndEdit at
    ''' once, so a choice such as a row type applies without the user leaving the cell.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty Then
            If (TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell) Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub
    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row at the current row's index, which moves the current row and every
        ' row below it down by one.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub
End Class
