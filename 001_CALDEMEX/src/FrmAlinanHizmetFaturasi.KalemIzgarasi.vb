' Keeps the DataGridKalemler item grid of FrmAlinanHizmetFaturasi consistent and drives the panels
' around it. Leaving a cell fills blanks and formats the current row's numeric cells, then calls
' Satirtoplamlarial; leaving a row calls it as well. Clicks, arrow keys and context menu items
' call Hareketleri_Goster or Teklifleri_Goster for the current row. Double-clicks on Stok_Kodu or
' Vergi_Kodu open picker forms, and each picker is told through its TextBox1 which form opened it.
' A mouse-down on the top-left header cell loads the user's saved FaturaAlanlari list from
' TBLKLLNC into PanelKolon; saving applies that list as column visibility and writes it back over
' the form's shared baglanti connection.
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Data
Imports RestSharp

Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on CurrentCell.RowIndex rather than e.RowIndex. Under late binding, Value = Nothing is
    ''' true for Nothing, for empty text and for a numeric zero, so each of these is replaced by a
    ''' default below.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
        ' A Promosyon row always gets Indirim "100", overwriting anything typed there. This runs
        ' before the blank check for Indirim, so that check never sees a Promosyon row's Indirim
        ' as empty.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = "100"
        End If

        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End If

        ' FormatNumber returns text grouped by the current culture, so the cell receives a string:
        ' under en-US, 1234.5 becomes "1,234.5000".
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        ' Kdv_Tutari is rounded for display to two decimals, while Birim_Fiyat keeps four.
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        ' Kdv, Tutar and Indirim receive a plain 0 that is not formatted.
        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' Called only after every default above has been written, so the row has no blank Miktar,
        ' Birim_Fiyat, Kdv_Tutari, Kdv, Tutar or Indirim cell.
        Satirtoplamlarial()
    End Sub


    ''' <summary>
    ''' Only a Hizmet row's Stok_Kodu cell opens FrmHizmetListesi, which becomes an MDI child of
    ''' this form's own parent. Focusing its DataGridView1 lets the keyboard pick straight away.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Hizmet" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmHizmetListesi.TextBox1.Text = "Alınan Hizmet Faturası"
                FrmHizmetListesi.MdiParent = Me.MdiParent
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmHizmetListesi.Show()
                FrmHizmetListesi.DataGridView1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every click on the grid, wherever it lands, refreshes Hareketleri_Goster for the current
    ''' row.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid's default error dialog is not shown for any context.
    ''' The CurrentCellChange branch adds no handling of its own.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub

    ''' <summary>
    ''' Leaving a row recalculates as well, so a row's totals are refreshed whenever focus moves off
    ''' it.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub


    ''' <summary>
    ''' Numbers the row headers of DataGridView12 from 1. Column index -1 selects the row header
    ''' cell, so data cells keep their normal painting.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting

        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then

            Dim rowIdx As String = (e.RowIndex + 1).ToString

            Dim size As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView12.Font)

            ' Right-aligns the number against CellBounds.Width and centres it vertically: a header
            ' 22 high with text 14 high puts the text at Y + 4.
            Dim p As PointF = New PointF(CSng(e.CellBounds.Width - size.Width),
            CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))

            ' The default header parts are painted first and the number is drawn over them;
            ' setting Handled then stops the grid from painting the header again and hiding the
            ' number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(rowIdx, DataGridView12.Font, Brushes.Black, p)


            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks RadioButton2 and selects the first tab before calling Hareketleri_Goster, so that
    ''' call runs with this choice. The stock menu item below differs only in checking RadioButton1.
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Call Hareketleri_Goster()
    End Sub


    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click

        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Call Hareketleri_Goster()
    End Sub

    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting

        ' Same numbering as DataGridView12, but the bound stops at Rows.Count - 1, so the last row
        ' of DataGridKalemler gets no number.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then

            Dim rowIdx As String = (e.RowIndex + 1).ToString

            Dim size As SizeF = e.Graphics.MeasureString(rowIdx, DataGridKalemler.Font)

            Dim p As PointF = New System.Drawing.PointF(CSng(e.CellBounds.Width - size.Width),
            CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(rowIdx, DataGridKalemler.Font, Brushes.Black, p)

            e.Handled = True
        End If


    End Sub
    ''' <summary>
    ''' On KeyUp, the arrow key has already moved the current cell, so Hareketleri_Goster sees the
    ''' row just reached.
    ''' </summary>
    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Call Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmMuafiyetler with "KDV" in TextBox1; Button19 differs only in passing "OTV". Neither
    ''' sets MdiParent.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Alınan Hizmet Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Alınan Hizmet Faturası"
        FrmMuafiyetler.Show()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike the Hareketler menu items, these do not change TabControl1. Teklifleri_Goster
    ''' therefore shows something only if the "Teklifler" tab is already selected.
    ''' </summary>
    Private Sub CariKartaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitTekliflerToolStripMenuItem.Click
        RadioButton4.Checked = True
        Teklifleri_Goster()
    End Sub

    Private Sub HizmetKartınaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HizmetKartınaAitTekliflerToolStripMenuItem.Click
        RadioButton3.Checked = True
        Teklifleri_Goster()
    End Sub

    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        ' Needs Stok_Kodu, Stok_Adi and Tur all non-empty. A Nothing value compares equal to ""
        ' here, so unset cells count as empty, and And evaluates all three conditions.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' Only the Vergi_Kodu column opens FrmVergiListesi, and unlike FrmHizmetListesi it
            ' gets no MdiParent.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then

                FrmVergiListesi.TextBox1.Text = "Alınan Hizmet Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub

    Sub Teklifleri_Goster()
        ' The tab is matched by its exact Text. RowCount - 1 > 0 needs at least two grid rows, so
        ' a grid holding one row shows no offers.
        If TabControl1.SelectedTab.Text = "Teklifler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' RadioButton3 lists TBL_ADTEKLIF rows for the current Stok_Kodu in the logged-in
            ' company with F='0', newest first. If neither radio button is checked, DataGridView14
            ' keeps its previous data.
            If RadioButton3.Checked = True Then
                Dim BindingSource1 As New BindingSource
                Dim dskalem As New DataSet
                Dim Deger As String = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_ADTEKLIF WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim sqlkomut As New SqlCommand(Deger, baglanti)
                ' Convert.ToString turns a Nothing cell into "", so the query then matches only
                ' rows whose Stok_Kodu is empty.
                sqlkomut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                sqlkomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                ' SqlDataAdapter.Fill opens baglanti itself when it is closed and closes it again
                ' afterwards, so no explicit Open is needed here.
                Dim sqladp As New SqlDataAdapter(sqlkomut)
                sqladp.Fill(dskalem, "TBLSTOKhar")
                ' A new DataSet and BindingSource on each call replace the previous result rather
                ' than adding to it.
                BindingSource1.DataSource = dskalem.Tables("TBLSTOKhar")
                DataGridView14.DataSource = BindingSource1
                DataGridView14.Refresh()
                DataGridView14.Columns("Tarih").Width = 75
                DataGridView14.Columns("Teklif_No").Width = 75
                DataGridView14.Columns("Birim_Fiyat").Width = 65
                ' N2 displays two decimals here, while the item grid keeps Birim_Fiyat at four.
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns("Birim").Width = 65
                DataGridView14.Columns("Cari_Kodu").Width = 75
                DataGridView14.Columns("Cari_Adi").Width = 170
                DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"

            End If
            ' Same query and layout as above, narrowed further to the Cari_Kodu typed in
            ' txtcarikod.
            If RadioButton4.Checked = True Then
                Dim BindingSource1 As New BindingSource
                Dim dskalem As New DataSet
                Dim Deger As String = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_ADTEKLIF WHERE Stok_Kodu=@Stok_Kodu And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim sqlkomut As New SqlCommand(Deger, baglanti)
                sqlkomut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                sqlkomut.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                sqlkomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim sqladp As New SqlDataAdapter(sqlkomut)
                sqladp.Fill(dskalem, "TBLSTOKhar")
                BindingSource1.DataSource = dskalem.Tables("TBLSTOKhar")
                DataGridView14.DataSource = BindingSource1
                DataGridView14.Refresh()
                DataGridView14.Columns("Tarih").Width = 75
                DataGridView14.Columns("Teklif_No").Width = 75
                DataGridView14.Columns("Birim_Fiyat").Width = 65
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns("Birim").Width = 65
                DataGridView14.Columns("Cari_Kodu").Width = 75
                DataGridView14.Columns("Cari_Adi").Width = 170
                DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits a combo box cell as soon as its selection changes, so the new value reaches the cell
    ''' immediately instead of when the cell is left.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty = True Then
            If TypeOf DataGridKalemler.CurrentCell Is System.Windows.Forms.DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Closes the panel without touching column visibility or TBLKLLNC. The list boxes are rebuilt
    ''' the next time the panel opens.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim experss As String
        ' Joins SecilenList in order with commas, then strips the trailing comma: "Miktar" and
        ' "Tutar" give "Miktar,Tutar". An empty list is stored as "".
        If SecilenList.Items.Count > 0 Then
            For i As Integer = 0 To SecilenList.Items.Count - 1
                experss = experss + SecilenList.Items(i).ToString + ","
            Next
            experss = experss.Remove(Len(experss) - 1, 1)
        Else
            experss = ""
        End If
        ' Each name in cols is made visible only if SecilenList holds it. The lookup by name needs
        ' every such name to exist as a grid column.
        For Each item As Object In cols.Items
            If Not SecilenList.Items.Contains(item) Then
                Me.DataGridKalemler.Columns(item.ToString).Visible = False
            Else
                Me.DataGridKalemler.Columns(item.ToString).Visible = True
            End If
        Next
        DataGridKalemler.ClearSelection()
        ' Birim_Fiyat is hidden after the loop whatever the user chose, yet its name is still
        ' saved if it was selected.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' Updates only the row for this user and company. If no such row exists, ExecuteNonQuery
        ' affects nothing and raises no error.
        Dim kolonKomut As New SqlCommand("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = @FaturaAlanlari WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        kolonKomut.Parameters.AddWithValue("@FaturaAlanlari", experss)
        kolonKomut.Parameters.AddWithValue("@Kullanici_kodu", Convert.ToString(FrmGiris.KullaniciKodu))
        kolonKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Opens baglanti only if it was closed, and in Finally closes it only in that case. A
        ' connection opened elsewhere therefore stays open even when the update throws.
        Dim baglantiAcikti As Boolean = (baglanti.State = ConnectionState.Open)
        If Not baglantiAcikti Then baglanti.Open()
        Try
            kolonKomut.ExecuteNonQuery()
        Finally
            If Not baglantiAcikti Then baglanti.Close()
        End Try
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' Draws the information icon at 10,5, 16 by 16 pixels, on every paint. With the default
        ' header sizes this falls in the top-left header cell, whose mouse-down opens PanelKolon.
        e.Graphics.DrawIcon(System.Drawing.SystemIcons.Information,
               New System.Drawing.Rectangle(10,
                                            5,
                                            16,
                                            16))
    End Sub


    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        ' Moves the selected name from SecilenList to KaldirilanList. When SecilenList is empty
        ' nothing happens and no message appears.
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
                Exit Sub
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' AddRange copies the items before Clear runs, so no name is lost.
            ' LinkLblHepsinicikart does the same in the other direction.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of LinkLblCikart, moving the selected name from KaldirilanList back to SecilenList.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
                Exit Sub
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub
    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub
    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub TxtFaturaNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFaturaNo.TextChanged

    End Sub

    Private Sub DataGridKalemler_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        ' Only the top-left header cell, where both indexes are -1, opens the panel.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            ' Clearing first stops names from doubling up when the panel is opened again.
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim FaturaKolonlar As String
            FaturaKolonlar = ""
            Dim kolonKomut As New SqlCommand("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            kolonKomut.Parameters.AddWithValue("@Kullanici_kodu", Convert.ToString(FrmGiris.KullaniciKodu))
            kolonKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim kolonTablo As New DataTable
            Dim kolonAdp As New SqlDataAdapter(kolonKomut)
            kolonAdp.Fill(kolonTablo)
            ' A missing user row leaves FaturaKolonlar as "", and Convert.ToString also turns a
            ' DBNull FaturaAlanlari into "".
            If kolonTablo.Rows.Count > 0 Then
                FaturaKolonlar = Convert.ToString(kolonTablo.Rows(0)("FaturaAlanlari"))
            End If
            ' An unshown ListBox is used only as a collection of every grid column name, in column
            ' order.
            Dim tumListe As New ListBox
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                tumListe.Items.Add(DataGridKalemler.Columns(i).Name)
            Next
            ' If nothing is saved, splitting an empty string gives one empty element, which is not
            ' added, and every real column goes to KaldirilanList.
            ' CompareMethod.Text only affects how the delimiter is matched. Contains below
            ' compares names exactly, so stored names must match column names character for
            ' character.
            Dim Kolonlar = Split(FaturaKolonlar, ",", -1, CompareMethod.Text)
            For i As Integer = 0 To UBound(Kolonlar)
                If Kolonlar(i) <> "" Then SecilenList.Items.Add(Kolonlar(i))
            Next

            ' Every column absent from the saved list goes to KaldirilanList, so between them the
            ' two lists hold each column. A saved name that is no longer a column still appears in
            ' SecilenList.
            For Each myitem As Object In tumListe.Items
                If Not SecilenList.Items.Contains(myitem) Then
                    Me.KaldirilanList.Items.Add(myitem)
                End If
            Next
            ' Centres the panel using the form's Width and Height: a form 1000 wide and a panel
            ' 400 wide give x = 300.
            PanelKolon.Location = New Point((Width - PanelKolon.Width) / 2, (Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub
End Class
