' Event handlers for the invoice line grid DataGridKalemler and the numbered grid DataGridView12.
' They keep each line's numeric cells filled and formatted, and derive the net unit price from the
' entered price Birim_Fiyat2 and the VAT mode in Kdv_D_H. They also open picker forms for
' services, tax codes, exemptions and withholding when a line needs them. Every DataGridKalemler
' handler works on the row of CurrentCell, not on the row index in the event arguments. In the
' end-edit and cell-leave handlers, Satirtoplamlarial is called only after the empty-cell defaults
' are written. Each picker is told which screen opened it through a text box set to "Verilen
' Hizmet Faturası" before Show.
Imports System.Data.SqlClient
Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleans up the edited line in a fixed order: first the discount-row handling, then the net
    ''' price, then the empty-cell defaults, then Satirtoplamlarial, and last a check that the
    ''' chosen unit exists for the service.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        ' A discount row (Tur "Indirim") carries its value only in the Indirim column. That cell
        ' is unlocked, and every quantity, price, tax, points and currency cell is zeroed. Prices
        ' are written as 4-decimal text, and the Kdv_D_H mode is cleared.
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


            ' Sorting is switched off for all columns whenever a discount row is edited. Nothing
            ' in these handlers switches it back on.
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

            Next

        Else
            ' Every other row type keeps the Indirim cell read-only.
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        'Kdv_D_H
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            ' A late-bound VB comparison treats "" as equal to Nothing, so this check also catches
            ' empty strings. The "" written on discount rows above is therefore replaced by kdvstr
            ' here, before the price conversion below.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        ' With "Dahil", the entered price Birim_Fiyat2 includes VAT and is divided by (100 + Kdv)
        ' / 100. For example, 118 with Kdv 18 gives 118 / 1.18 = 100.0000. Any other mode copies
        ' Birim_Fiyat2 rounded to 4 places. Kdv is read here before its own empty-cell default is
        ' applied further down.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        'Miktar
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        'Birim Fiyat
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' FormatNumber returns text, so Birim_Fiyat (4 places) and Kdv_Tutari (2 places) hold
            ' formatted strings from here on. Miktar, Kdv and Tutar keep the plain value 0 when
            ' they were empty.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        'Kdv tutari
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)

        End If
        'Kdv
        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        'Tutar
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        ' Runs only after every numeric cell of the row has a default, including the net price
        ' computed above.
        Satirtoplamlarial()


        ' A comparison with "" treats both Nothing and an empty string as empty, so the unit check
        ' runs only for a line with unit, name and code all set. And evaluates every operand, with
        ' no short-circuit.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then



                Dim BindingSourceTutarlist As New BindingSource
                Dim DataSet As New DataSet

                ' Looks up the service by name, code and unit within the company code taken from
                ' the login form. A row from this query means the unit belongs to the service.
                Dim selectTutar As String = "SELECT * FROM TBLHZMT WHERE  Hizmet_Adi=@Hizmet_Adi AND Hizmet_Kodu=@Hizmet_Kodu AND  Birim=@Birim AND Sirket_Kodu=@Sirket_Kodu"
                Dim KomutTutar As SqlCommand = New SqlCommand(selectTutar, baglanti)
                KomutTutar.Parameters.AddWithValue("@Hizmet_Adi", DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value)
                KomutTutar.Parameters.AddWithValue("@Hizmet_Kodu", DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
                KomutTutar.Parameters.AddWithValue("@Birim", DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value)
                KomutTutar.Parameters.AddWithValue("@Sirket_Kodu", My.Forms.FrmGiris.txtsubekodu.Text)
                Dim DataAdapterTutar As New SqlDataAdapter(KomutTutar)
                ' The table is filled as "TBLSTOKbirim" and read back as "TBLSTOKBirim". DataSet
                ' table lookup falls back to a case-insensitive match, so both names reach the
                ' same table.
                DataAdapterTutar.Fill(DataSet, "TBLSTOKbirim")
                BindingSourceTutarlist.DataSource = DataSet.Tables("TBLSTOKBirim")


                ' With no matching row, only a warning is shown. The unit stays in the cell and no
                ' other cell is changed.
                If BindingSourceTutarlist.Count < 1 Then
                    Dim line As Integer = DataGridKalemler.CurrentCell.RowIndex

                    MsgBox("Uyarı : " + Chr(13) + "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath + Chr(13) + "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' An empty Tur is set to "Hizmet" first, so the Tur &lt;&gt; "" tests below hold for every row
    ''' that reaches them.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Hizmet"
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' The tax list opens only when entering the Vergi_Kodu cell of a row that already has
            ' a service but whose tax code is still empty.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                    FrmVergiListesi.Show()
                End If
            End If
        End If
        ' A row with no service yet, other than a discount row, opens the service list as soon as
        ' its Stok_Kodu cell is entered.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then

                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                    FrmHizmetListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                    FrmHizmetListesi.Show()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' CurrentCell is still the cell being left, so the defaults below apply to the row the user is
    ''' leaving.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave

        'Miktar
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        'Birim Fiyat
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        'Kdv tutari
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If
        'Kdv
        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        'Tutar
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        ' Indirim gets its 0 default only here, not in the end-edit handler.
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' An exemption or withholding choice is demanded only while ReasonCode is empty. Codes
            ' 0071 and 0073 to 0077 open FrmMuafiyetler, 9015 opens FrmKdvTevkifatListesi, and any
            ' other code passes silently. The prompt repeats on each leave until ReasonCode is
            ' filled.
            If DataGridKalemler.Item("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmMuafiyetler.TextBox3.Text = "Verilen Hizmet Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")

                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                        FrmKdvTevkifatListesi.Show()

                End Select
            End If
        End If


        ' Runs after the defaults and any prompt have been handled.
        Satirtoplamlarial()

    End Sub

    ''' <summary>
    ''' A double-click on Stok_Kodu reopens the service list, even for a row that already has a
    ''' service; discount rows are skipped.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then


                FrmHizmetListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                ' Makes the list a child of the same MDI container as this form.
                FrmHizmetListesi.MdiParent = Me.MdiParent
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmHizmetListesi.Show()
                ' Puts keyboard focus in the list grid, so the user can pick straight away.
                FrmHizmetListesi.DataGridView1.Focus()

            End If

        End If
    End Sub

    Private Sub DataGridView11_CellPainting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        ' Handles row headers only, where ColumnIndex is -1 and RowIndex is at least 0. The last
        ' grid row gets no number.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim RowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(RowNumber, DataGridKalemler.Font)
            ' The number is right-aligned in the header and centred vertically. For example, a
            ' header 40 wide with text 10 wide puts the text at x = 30.
            Dim location As PointF = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            ' The grid's normal painting is done first and the number is drawn on top of it.
            ' Handled stops the grid from painting the cell again over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(RowNumber, DataGridKalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' A click on the grid and the arrow keys below both call Hareketleri_Goster.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As System.EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Because a handler is attached, the grid shows no error dialog of its own. No context sets
    ''' ThrowException, so every data error ends here without a message.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires after the grid has already moved the current cell, so Hareketleri_Goster runs
    ''' for the new position. Other keys are ignored.
    ''' </summary>
    Private Sub DataGridView11_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Satirtoplamlarial runs first here, then the same exemption and withholding check as the
    ''' cell-leave handler. Leaving a row from a cell can therefore run that check in both handlers.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmMuafiyetler.TextBox3.Text = "Verilen Hizmet Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")

                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                        FrmKdvTevkifatListesi.Show()

                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' Numbers DataGridView12's row headers the same way as DataGridKalemler. Unlike that grid, the
    ''' bound here is Rows.Count, so the last row is numbered too.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            Dim RowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(RowNumber, DataGridView12.Font)
            Dim location As PointF = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(RowNumber, DataGridView12.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The radio button and tab are set before Hareketleri_Goster is called. This menu item selects
    ''' RadioButton2 and the first tab.
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Same sequence as the menu item above, but it selects RadioButton1 before switching to the
    ''' first tab.
    ''' </summary>
    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

End Class
