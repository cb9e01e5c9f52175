' Runs the item grid of the purchase return invoice form, plus a few buttons and panels around it.
' When a cell edit ends, the row's unit price is derived from the entered price and its tax mode,
' blank cells are filled with zeros, the row totals are recalculated, and the chosen unit is
' checked against the stock table. Entering, leaving or double-clicking certain cells opens the
' stock, tax, exemption or withholding picker forms, each stamped with the invoice kind text
' before it is shown. Row changes, clicks and arrow keys refresh totals or the movement view, and
' the withholding choice in ComboBox6 rearranges the totals area.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Management
Imports RestSharp
Imports Tulpep.NotificationWindow
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Normalizes the row being edited, derives its net unit price, reruns the unit and total
    ''' calculations, and warns when the row's unit is not a price unit of that stock item for the
    ''' current branch.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        Dim sayi As Integer
        ' A discount row carries no quantity, price or tax of its own, so every amount is zeroed
        ' and only the Indirim cell is left editable; other row kinds get Indirim locked.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            ' Once a discount row exists, header sorting is switched off on every column, so a
            ' header click cannot reorder rows that depend on their position.
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If
        ' A row with no tax mode takes the form-level default from kdvstr before the price is
        ' derived.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        ' With tax included, the net price is the gross price divided by (100 + rate) / 100. For
        ' example, Birim_Fiyat2 118 with Kdv 18 gives 118 / 1.18 = 100.0000. Otherwise the gross
        ' figure is copied over, rounded to four places.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round((DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)), 4)

        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' FormatNumber stores text in the cell, so Birim_Fiyat holds a four-decimal string and
        ' Kdv_Tutari a two-decimal string after this step.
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
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If
        ' Both calculations run only after the blanks above have been replaced with zeros, so they
        ' read filled-in cells.
        BirimHesapla()
        Satirtoplamlarial()
        ' The unit check runs only when the unit, the stock name and the stock code are all
        ' present.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                ' Counts the stock records that match name, code, price unit and the branch code
                ' typed on the login form. Each value has its single quotes doubled so that an
                ' apostrophe cannot end the SQL literal. A count below one means the unit does not
                ' belong to the item.
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Stok_Kodu='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND  Fiyat_Birimi='" & Replace(Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Sayi", Nothing, sayi)

                If sayi < 1 Then
                    Dim satir As Integer = DataGridKalemler.CurrentCell.RowIndex
                    Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Else

                End If

            Else

            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Fills in Malzeme as the default row kind, then opens a picker that depends on the column
    ''' being entered and on how complete the row is.
    ''' </summary>
    Private Sub DataGridView11_CellEnter1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        ' On a row that already has a stock item, entering an empty Vergi_Kodu cell opens the tax
        ' list straight away.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Alınan Iade Faturası"
                    FrmVergiListesi.Show()
                End If
            End If
        End If
        ' On a row with no stock item yet, entering Stok_Kodu opens the stock list with its search
        ' box selected and focused. Discount rows are skipped because they have no stock item.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                    FrmStokListesi.TextBox6.Text = "Alınan Iade Faturası"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when the user leaves a cell. It zero-fills the numeric cells, including Indirim, which
    ''' CellEndEdit leaves alone. It then enforces the extra selection that some tax codes need, and
    ''' finally recalculates the row totals.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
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
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' Only a complete row with no ReasonCode yet is checked. Once a reason is recorded, the
        ' prompt stops appearing on every cell leave.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    ' These tax codes require an exemption choice, so the exemption form opens at
                    ' row level ("Satır") for the OTV kind.
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmMuafiyetler.TextBox3.Text = "Alınan Iade Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    ' This tax code requires a withholding choice instead, so the withholding list
                    ' is opened.
                    Case "9015"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Iade Faturası"
                        FrmKdvTevkifatListesi.Show()
                    Case Else

                End Select
            End If
        End If
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Double-clicking Stok_Kodu on a non-discount row opens a cleared stock list inside the same
    ''' MDI parent as this form.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick1(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Alınan Iade Faturası"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws a 1-based row number in each row header, right-aligned and vertically centered. For
    ''' example, a header 22 px high and text 14 px high gives a top offset of 4. The last row is
    ''' excluded because it is the grid's new-row placeholder.
    ''' </summary>
    Private Sub DataGridView11_CellPainting1(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting

        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            Dim stringSize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridKalemler.Font)
            Dim pointF As New PointF(e.CellBounds.Width - stringSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - stringSize.Height / 2))
            ' The default header is painted first and the number is drawn on top of it. Setting
            ' Handled then stops the grid from painting over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridKalemler.Font, Brushes.Black, pointF)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the movement view for the row that was clicked.
    ''' </summary>
    Private Sub DataGridView11_Click1(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' Handling DataError at all stops the grid from showing its default error dialog. The context
    ''' test performs no action.
    ''' </summary>
    Private Sub DataGridView11_DataError1(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub
    ''' <summary>
    ''' Arrow-key navigation is caught on KeyUp, after the current cell has already moved, so the
    ''' movement view follows the new row.
    ''' </summary>
    Private Sub DataGridView11_KeyUp1(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub
    ''' <summary>
    ''' Totals are recalculated whenever the user moves to another row.
    ''' </summary>
    Private Sub DataGridView11_RowLeave1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Opens the exemption form at invoice header level ("Ft Baslık") for the KDV kind. Button19
    ''' below does the same for OTV.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Alınan Iade Faturası"
        FrmMuafiyetler.Show()
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Alınan Iade Faturası"
        FrmMuafiyetler.Show()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' Double-clicking Vergi_Kodu on a complete row opens the tax list even when a code is already
    ''' present, unlike CellEnter, which only opens it for an empty code.
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Alınan Iade Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub
    ''' <summary>
    ''' Same layout as SelectedIndexChanged, repeated so the totals area also follows value changes.
    ''' </summary>
    Private Sub ComboBox6_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedValueChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub
    ''' <summary>
    ''' Same layout again, so that text typed into the combo box also toggles the withholding line.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub
    ''' <summary>
    ''' Centers the barcode panel on the form. For example, a form 1000 px wide and a panel 400 px
    ''' wide put the panel at x 300. The panel's input is then selected so the next scan replaces
    ''' the old text.
    ''' </summary>
    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Panel3.Visible = True
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub
    ''' <summary>
    ''' Enter, which a barcode scanner usually sends after the code, starts the lookup with the
    ''' scanned text.
    ''' </summary>
    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)
        End If
    End Sub
    ''' <summary>
    ''' A combo box cell otherwise keeps its choice uncommitted until the cell is left. Ending the
    ''' edit at once commits the choice, so CellEndEdit recalculates the row immediately.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty Then
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saving is delegated entirely to kaydet.
    ''' </summary>
    Private Sub SfBtnKaydet_Click(sender As Object, e As EventArgs) Handles SfBtnKaydet.Click
        kaydet()
    End Sub
End Class
