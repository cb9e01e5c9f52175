' Drives the line-item grid DataGridKalemler on the sales invoice form. It fills blank cells of
' the current row with zeros or formatted values, zeroes all amounts on discount rows, derives the
' net unit price from Birim_Fiyat2, and recomputes totals through Satirtoplamlarial after edits,
' cell leaves and row leaves. After an edit it checks the chosen unit against TBLSTOK, and on
' leaving a cell it asks for exemption or withholding details for certain tax codes. A click on
' the grid shows or hides the serial/lot tab by the row's Takip value and filters
' DataGridSeriLotListesi to the row's stock code, while SeriLotEkle adds entries tied to the
' current row. The edit, enter, leave and click handlers and SeriLotEkle take the row from
' DataGridKalemler.CurrentCell.RowIndex, not from the event arguments, so a current cell must
' exist when they run.
Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

#Region "Kalemler"
    Private Sub DataGridkalemler_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        ' A discount row is the only kind whose Indirim cell stays editable, and all of its price,
        ' tax, point and currency cells are forced to zero. Every other row type gets Indirim
        ' locked again on each edit.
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
            ' Clearing Kdv_D_H sends this row down the non-inclusive branch below, so Birim_Fiyat
            ' is copied from the zeroed Birim_Fiyat2.
            DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            ' Every column is made NotSortable each time a discount row is edited, so header
            ' clicks cannot reorder the lines afterwards.
            For kol = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(kol).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If


        ' With tax-inclusive pricing, Birim_Fiyat2 holds the gross price and the VAT is stripped
        ' out. For example, Birim_Fiyat2 = 118 and Kdv = 18 gives 118 / (118 / 100) = 100.0000.
        ' Otherwise the gross value is copied, rounded to four decimals.
        If DataGridKalemler("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        ' In VB, comparing a cell value to Nothing is also true for an empty string, so both blank
        ' and null cells are replaced with zero.
        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' Birim_Fiyat is stored as text formatted with FormatNumber to four decimals under the
            ' current culture. Later arithmetic relies on VB converting that text back to a
            ' number.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)

        End If

        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            ' Here Kdv_Tutari is formatted to four decimals; the CellLeave handler reformats it to
            ' two.
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        ' Totals are recomputed only after the blank cells above have been filled, so
        ' Satirtoplamlarial reads zeros rather than empty values.
        Satirtoplamlarial()

        ' The unit check runs only when unit, stock name and stock code are all filled in.
        If DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

                Dim Sayi1 As Integer

                ' Counts stock rows that match name, code, price unit and the company code from
                ' FrmGiris.txtsubekodu, with single quotes doubled inside each literal. The count
                ' is read back from Sayi1.
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Replace(DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value & "", "'", "''") & "' AND Stok_Kodu='" & Replace(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "", "'", "''") & "' AND  Fiyat_Birimi='" & Replace(DataGridKalemler("Birim", DataGridKalemler.CurrentCell.RowIndex).Value & "", "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text & "", "'", "''") & "'", "Sayi", 0, Sayi1)
                ' A zero count only raises an informational message; the chosen unit stays in the
                ' cell.
                If Sayi1 < 1 Then
                    Dim ksy As Integer = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " + Chr(13) + "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath + Chr(13) + "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

                Else

                End If
            End If
        End If
    End Sub
    Private Sub DataGridkalemler_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        ' A new or untyped row defaults to Malzeme as soon as any of its cells is entered, because
        ' an empty or Nothing value compares equal to "".
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"

        End If


    End Sub
    ''' <summary>
    ''' Runs each time the user leaves a cell, so the blank-to-zero normalisation and the tax-code
    ''' prompts below repeat on every cell exit.
    ''' </summary>
    Private Sub DataGridkalemler_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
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
        ' Unlike CellEndEdit, this also fills a blank Indirim with zero.
        If DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        ' Exemption and withholding prompts apply only to rows with stock code, stock name and
        ' type set, and only while ReasonCode is still empty. The prompt therefore reappears on
        ' every cell exit until a reason code is filled in.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then

                ' Codes are matched as exact strings, so a code stored with other padding or as a
                ' number falls through without a prompt.
                Select Case DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"

                        MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", vbOKOnly, "Istısna Zorunlulugu")
                        ' The context values are written into the default instance's text boxes
                        ' before Show, so the selection form opens already filled with them.
                        FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()

                    Case "9015"

                        MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", vbOKOnly, "Istısna Zorunlulugu")
                        FrmKdvTevkifatListesi.TextBox1.Text = "Satıs Faturası"
                        FrmKdvTevkifatListesi.Show()

                End Select

            End If
        End If

        ' Totals are recomputed even when no cell value changed.
        Satirtoplamlarial()

    End Sub
    Private Sub DataGridkalemler_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        ' Only row headers are drawn here (column index -1). The last row is skipped through
        ' Rows.Count - 1, so every other line shows an X marker.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim yazi As String = "X"
            Dim sizef As SizeF = e.Graphics.MeasureString(yazi, DataGridKalemler.Font)
            ' The X is right-aligned with 4 pixels of margin and vertically centred. For example,
            ' a 22-pixel-high header and a 14-pixel-high text give Y + (11 - 7) = Y + 4.
            Dim point As New PointF(e.CellBounds.Width - (sizef.Width + 4), e.CellBounds.Y + ((e.CellBounds.Height / 2) - sizef.Height / 2))
            ' The default header is painted first and the X is drawn over it. Setting Handled then
            ' stops the grid from painting the cell again and covering the marker.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(yazi, DataGridKalemler.Font, Brushes.Black, point)
            e.Handled = True

        End If

    End Sub
    Private Sub DataGridkalemler_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        ' RadioButton2 is checked before Hareketleri_Goster runs, the same order the cari menu
        ' item uses.
        RadioButton2.Checked = True
        Hareketleri_Goster()

        Dim Yetki_Sonuc As Boolean

        ' Permission 2600 is queried and its outcome read from Yetki_Sonuc. Without it, the
        ' serial/lot tab is left exactly as it was.
        Yetki_Sorgula("2600", Yetki_Sonuc)


        If Yetki_Sonuc = True Then

            ' Takip 0 removes the serial/lot tab, 2 shows it as lot and 1 as serial. Any other
            ' value leaves the tab untouched.
            If DataGridKalemler("Takip", DataGridKalemler.CurrentCell.RowIndex).Value = 0 Then
                TabControl1.TabPages.Remove(TabSeriLot)
            End If

            If DataGridKalemler("Takip", DataGridKalemler.CurrentCell.RowIndex).Value = 2 Then

                If TabControl1.TabPages.Contains(TabSeriLot) Then
                    TabControl1.SelectedTab = TabSeriLot
                Else
                    TabControl1.TabPages.Add(TabSeriLot)
                    TabControl1.SelectedTab = TabSeriLot
                End If

                BtnSeriLotEkle.Text = "Lot Numaraları"
                LblSeriLot.Text = "Lot Numaraları"
                TabSeriLot.Text = "Lot"

                ' Row is typed as Object, so the Cells and Visible accesses are late-bound.
                For Each Row As Object In DataGridSeriLotListesi.Rows

                    ' The filter is an exact match on the stock code.
                    If Row.Cells("SL_Stok_Kodu").Value.ToString = (DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "") Then
                        Row.Visible = True

                    Else
                        Row.Visible = False
                    End If

                Next

            End If


            ' This mirrors the lot branch, but labels the tab and button for serial numbers.
            If DataGridKalemler("Takip", DataGridKalemler.CurrentCell.RowIndex).Value = 1 Then

                If TabControl1.TabPages.Contains(TabSeriLot) Then
                    TabControl1.SelectedTab = TabSeriLot
                Else
                    TabControl1.TabPages.Add(TabSeriLot)
                    TabControl1.SelectedTab = TabSeriLot
                End If



                BtnSeriLotEkle.Text = "Seri Numaraları"
                LblSeriLot.Text = "Seri Numaraları"
                TabSeriLot.Text = "Seri"

                For Each Row As Object In DataGridSeriLotListesi.Rows

                    If Row.Cells("SL_Stok_Kodu").Value.ToString = (DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "") Then
                        Row.Visible = True

                    Else
                        Row.Visible = False
                    End If

                Next

            End If
        End If

    End Sub
    Public Sub SeriLotEkle(SLNo As String, SLBirim As String, SLAciklama As String)

        ' Rows.Insert(0, 1) adds one row at index 0, so the newest entry is on top and every
        ' Item(..., 0) below writes into it.
        Me.DataGridSeriLotListesi.Rows.Insert(0, 1)

        Me.DataGridSeriLotListesi.Item("SL_No", 0).Value = SLNo
        Me.DataGridSeriLotListesi.Item("SL_Aciklama", 0).Value = SLAciklama
        ' The entry takes its type from the current line's Takip and its quantity from Miktar. It
        ' is therefore bound to whichever line is current when this is called.
        Me.DataGridSeriLotListesi.Item("SL_Tur", 0).Value = Me.DataGridKalemler.Item("Takip", Me.DataGridKalemler.CurrentCell.RowIndex).Value
        ' SL_Stok_Kodu is the column the grid Click handler filters on, so the entry is shown only
        ' while a line with the same stock code is selected.
        Me.DataGridSeriLotListesi.Item("SL_Stok_Kodu", 0).Value = Me.DataGridKalemler.Item("Stok_Kodu", Me.DataGridKalemler.CurrentCell.RowIndex).Value
        Me.DataGridSeriLotListesi.Item("SL_Stok_Adi", 0).Value = Me.DataGridKalemler.Item("Stok_Adi", Me.DataGridKalemler.CurrentCell.RowIndex).Value
        Me.DataGridSeriLotListesi.Item("SL_Cari_Kodu", 0).Value = Me.txtcarikod.Text
        Me.DataGridSeriLotListesi.Item("SL_Cari_Adi", 0).Value = Me.txtcariadi.Text
        Me.DataGridSeriLotListesi.Item("SL_Birim", 0).Value = SLBirim
        Me.DataGridSeriLotListesi.Item("SL_Miktar", 0).Value = Me.DataGridKalemler.Item("Miktar", Me.DataGridKalemler.CurrentCell.RowIndex).Value


    End Sub
    ''' <summary>
    ''' Attaching this handler keeps the grid from showing its default data-error dialog. No context
    ''' gets any other handling here.
    ''' </summary>
    Private Sub DataGridkalemler_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError

        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then


        End If

    End Sub


    Private Sub DataGridkalemler_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        ' Leaving a row triggers one more totals pass, which also covers rows left without any
        ' cell edit.
        Satirtoplamlarial()
    End Sub
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Unlike the item grid, every row including the last one gets a header number.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            ' Row numbers are 1-based, so row index 0 shows "1". They are right-aligned with no
            ' margin.
            Dim yazi As String = (e.RowIndex + 1).ToString()
            Dim sizef As SizeF = e.Graphics.MeasureString(yazi, DataGridView12.Font)
            Dim point As New PointF(e.CellBounds.Width - sizef.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - sizef.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(yazi, DataGridView12.Font, Brushes.Black, point)
            e.Handled = True

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Checks RadioButton2 and switches to the first tab before Hareketleri_Goster runs, so the
    ''' movements list uses that choice and is visible.
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0

        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' Same sequence as the cari menu item, but it checks RadioButton1 instead.
    ''' </summary>
    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0

        Hareketleri_Goster()
    End Sub

End Class
