' Drives the item grid of the received proforma invoice form, a second numbered grid, and three
' pop-up panels. Double-clicks on the stock code or tax code cells open picker forms, each given
' the caller label "Alınan Proforma Fatura" before it is shown. Clicking the grid or moving with
' the arrow keys calls Hareketleri_Goster, and leaving a row calls Satirtoplamlarial. Clicking the
' grid's top-left corner opens a column panel: the user's comma-separated column list is read from
' TBLKLLNC, edited by moving names between SecilenList and KaldirilanList, then written back and
' applied as column visibility. A barcode panel sends each entry to barkodkoduara and fills the
' warehouse fields when the company has exactly one warehouse.
Imports FastReport
Imports RestSharp
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports Tulpep.NotificationWindow

Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row from CurrentCell rather than from e. Rows whose Tur is "Indirim" open nothing,
    ''' and the stock picker opens only from the Stok_Kodu column. Temizle runs before the caller
    ''' label is set, so the label is not cleared by it.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                With FrmStokListesi
                    .Temizle()
                    .TextBox6.Text = "Alınan Proforma Fatura"
                    .MdiParent = Me.MdiParent
                    .Refresh()
                    DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                    .Show()
                    .TextBox2.Focus()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a 1-based number in each row header. The bound Rows.Count - 1 skips the last row, so
    ''' with 5 rows only "1" to "4" are drawn. The number is right-aligned and centred vertically:
    ''' with a 22 px cell and 14 px text, y = Y + 11 - 7 = Y + 4. The default header is painted
    ''' first and the number drawn over it, and Handled stops the grid from painting over the
    ''' number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1) AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then


            Dim indexText As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(indexText, DataGridKalemler.Font)
            Dim position As New PointF((e.CellBounds.Width - size.Width), (e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(indexText, DataGridKalemler.Font, Brushes.Black, position)

            e.Handled = True
        End If

    End Sub


    Private Sub DataGridView11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridKalemler.Click
        Call Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Having a handler here keeps the grid from raising its own error dialog. The
    ''' CurrentCellChange branch is empty, so errors of every context are absorbed alike.
    ''' </summary>
    Private Sub DataGridView11_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then

        End If
    End Sub

    Private Sub DataGridView11_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        ' Handled on KeyUp, so the current cell has already moved when the refresh runs.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Call Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Totals are recomputed each time a row loses focus, including after edits made in that row.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Call Satirtoplamlarial()
    End Sub


    Private Sub DataGridView12_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Unlike the item grid, this bound includes the last row, so every row gets a number.
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1) AndAlso e.RowIndex < DataGridView12.Rows.Count Then

            Dim indexText As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(indexText, DataGridView12.Font)
            Dim position As New PointF((e.CellBounds.Width - size.Width), (e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(indexText, DataGridView12.Font, Brushes.Black, position)

            e.Handled = True
        End If
    End Sub

    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        ' The radio button and tab are set before the refresh so Hareketleri_Goster runs with them
        ' already in place. This item uses RadioButton2 and the handler below uses RadioButton1.
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Call Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Call Hareketleri_Goster()
    End Sub


    Private Sub Button6_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        ' This handler and Button19 differ only in TextBox1, "KDV" here and "OTV" there, which is
        ' handed to the same FrmMuafiyetler form.
        With FrmMuafiyetler
            .TextBox2.Text = "Ft Baslık"
            .TextBox1.Text = "KDV"
            .TextBox3.Text = "Alınan Proforma Fatura"
            .Show()
        End With
    End Sub

    Private Sub Button19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button19.Click
        With FrmMuafiyetler
            .TextBox2.Text = "Ft Baslık"
            .TextBox1.Text = "OTV"
            .TextBox3.Text = "Alınan Proforma Fatura"
            .Show()
        End With
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub


    Private Sub DataGridView11_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        ' All three cells must be non-empty. Because And is used and not AndAlso, all three are
        ' read even when the first test already fails.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Alınan Proforma Fatura"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub Button20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Alınan Proforma Fatura"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub

    Private Sub BarkodGirisiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Dim depo_sayisi As Integer
        ' Counts the warehouses of the current company, doubling apostrophes in the company code
        ' as in every query here. Only when the count is exactly 1 are its code and name copied
        ' into TextBox26 and TextBox64; otherwise they keep their values.
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, depo_sayisi)
        If depo_sayisi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If
        Panel3.Visible = True
        ' Centres the panel on the form. For a form 1000 wide and a panel 400 wide, x = (1000 -
        ' 400) / 2 = 300.
        Panel3.Location = New System.Drawing.Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        ' Selecting the existing text means a new scan replaces the last one.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub TextBox62_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox62.KeyDown
        ' Each Enter sends the box's whole text to barkodkoduara.
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' A combo box cell is committed as soon as it is changed, so its new value is stored
        ' without waiting for the user to leave the cell. Other cell types keep the usual
        ' commit-on-leave.
        If Me.DataGridKalemler.IsCurrentCellDirty = True Then
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    Private Sub DataGridView11_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        ' Only a click on the top-left corner cell, where both indexes are -1, opens the panel.
        ' Both lists are cleared first, so reopening never duplicates entries.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then

            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()

            Dim kolonlar As String

            strdeger_al("SELECT FaturaAlanlari" & " FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", kolonlar)

            Dim listemiz As New ListBox
            ' Collects every grid column name, hidden ones included, as the full set to compare
            ' against.
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1 Step 1
                listemiz.Items.Add(DataGridKalemler.Columns(i).Name)
            Next

            Dim dizi As Object

            ' The saved setting is a comma-separated list of column names. Each non-empty piece
            ' becomes one entry in the visible list.
            dizi = Split(kolonlar, ",", -1, CompareMethod.Text)
            For i As Integer = 0 To UBound(dizi) Step 1
                ' An empty saved setting, or an empty piece as in "A,,B", adds nothing. Saved
                ' names are added without checking that a grid column has that name.
                If CStr(dizi(i)) <> "" Then SecilenList.Items.Add(dizi(i))
            Next

            ' Every grid column not in the saved list goes to the removed list. Contains compares
            ' the strings by value, so the match is on the exact column name.
            For Each item As Object In listemiz.Items
                If Not SecilenList.Items.Contains(item) Then KaldirilanList.Items.Add(item)
            Next

            PanelKolon.Location = New System.Drawing.Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub

    Private Sub LinkLblEkle_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        ' Moves one selected name across. With an empty source list nothing happens, and with no
        ' selection the user is warned instead.
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub LinkLblHepsiniEkle_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' Both lists together always hold the same names. All remaining names move across in
            ' their current order before the source list is emptied.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub

    Private Sub LinkLblHepsinicikart_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    Private Sub LinkLblCikart_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub BtnKolonKaydet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKolonKaydet.Click

        Dim kolonlar As String
        Dim i As Integer
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1
                ' Each name is appended, so the saved order is the list order. For items A, B, C
                ' this builds "A,B,C," before the trailing comma is cut.
                kolonlar = kolonlar & SecilenList.Items(i).ToString & ","
            Next
            ' Cuts the one trailing comma. With no chosen items the saved setting is the empty
            ' string.
            kolonlar = kolonlar.Remove(Len(kolonlar) - 1, 1)
        Else
            kolonlar = ""
        End If

        Dim item As Object

        ' Each name in cols is shown only when it is in SecilenList. Grid columns not listed in
        ' cols keep their current visibility.
        For Each item In cols.Items
            If Not SecilenList.Items.Contains(item) Then
                DataGridKalemler.Columns(item.ToString).Visible = False
            Else
                DataGridKalemler.Columns(item.ToString).Visible = True
            End If
        Next

        DataGridKalemler.ClearSelection()
        ' Runs after the loop, so Birim_Fiyat is hidden even when the user chose it. Its name
        ' still goes into the saved setting.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' Saves the setting for the current user and company only, with apostrophes doubled in
        ' every value.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(kolonlar, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        PanelKolon.Visible = False
    End Sub

    Private Sub BtnKolonIptal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKolonIptal.Click
        ' Closing without saving leaves the grid and the stored setting unchanged. The lists are
        ' rebuilt from the database the next time the panel opens.
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick
    End Sub

    Private Sub txtfaturano_TextChanged(sender As Object, e As EventArgs) Handles txtfaturano.TextChanged

    End Sub

    Private Sub DataGridView11_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' The icon is drawn on each paint of the grid, after the grid's own painting, at a fixed
        ' 16×16 spot near the top-left corner.
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))

    End Sub

End Class
