' Manages the item grid (DataGridKalemler) of the returned-goods dispatch form, the row-number
' drawing for three grids, and the loading, previewing and designing of FastReport layouts. Cell
' edit, leave and row leave events fill empty cells with zeros and format prices before
' BirimHesapla and Satirtoplamlarial run. The unit a user types is checked against TBLSTOK for the
' branch code in FrmGiris.txtsubekodu. Entering or double-clicking the Stok_Kodu column opens
' FrmStokListesi. Dizayn_Ac must run first, because it fills ListView1, and Button15 or Button16
' then pass the focused layout name to Irsaliye_Hazırla, which queries five tables over the shared
' baglanti connection and registers them with the report.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmVerilenIadeIrsaliyesi
    ''' <summary>
    ''' All cell access goes through CurrentCell.RowIndex, not e.RowIndex. For an "Indirim" row the
    ''' Indirim cell becomes editable and every amount is zeroed. Other rows get Indirim locked. The
    ''' tax mode and net price are then derived, empty cells are filled, and the unit is checked
    ''' last.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit


        Dim sonuc As Integer

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False

            ' Birim_Fiyat2 is zeroed too, so the net price derived below also comes out as 0.0000
            ' for a discount row.
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)

            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            ' Sorting is switched off for every column of the grid, not just this row, and this is
            ' repeated on each edit of a discount row.
            For k = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' Under VB late-bound comparison an empty string equals Nothing, so a blank tax-mode cell
        ' also takes the form-level kdvstr. The Dahil test below then always has a value to
        ' compare.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            ' Tax-included price is turned into a net price by dividing by (100 + Kdv) / 100. For
            ' example, Birim_Fiyat2 118 with Kdv 18 gives 118 / 1.18 = 100.0000.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else

            ' For any mode other than "Dahil", Birim_Fiyat2 is taken as already net and needs a
            ' numeric value for CDbl. For example, 12.34567 becomes 12.3457.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)

        End If

        ' For numeric cells, VB treats Nothing as 0 in this comparison, so a cell already holding
        ' 0 also passes the test and is simply set to 0 again.
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' FormatNumber returns text under the current regional settings, so Birim_Fiyat is left
        ' holding a formatted string with four decimals rather than a number.
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        ' The tax amount is kept at two decimals, while unit prices keep four.
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
        End If

        ' Both calls come after every cell has been normalized, so they never see an empty Miktar,
        ' Birim_Fiyat, Kdv or Tutar. BirimHesapla runs before Satirtoplamlarial.
        BirimHesapla()
        Satirtoplamlarial()

        ' The stock check runs only when the unit, stock name and stock code are all filled in.
        ' VB's And evaluates all of its operands.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                Dim sorgubirim As New SqlCommand("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi=@Stok_Adi AND Stok_Kodu=@Stok_Kodu AND  Fiyat_Birimi=@Fiyat_Birimi AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                sorgubirim.Parameters.AddWithValue("@Stok_Adi", CStr(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                sorgubirim.Parameters.AddWithValue("@Stok_Kodu", CStr(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                sorgubirim.Parameters.AddWithValue("@Fiyat_Birimi", CStr(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value))
                sorgubirim.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim tablobirim As New DataTable
                Dim adaptorbirim As New SqlDataAdapter(sorgubirim)
                adaptorbirim.Fill(tablobirim)
                ' COUNT always returns exactly one row, so Rows(0) exists. A result of 0 means no
                ' stock record for this branch pairs this name and code with the typed price unit.
                sonuc = CInt(tablobirim.Rows(0)("Sayi"))
                ' The warning is informational only. The typed unit stays in the cell, and the
                ' handler returns after the message box closes.
                If sonuc < 1 Then
                    Dim mevcutsatir As Integer
                    mevcutsatir = DataGridKalemler.CurrentCell.RowIndex
                    Dim secim As Integer = MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & _
                    Application.ExecutablePath & Chr(13) &
                    "Gecerli Modul : Irsaliye\Satış Irsaliyesi", MsgBoxStyle.Information + Microsoft.VisualBasic.MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                    Exit Sub
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' A row with no type gets "Malzeme" first. That makes the third condition below true for a new
    ''' row, so entering its Stok_Kodu cell opens the stock list straight away.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
        End If

        ' The stock list opens on entry only while both code and name are still empty, so
        ' re-entering a filled row does not reopen it. Discount rows never open it.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then

                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                    ' TextBox6 on FrmStokListesi is given this module's caption before Show.
                    ' TextBox2 is then selected and focused so the user can type a search at once.
                    FrmStokListesi.TextBox6.Text = "Verilen Iade Irsaliyesi"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every cell the user leaves. It repeats the empty-cell filling and formatting of
    ''' CellEndEdit, adds Indirim defaulting to 0, and recomputes totals. It skips the tax-mode
    ''' derivation and the unit check.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave

        Dim msg As String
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
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDec(0), 2)
        End If
        ' Indirim is filled here but not in CellEndEdit, so it becomes 0 at the latest when the
        ' user leaves the cell.
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
        End If
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Unlike CellEnter, a double-click on Stok_Kodu opens the list even when the row already has a
    ''' stock. FrmStokListesi is cleared with Temizle and placed under this form's MDI parent before
    ''' it is shown.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Verilen Iade Irsaliyesi"
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Numbers only the row headers (column index -1) of data rows. The upper bound Rows.Count - 1
    ''' leaves the last row, the grid's new-entry row, without a number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        ' Sıra numarası ekleme: Eğer hücre sıra numarası sütunundaysa
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            ' Sıra numarasını oluştur
            Dim rowNumber As String = (e.RowIndex + 1).ToString()

            ' Yazı tipini ve yazı boyutunu ayarla
            Dim font As Font = DataGridKalemler.Font
            ' The number is right-aligned against the header width and centred vertically. For
            ' example, a header 41 wide with text 13 wide gives x = 28. A cell at Y 50 and 22 high
            ' with text 14 high gives y = 50 + 11 - 7 = 54.
            Dim sizeF As SizeF = e.Graphics.MeasureString(rowNumber, font)
            Dim rowHeight As Single = e.CellBounds.Height
            Dim x As Single = e.CellBounds.Width - sizeF.Width
            Dim y As Single = e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizeF.Height / 2))
            Dim newPoint As New PointF(x, y)

            ' Hücre içindeki varsayılan paint işlemini çağır
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' Sıra numarasını çiz
            e.Graphics.DrawString(rowNumber, font, Brushes.Black, newPoint)

            ' Varsayılan çizimi iptal et
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A click and the arrow keys (in KeyUp below) both call Hareketleri_Goster, so it follows both
    ''' mouse and keyboard navigation.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Attaching this handler stops the grid from showing its own error dialog. The context test
    ''' has no body, so every data error ends here with no action.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub

    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub
    ''' <summary>
    ''' Totals are also recomputed when the row changes, in addition to the cell-level events above.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()

    End Sub

    ''' <summary>
    ''' Same drawing as the item grid, but the bound is Rows.Count, so every row of DataGridView12
    ''' gets a number, including the last.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Sıra numarası ekleme: Eğer hücre sıra numarası sütunundaysa
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            ' Sıra numarasını oluştur
            Dim rowNumber As String = (e.RowIndex + 1).ToString()

            ' Yazı tipini ve yazı boyutunu ayarla
            Dim font As Font = DataGridView12.Font
            Dim sizeF As SizeF = e.Graphics.MeasureString(rowNumber, font)
            Dim rowHeight As Single = e.CellBounds.Height
            Dim x As Single = e.CellBounds.Width - sizeF.Width
            Dim y As Single = e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizeF.Height / 2))
            Dim newPoint As New PointF(x, y)

            ' Hücre içindeki varsayılan paint işlemini çağır
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' Sıra numarasını çiz
            e.Graphics.DrawString(rowNumber, font, Brushes.Black, newPoint)

            ' Varsayılan çizimi iptal et
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Same numbering for DataGridView6, again covering every row up to Rows.Count - 1.
    ''' </summary>
    Private Sub DataGridView6_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView6.CellPainting
        ' Sıra numarası ekleme: Eğer hücre sıra numarası sütunundaysa
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView6.Rows.Count Then
            ' Sıra numarasını oluştur
            Dim rowNumber As String = (e.RowIndex + 1).ToString()

            ' Yazı tipini ve yazı boyutunu ayarla
            Dim font As Font = DataGridView6.Font
            Dim sizeF As SizeF = e.Graphics.MeasureString(rowNumber, font)
            Dim rowHeight As Single = e.CellBounds.Height
            Dim x As Single = e.CellBounds.Width - sizeF.Width
            Dim y As Single = e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizeF.Height / 2))
            Dim newPoint As New PointF(x, y)

            ' Hücre içindeki varsayılan paint işlemini çağır
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            ' Sıra numarasını çiz
            e.Graphics.DrawString(rowNumber, font, Brushes.Black, newPoint)

            ' Varsayılan çizimi iptal et
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the 'Irsaliye' layouts of the current branch into DataGridView10 through a
    ''' BindingSource. The names are then read back from that grid's Dizayn_Adi column into
    ''' ListView1 with image index 0, so the grid must be bound before the loop runs.
    ''' </summary>
    Sub Dizayn_Ac()
        Dim komut As String
        Dim tablo As New DataSet
        Dim veriayar As New BindingSource
        komut = "SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Irsaliye' AND Sirket_Kodu=@Sirket_Kodu"
        Dim sorgu As New SqlCommand(komut, baglanti)
        sorgu.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adaptor As New SqlDataAdapter(sorgu)
        adaptor.Fill(tablo, "dizayn")
        veriayar.DataSource = tablo.Tables("dizayn")
        DataGridView10.DataSource = veriayar
        DataGridView10.Refresh()
        ListView1.Items.Clear()

        For i = 0 To veriayar.Count - 1
            ListView1.Items.Add(CStr(DataGridView10.Item("Dizayn_Adi", i).Value), 0)

        Next
        ' Centres the print panel on the form. The division gives a Double that VB rounds to even
        ' when assigning to an Integer, so (801 - 300) / 2 = 250.5 becomes 250.
        YazdirmaPaneli.Location = New Point(((Me.Width - YazdirmaPaneli.Width) / 2), ((Me.Height - YazdirmaPaneli.Height) / 2))
        YazdirmaPaneli.Visible = True


    End Sub

    ''' <summary>
    ''' All five queries key on this form's TxtIslemNo.Text and the given sirket_kodu, and the
    ''' account query also uses Cari_Kod. The layout file is chosen by Dizayn_Adi, and goruntu
    ''' selects preview or designer.
    ''' </summary>
    Sub Irsaliye_Hazırla(Dizayn_Adi As String, irsaliye_No As String, Cari_Kod As String, cari_Adi As String, sirket_kodu As String, goruntu As String)

        ' SQLQuery to SQLQuery5 are shared fields, overwritten on each call. SQLQuery2 and
        ' SQLQuery4 have the same text, so the header and "other" data sources receive the same
        ' rows.
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Gives one row per VAT rate and dispatch number, excluding zero rates. For example, two
        ' lines at rate 18 with Kdv_Tutari 9 and 27 give one row with Kdv 18 and Kdv_Tutari 36.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Irsaliye_No FROM TBL_SDIRSALIYE where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Irsaliye_No"

        Dim tablecari As DataTable

        Dim BindingSourcecari As New BindingSource
        Dim tablecomcari As New DataSet
        Dim SQLcari = SQLQuery
        Dim sorgucari As New SqlCommand(SQLcari, baglanti)
        sorgucari.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        sorgucari.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim SDAcari As New SqlDataAdapter(sorgucari)

        ' ExecuteNonQuery needs baglanti to be open already, and it runs the SELECT once with no
        ' use of its result. Fill then runs the same query again to load the table. The other four
        ' queries follow the same pattern.
        sorgucari.ExecuteNonQuery()

        tablecari = New DataTable

        SDAcari.Fill(tablecari)

        'İrsaliye Atamaları

        Dim tablegenel As DataTable

        Dim BindingSourcegenel As New BindingSource
        Dim tablecomgenel As New DataSet
        Dim SQLgenel = SQLQuery2
        Dim sorggenel As New SqlCommand(SQLgenel, baglanti)
        sorggenel.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sorggenel.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim SDAgenel As New SqlDataAdapter(sorggenel)

        sorggenel.ExecuteNonQuery()

        tablegenel = New DataTable

        SDAgenel.Fill(tablegenel)


        Dim tabledetay As DataTable

        Dim BindingSourcedetay As New BindingSource
        Dim tablecomdetay As New DataSet
        Dim SQLdetay = SQLQuery3
        Dim sorgdetay As New SqlCommand(SQLdetay, baglanti)
        sorgdetay.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sorgdetay.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim SDAdetay As New SqlDataAdapter(sorgdetay)

        sorgdetay.ExecuteNonQuery()

        tabledetay = New DataTable

        SDAdetay.Fill(tabledetay)


        Dim tabledigerirsaliye As DataTable

        Dim BindingSourcediger As New BindingSource
        Dim tablecomdiger As New DataSet
        Dim SQLDiger = SQLQuery4
        Dim sorgdiger As New SqlCommand(SQLDiger, baglanti)
        sorgdiger.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sorgdiger.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim SDAdiger As New SqlDataAdapter(sorgdiger)

        sorgdiger.ExecuteNonQuery()

        tabledigerirsaliye = New DataTable

        SDAdiger.Fill(tabledigerirsaliye)
        Dim tableirsaliyekdv As DataTable

        Dim BindingSourcekdv As New BindingSource
        Dim tablecomkdv As New DataSet
        Dim SQLkdv = SQLQuery5
        Dim sorgkdv As New SqlCommand(SQLkdv, baglanti)
        sorgkdv.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sorgkdv.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim SDAkdv As New SqlDataAdapter(sorgkdv)

        sorgkdv.ExecuteNonQuery()

        tableirsaliyekdv = New DataTable

        SDAkdv.Fill(tableirsaliyekdv)
        ' A new Report is created on each call and stored in the shared report1 field. The layout
        ' is read from the raporlar folder under the startup path, named after the chosen design.
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")

        ' The names given here are the ones the .frx layout binds to, so renaming a source here
        ' means editing every layout that uses it.
        report1.RegisterData(tablecari, "Cari Bilgiler")
        report1.RegisterData(tablegenel, "Genel Irsaliye Bilgileri")
        report1.RegisterData(tabledetay, "Detay Irsaliye Bilgileri")
        report1.RegisterData(tabledigerirsaliye, "Diger Irsaliye Bilgileri")
        report1.RegisterData(tableirsaliyekdv, "Irsaliye Kdv Tutarları")

        ' Each registered source is enabled so the layout can read its rows.
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Detay Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Diger Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Irsaliye Kdv Tutarları").Enabled = True

        ' Only the exact text "show" previews the report and then refreshes FrmIrsaliyeler through
        ' YeniLoad. Any other value, such as Button16's "design", opens the designer instead.
        If goruntu = "show" Then
            report1.Show()
            FrmIrsaliyeler.YeniLoad()
        Else
            report1.Design()

        End If
    End Sub
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        ' If the first call throws, for example because no list item is focused, the list is
        ' selected and the call is tried once more. A second failure is shown to the user.
        Try
            Irsaliye_Hazırla(ListView1.FocusedItem.Text, txtirsaliyeno.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
        Catch ex As Exception
            ListView1.Select()
            Try
                Irsaliye_Hazırla(ListView1.FocusedItem.Text, txtirsaliyeno.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Same retry pattern as Button15, but it opens the chosen layout in the designer.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            Irsaliye_Hazırla(ListView1.FocusedItem.Text, txtirsaliyeno.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            ListView1.Select()
            Try
                Irsaliye_Hazırla(ListView1.FocusedItem.Text, txtirsaliyeno.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try


    End Sub

    ''' <summary>
    ''' Hides the print panel opened by Dizayn_Ac. The loaded layout list stays in ListView1.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        YazdirmaPaneli.Visible = False
    End Sub

    ''' <summary>
    ''' Printing is handed to Irsaliye_Yazdir, which does not go through the layout chosen in
    ''' ListView1 here.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Irsaliye_Yazdir()
    End Sub

End Class
