' Drives a received price-difference invoice form: picking the customer, editing the line-item
' grid `DataGridkalemler`, and showing stock movements for the selected line. The customer buttons
' and the grid's cell events open helper list forms (`FrmCariListe`, `FrmVergiListesi`,
' `FrmStokListesi`), each tagged with the same module caption. `Deger_Oku` is the shared
' single-value query helper used by `Cari_Kontrol_Yap` and by the unit check in `CellEndEdit`. All
' queries run on the shared `baglanti` connection and are scoped by the company code in
' `FrmGiris.txtsubekodu`. After each cell edit, the row's values are normalized first, and only
' then are `BirimHesapla` and `Satirtoplamlarial` called.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the customer list inside the same MDI parent. The module caption is written into its
    ''' `TextBox6` before `Temizle` and `Show`, and the same caption string is used for the tax and
    ''' stock lists from this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Fiyat Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Does exactly what `Button1_Click` does, so either button leads to the same customer list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Fiyat Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' The focus handlers come in pairs: `GotFocus` highlights the box in light yellow and its
    ''' label in blue, and `LostFocus` restores white and black.
    ''' </summary>
    Private Sub TextBox30_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox30.GotFocus
        TextBox30.BackColor = Color.LightYellow
        Label28.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox30_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox30.LostFocus
        TextBox30.BackColor = Color.White
        Label28.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' The method name says `TextBox29`, but the `Handles` clause binds it to `txtIrsaliyeno`, and
    ''' `Label27` is the label it colors.
    ''' </summary>
    Private Sub TextBox29_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIrsaliyeno.GotFocus
        txtIrsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub


    Private Sub TextBox29_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIrsaliyeno.LostFocus
        txtIrsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Here the caption color goes to the whole `GroupBox10` rather than a single label, so every
    ''' control in that group that inherits `ForeColor` turns blue too.
    ''' </summary>
    Private Sub TextBox31_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox31_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Fills `DataGridView12` with stock movements for the stock on the current line-item row. It
    ''' acts only when the "Hareketler" tab is selected and `RowCount - 1 &gt; 0`, i.e. at least two
    ''' grid rows. For example, one filled row plus the new-row placeholder gives 2 - 1 = 1, so it
    ''' runs.
    ''' </summary>
    Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridkalemler.RowCount - 1 > 0 Then
            ' `RadioButton1` lists every movement of this stock in the company. `RadioButton2`'s
            ' query additionally filters by the customer in `txtcarikod`. If neither is checked,
            ' the grid is left as it was.
            If RadioButton1.Checked = True Then
                Dim bindingsource As New BindingSource
                Dim dataset As New DataSet
                Dim listele As String
                ' Rows are matched on both stock code and stock name, limited to `F='0'`, and
                ' listed newest first.
                listele = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command As New SqlCommand(listele, baglanti)
                ' The row comes from `CurrentCell`, so a current cell must exist.
                ' `Convert.ToString` turns an empty cell into an empty string rather than Nothing.
                command.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da As New SqlDataAdapter(command)
                ' `SqlDataAdapter.Fill` opens the connection itself if it is closed and closes it
                ' again afterwards. A new `DataSet` and `BindingSource` replace the previous
                ' binding on each call.
                da.Fill(dataset, "TBLSTOKhar")
                bindingsource.DataSource = dataset.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingsource
                DataGridView12.Refresh()
                ' These column names must match the `SELECT` list exactly; a renamed column in the
                ' query would make the `Columns(...)` lookup fail here.
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If
            If RadioButton2.Checked = True Then
                Dim bindingsource As New BindingSource
                Dim dataset As New DataSet
                Dim listele As String
                ' Same query as the `RadioButton1` branch with an added `Cari_Kodu` filter. An
                ' empty `txtcarikod` therefore matches only movements whose customer code is
                ' empty.
                listele = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command As New SqlCommand(listele, baglanti)
                command.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da As New SqlDataAdapter(command)
                da.Fill(dataset, "TBLSTOKhar")
                bindingsource.DataSource = dataset.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingsource
                DataGridView12.Refresh()
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the movement grid on every click of the tab control, including clicks that stay on
    ''' the same tab.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIptal.Click
        Dim b As Integer

        b = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "© Cyletix Yazılım")
        ' Any answer but Yes keeps the form and its changes.
        If b = vbYes Then
            Close()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs the command, fills a fresh table, and returns column `alan` of the first row. When
    ''' there are no rows or the value is `DBNull`, it returns `varsayilan` instead. For example, an
    ''' unknown customer code makes the `Kilit` query return the default `""`. `alan` must be a
    ''' column the query selects.
    ''' </summary>
    Private Function Deger_Oku(ByVal command As SqlCommand, ByVal alan As String, ByVal varsayilan As Object) As Object
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(command)
        da.Fill(tablo)
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then
            Return tablo.Rows(0)(alan)
        End If
        Return varsayilan
    End Function
    Sub Cari_Kontrol_Yap()
        ' Stores the customer's price type in the form field `fiyatturu`; it becomes an empty
        ' string when the customer is not found in this company.
        Dim fiyatCommand As New SqlCommand("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
        fiyatCommand.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
        fiyatCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        fiyatturu = Convert.ToString(Deger_Oku(fiyatCommand, "Fiyat_Turu", ""))
        Dim Cari_Kilit As String
        Dim kilitCommand As New SqlCommand("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
        kilitCommand.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
        kilitCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Cari_Kilit = Convert.ToString(Deger_Oku(kilitCommand, "Kilit", ""))
        ' Three outcomes: an empty value means no customer row or a null lock field and shows the
        ' "unreachable" warning; "Etkin" blocks the customer; any other text lets the customer
        ' through silently.
        If Cari_Kilit <> "" Then
            If Cari_Kilit = "Etkin" Then
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                ' Clearing both code and name removes the locked customer from the form, so the
                ' user must pick another.
                txtcarikod.Text = "" : txtcariadi.Text = ""
            Else
            End If
        Else
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
    Private Sub DataGridView11_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellClick
        ' Defaults an empty type to "Malzeme". In VB's loose comparison a Nothing cell also equals
        ' "", so a brand-new row gets the default too.
        If DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
    End Sub
    Private Sub DataGridView11_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellDoubleClick
        ' Opens the tax list only on the `Vergi_Kodu` column of a row whose stock code, stock name
        ' and type are all filled. Unlike `CellEnter`, it does so even when a tax code is already
        ' set, which lets the user replace it.
        If DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Alınan Fiyat Farkı Faturası"
                DataGridkalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Normalizes the edited row and recomputes it. An "Indirim" row has its amounts zeroed and its
    ''' `Indirim` cell unlocked, while every other type keeps `Indirim` read-only. The net unit
    ''' price is then derived from `Birim_Fiyat2`, blanks are filled with zeros, and the totals
    ''' routines run.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellEndEdit
        Dim c As Integer
        If DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridkalemler.Rows(DataGridkalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = 0
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridkalemler.Item("Kdv_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = 0
            DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value = 0
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridkalemler.Item("Doviz_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = 0
            DataGridkalemler.Item("Dovizli_Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridkalemler.Item("Vergi_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            ' "" compares equal to Nothing below, so this empty value is immediately replaced by
            ' the default `kdvstr`.
            DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = ""
            DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            ' This loop switches sorting off for every column of the grid, not just for this row,
            ' and the grid stays unsortable after later edits.
            For i As Integer = 0 To DataGridkalemler.Columns.Count - 1
                DataGridkalemler.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridkalemler.Rows(DataGridkalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If
        ' This default is applied before the price conversion below, so a row with no Kdv_D_H yet
        ' is converted according to the default.
        If DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        If DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            ' For a VAT-inclusive price, VAT is removed: `Birim_Fiyat2 / ((100 + Kdv) / 100)`,
            ' rounded to four places. For example, 118 with `Kdv` 18 gives 118 / 1.18 = 100.0000.
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value / ((100 + DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            ' For any other setting, the entered price is copied as is; an empty `Birim_Fiyat2`
            ' becomes 0 instead of failing in `CDbl`.
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(If(Convert.ToString(DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value) = "", 0, CDbl(DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value)), 4)
        End If
        ' These checks fill blank cells with zeros so the later steps read numbers. Because 0 also
        ' equals Nothing in VB, a cell already holding 0 is simply rewritten with 0.
        If DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' `FormatNumber` returns text with four decimals (two for `Kdv_Tutari`), so these
            ' cells hold formatted strings rather than numbers.
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value, 4)
        End If
        If DataGridkalemler.Item("Kdv_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Kdv_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridkalemler.Item("Kdv_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("Kdv_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value, 2)
        End If
        If DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If

        ' Called only after the cells above are normalized, with the unit totals first and then
        ' the row totals.
        BirimHesapla()
        Satirtoplamlarial()
        If DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then

                ' Checks that the chosen unit exists as a `Fiyat_Birimi` for this stock code and
                ' name in the company. A count below 1 only shows a warning; the row's values stay
                ' as entered.
                Dim sayiCommand As New SqlCommand("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi=@Stok_Adi AND Stok_Kodu=@Stok_Kodu AND  Fiyat_Birimi=@Fiyat_Birimi AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                sayiCommand.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value))
                sayiCommand.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value))
                sayiCommand.Parameters.AddWithValue("@Fiyat_Birimi", Convert.ToString(DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value))
                sayiCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                ' `COUNT` always returns one row, so the default 0 applies only if the value comes
                ' back null.
                c = Convert.ToInt32(Deger_Oku(sayiCommand, "Sayi", 0))

                If c < 1 Then
                    Dim G As Integer = DataGridkalemler.CurrentCell.RowIndex

                    Dim b As Integer
                    b = MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Else
                End If
            Else
            End If
        Else
        End If

    End Sub
    Private Sub DataGridView11_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridkalemler.CellEnter
        ' The type is defaulted before the checks below, so on a fresh row `Tur` is already
        ' "Malzeme" and the stock-list branch can apply.
        If DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        If DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns("Vergi_Kodu").Index Then
                ' On entering the tax column, the tax list opens only while no tax code is set, so
                ' moving through a completed row does not reopen it.
                If DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = "" Or DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Alınan Fiyat Farkı Faturası"
                    FrmVergiListesi.Show()
                End If
            End If
        End If
        ' On a row with no stock code or name and a type other than "Indirim", entering the
        ' `Stok_Kodu` column opens the stock list with its search box `TextBox2` selected and
        ' focused for typing.
        If DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = "" And DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value = "" And DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Alınan Fiyat Farkı Faturası"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub
End Class
