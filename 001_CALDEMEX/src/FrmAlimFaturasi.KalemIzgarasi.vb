' Handles the line-item grid of the purchase invoice form. After an edit, it resets discount rows
' and derives the net unit price from Birim_Fiyat2. Blank cells are filled with zero and amounts
' are reformatted to fixed decimals, and row totals are recomputed through Satirtoplamlarial on
' cell edit, cell leave and row leave. Depending on the cell and row state, it opens the stock,
' tax, exemption or withholding pick forms, each tagged with the text "Alım Faturası" before being
' shown. Every handler works on the row of DataGridKalemler.CurrentCell, not on the event's own
' row index.
Imports System.Data.SqlClient
Imports RestSharp

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a cell edit ends. It reshapes the row by its Tur value, recomputes Birim_Fiyat,
    ''' fills blank cells, may look up a barcode, recalculates totals and finally checks the chosen
    ''' unit against the stock table. The order matters because the unit-price step reads Kdv_D_H
    ''' and Birim_Fiyat2, and the discount branch has already overwritten both.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        ' A discount row carries no quantity, price or tax. Every amount column is zeroed, and the
        ' Indirim cell is the only one unlocked for entry. Any other Tur locks Indirim again.
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then

            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False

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

            ' Only the discount branch reaches this loop, and it turns off header sorting for
            ' every column of the grid, not just this row.
            Dim sayisi As Integer = DataGridKalemler.Columns.Count - 1

            For f = 0 To sayisi

                DataGridKalemler.Columns(f).SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable

            Next

        Else

            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True


        End If

        ' With Kdv_D_H "Dahil", Birim_Fiyat2 is taken as tax-inclusive and the tax is divided out.
        ' For example, Birim_Fiyat2 118 with Kdv 18 gives 118 / (118 / 100) = 100.0000. Any other
        ' Kdv_D_H copies Birim_Fiyat2 unchanged, and an empty Birim_Fiyat2 becomes 0.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then

            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)

        Else


            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(If(Convert.ToString(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value) = "", 0, CDbl(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value)), 4)

        End If

        ' Blank cells get a zero so the cell never stays empty before Satirtoplamlarial runs
        ' below.
        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        Else

        End If

        ' FormatNumber stores the price back as culture-formatted text with four decimals. For
        ' example, 1234.5 becomes "1,234.5000" under an English culture, and Kdv_Tutari below gets
        ' two decimals the same way.
        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

        Else

            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)

        End If

        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        Else

            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)

        End If

        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        Else


        End If


        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)

        Else

        End If


        ' The barcode lookup runs only when the edited cell is Barkod_Kodu itself, so editing
        ' other cells of a barcoded row does not repeat it.
        If DataGridKalemler.Columns("Barkod_Kodu").Index = DataGridKalemler.CurrentCell.ColumnIndex Then

            barkodkoduara(DataGridKalemler("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)

        End If

        Satirtoplamlarial()



        ' The unit check runs only when Birim, Stok_Adi and Stok_Kodu are all filled. It counts
        ' TBLSTOK rows that match name, code, Fiyat_Birimi and the branch code from the login
        ' form. Single quotes are doubled before each value is spliced into the SQL text.
        If Not DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then

            If DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

                Dim say As Integer = 0

                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Convert.ToString(DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND Stok_Kodu='" & Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND  Fiyat_Birimi='" & Convert.ToString(DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Sayi", 0, say)

                ' A count below 1 only produces a warning. The unit stays in the cell as entered.
                If say < 1 Then

                    Dim bizim_R As Integer = DataGridKalemler.CurrentCell.RowIndex


                    MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : " & "Fatura" & "\" & "Alım Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

                Else

                End If

            End If

        Else


        End If

    End Sub

    ''' <summary>
    ''' Runs on entering a cell. A blank Tur becomes "Malzeme" first, so the Tur tests that follow
    ''' see a value. A row with code and name opens the tax list on entering an empty Vergi_Kodu
    ''' cell. A row with neither opens the stock list on entering Stok_Kodu, unless it is a discount
    ''' row.
    ''' </summary>
    Private Sub DataGridView11_CellEnter1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter

        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"

        End If

        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then


            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then

                If DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then
                    FrmVergiListesi.TextBox1.Text = "Alım Faturası"
                    FrmVergiListesi.Show()


                Else


                End If
            End If


        End If


        ' Here both Stok_Kodu and Stok_Adi must be empty. Once a stock is picked, entering
        ' Stok_Kodu no longer reopens the list, and the double-click handler is needed for that.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then


            If Not DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then

                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                    FrmStokListesi.TextBox6.Text = "Alım Faturası"
                    FrmStokListesi.Show()
                    ' The stock list's TextBox2 text is selected and focused, so typing replaces
                    ' any earlier text.
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()

                End If

            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on leaving a cell. It fills blank Miktar, Kdv, Tutar, Kdv_Tutari and Indirim with zero
    ''' and reformats the price and tax amount. A complete row is then checked for a missing reason
    ''' code before totals are recomputed.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave

        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0


        Else

        End If

        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

        Else

            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)


        End If

        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        Else

            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)


        End If


        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0


        Else


        End If

        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)


        Else

        End If

        If DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = vbNullString Then

            DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0


        Else


        End If

        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            ' While ReasonCode stays empty, the prompt and form below come back every time any
            ' cell of the row is left.
            If DataGridKalemler("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then


                Select Case DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value

                    ' These six tax codes open the exemption form at line level ("Satır") with
                    ' type "OTV". This is unlike the header buttons further down, which pass "Ft
                    ' Baslık".
                    Case "0071", "0073", "0074", "0075", "0076", "0077"

                        MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")


                        FrmMuafiyetler.TextBox3.Text = "Alım Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()

                    ' Code 9015 asks for withholding data instead and opens the withholding list.
                    ' All other codes need nothing.
                    Case "9015"

                        MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")

                        FrmKdvTevkifatListesi.TextBox1.Text = "Alım Faturası"

                        FrmKdvTevkifatListesi.Show()


                    Case Else

                End Select


            End If

        End If
        ' Totals are recomputed on every cell leave, whether or not the row is complete.
        Satirtoplamlarial()

    End Sub

    ''' <summary>
    ''' On a double-click in Stok_Kodu of a non-discount row, it opens the stock list even when the
    ''' row already holds a stock. Temizle resets the list first, and the list joins this form's MDI
    ''' parent.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick

        If Not DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then


            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                FrmStokListesi.Temizle()

                FrmStokListesi.TextBox6.Text = "Alım Faturası"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()

            End If


        End If


    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in the row header, right-aligned and vertically centred. For
    ''' example, row index 4 in a 20-pixel header with 12-pixel text shows "5" at Y + 10 - 6. The
    ''' last row, the new-row placeholder when adding is allowed, gets no number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting

        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim rowIdx = (e.RowIndex + 1).ToString()
            Dim size = e.Graphics.MeasureString(rowIdx, DataGridKalemler.Font)
            Dim location = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2.0) - (size.Height / 2)))
            ' The default header is painted first and the number drawn over it. Setting Handled
            ' stops the grid from painting again and hiding the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridKalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicks and the arrow keys below both call Hareketleri_Goster, so mouse and keyboard
    ''' navigation refresh it alike.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click


        Hareketleri_Goster()


    End Sub


    ''' <summary>
    ''' Because a handler exists, the grid does not show its default error dialog. The context test
    ''' has an empty body, so every data error ends here with no action.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If


    End Sub

    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()

        End If

    End Sub

    ''' <summary>
    ''' Leaving a row recomputes totals once more, after the cell-level handlers have run.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave


        Satirtoplamlarial()


    End Sub

    ''' <summary>
    ''' Opens the exemption form for the whole invoice ("Ft Baslık") with type KDV. Button19 below
    ''' does the same for OTV.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click

        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Alım Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click


        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Alım Faturası"
        FrmMuafiyetler.Show()
    End Sub

    ''' <summary>
    ''' Hides Panel1. Nothing else on the form is reset.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Panel1.Visible = False

    End Sub

    ''' <summary>
    ''' Unlike CellEnter, a double-click in Vergi_Kodu of a complete row opens the tax list even
    ''' when a code is already set, which lets the user change it.
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick

        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then

                FrmVergiListesi.TextBox1.Text = "Alım Faturası"

                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()


            End If

        End If

    End Sub


    ''' <summary>
    ''' Checks RadioButton3 before switching to the second tab, so Teklifleri_Goster runs with that
    ''' choice in place. The next menu item differs only by checking RadioButton4.
    ''' </summary>
    Private Sub StokKartınaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitTekliflerToolStripMenuItem.Click

        RadioButton3.Checked = True

        TabControl1.SelectedIndex = 1

        Teklifleri_Goster()

    End Sub

    Private Sub CariKartaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitTekliflerToolStripMenuItem.Click

        RadioButton4.Checked = True

        TabControl1.SelectedIndex = 1

        Teklifleri_Goster()


    End Sub

End Class
