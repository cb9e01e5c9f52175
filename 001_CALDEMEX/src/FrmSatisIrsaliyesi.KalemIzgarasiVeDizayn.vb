' Handles the item grid of a sales waybill form, along with two secondary grids and a picker for
' print designs. When a cell edit ends, the handler derives the net unit price and fills blank
' amount cells with zeros. It then recomputes totals and checks the chosen unit against the stock
' table. Entering, leaving or double-clicking a cell can open a tax, exemption, withholding or
' stock picker form, each told the caller through a text box. Totals are recalculated through
' Satirtoplamlarial on cell end-edit, cell leave and row leave. Clicks and arrow keys call
' Hareketleri_Goster so it follows the current row.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after a cell edit is committed and always works on the current cell's row, not on e.
    ''' Discount rows are reset first, then the net price is derived, blanks are defaulted, totals
    ''' are rebuilt and the unit is validated.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        Dim saya As Integer
        ' A row typed "Indirim" is a discount line: every amount, tax and currency cell is zeroed
        ' and only its Indirim cell stays editable. Any other type locks Indirim again.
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

            ' Every column is made unsortable once a discount row exists, so the grid cannot
            ' reorder its rows.
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i

        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True

        End If

        ' kdvstr is the default "Dahil"/other choice for rows left empty. It is set before the
        ' conversion below, so such a row is converted in the default mode.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        ' In "Dahil" mode the entered price in Birim_Fiyat2 includes tax and is divided back out.
        ' For example, 118 with Kdv 18 gives 118 / (118 / 100) = 100.0000. In any other mode the
        ' entered price is only rounded to four places, so 12.345678 becomes 12.3457.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round((DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)), 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        '30.07.2018
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        ' FormatNumber stores the price as formatted text with four decimals. Later reads of this
        ' cell therefore get a string, not a number.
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
        ' BirimHesapla and Satirtoplamlarial run only after every cell they may read has been
        ' given a default.
        BirimHesapla()
        Satirtoplamlarial()

        ' The unit check runs only when a unit, a stock name and a stock code are all present.
        ' Half-filled rows are skipped.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                ' The query counts stock rows with this name, code and price unit for the
                ' signed-in company. Each single quote in the values is doubled so it stays inside
                ' the SQL literal. The count comes back through saya under the column alias Sayi,
                ' with 0 passed as the fallback.
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Stok_Kodu='" & Replace(Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND  Fiyat_Birimi='" & Replace(Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Sayi", 0, saya)
                ' No matching stock row means the unit does not belong to this product. The user
                ' is only warned, and the row keeps the unit as typed.
                If saya < 1 Then
                    Dim c As Integer = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Irsaliye\Satış Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Örnek Firma")

                Else

                End If
            Else

            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Runs each time a cell gains focus. It gives a new row its default type and opens the
    ''' matching picker based on which column was entered.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        ' A blank type, or Nothing, since both compare equal to "", becomes "Malzeme". The two
        ' checks below therefore always see a type.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' The tax-code picker opens only when a filled row's Vergi_Kodu cell is entered while
            ' still blank. A code that is already set is left alone.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Satıs Irsaliyesi"
                    FrmVergiListesi.Show()

                End If

            End If

        End If
        ' On a row with no stock code or name, entering the Stok_Kodu column opens the stock list
        ' with its search box focused. Discount rows never open it, because they carry no stock
        ' item.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Satıs Irsaliyesi"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Runs as focus leaves a cell. It fills blank cells with zeros, then makes sure tax codes that
    ''' need an exemption or a withholding entry get one, and finally refreshes the totals.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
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

        ' The Indirim cell is defaulted only here, so a discount value is never blank once the
        ' user moves on.
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' The requirement is checked only while ReasonCode is empty. Once a reason is
            ' recorded, leaving the cell no longer shows a prompt.
            If DataGridKalemler.Item("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    ' These six codes show a message and then open the exemption list. The list is
                    ' told the caller, that the entry is line-level, and the tax kind "OTV".
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmMuafiyetler.TextBox3.Text = "Satıs Irsaliyesi"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    ' This code instead requires a withholding entry and opens the withholding
                    ' list. Codes outside these two cases need nothing here.
                    Case "9015"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmKdvTevkifatListesi.TextBox1.Text = "Satıs Irsaliyesi"
                        FrmKdvTevkifatListesi.Show()
                End Select


            End If


        End If
        Satirtoplamlarial()

    End Sub
    ''' <summary>
    ''' Double-clicking the Stok_Kodu cell of any non-discount row opens a cleared stock list in the
    ''' same MDI parent as this form. Its search box is focused so the user can type straight away.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Satıs Irsaliyesi"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()

                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws a row number in the row-header column. The row is painted normally first, then the
    ''' number is drawn, and Handled stops the default painting from covering it.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting


        'Sıra no
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1) Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridKalemler.Font)
            ' The number is right-aligned in the header and centred vertically. For example, a
            ' 22-pixel cell and 14-pixel text give a y offset of 22/2 - 14/2 = 4.
            Dim p As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridKalemler.Font, Brushes.Black, p)
            e.Handled = True
        End If

        'sıra no
    End Sub
    ''' <summary>
    ''' A mouse click and arrow-key releases both call Hareketleri_Goster, so it runs again whenever
    ''' the selected row may have changed.
    ''' </summary>
    Private Sub DataGridView11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' Because a handler exists, the grid does not show its default data-error dialog. Nothing is
    ''' done with the error itself.
    ''' </summary>
    Private Sub DataGridView11_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError

        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
        End If
    End Sub
    Private Sub DataGridView11_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridKalemler.KeyUp


        ' Only the four arrow keys trigger the refresh. Tab and Enter moves do not.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub
    ''' <summary>
    ''' Totals are rebuilt as the user leaves a row, in addition to the per-cell updates.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Uses the same numbering as the item grid, but every row, including the last, gets a number.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        'Sıra no
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count) Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridView12.Font)
            Dim p As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridView12.Font, Brushes.Black, p)
            e.Handled = True
        End If

        'sıra no
    End Sub

    ''' <summary>
    ''' Same numbering again for DataGridView6, with every row counted.
    ''' </summary>
    Private Sub DataGridView6_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView6.CellPainting
        'Sıra no
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView6.Rows.Count) Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridView6.Font)
            Dim p As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridView6.Font, Brushes.Black, p)
            e.Handled = True
        End If

        'sıra no
    End Sub
    ''' <summary>
    ''' Loads this company's waybill print designs and lists them by name so the user can pick one.
    ''' It then shows the selection panel in the middle of the form.
    ''' </summary>
    Sub Dizayn_Ac()
        Dim ds As New DataSet
        Dim bs As New BindingSource
        Dim strsql As String
        strsql = "SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Irsaliye' AND Sirket_Kodu=@Sirket_Kodu"
        Dim sqlc1 As New SqlCommand(strsql, baglanti)
        ' The company code is passed as a parameter and not joined into the SQL text.
        sqlc1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da1 As New SqlDataAdapter(sqlc1)
        da1.Fill(ds, "dizayn")
        bs.DataSource = ds.Tables("dizayn")
        ' The design rows are bound to DataGridView10, and the list is filled by reading
        ' Dizayn_Adi from that grid by index. The two are therefore kept in the same order.
        DataGridView10.DataSource = bs
        DataGridView10.Refresh()
        ListView1.Items.Clear()
        For i As Integer = 0 To bs.Count - 1
            ' Each name is added with image index 0, so every design shows the same icon.
            ListView1.Items.Add(CStr(DataGridView10.Item("Dizayn_Adi", i).Value), 0)
        Next
        'Dizayn Seçim Paneli
        YazdirmaPaneli.Location = New Point((Me.Width - YazdirmaPaneli.Width) / 2, (Me.Height - YazdirmaPaneli.Height) / 2)
        ' The panel is made visible only after the list is filled, so the user never sees a stale
        ' list. Its centre position is computed from the form and panel sizes: a 1000-wide form
        ' and a 400-wide panel give x = 300.
        YazdirmaPaneli.Visible = True
    End Sub

End Class
