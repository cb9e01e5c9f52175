' Event handlers for a purchase price-difference invoice form, covering its line-item grid, the
' column-settings panel, the barcode panel, the withholding layout switch and the calls that open
' helper forms. Grid events fill empty cells with defaults, format the prices and then call
' Satirtoplamlarial, while clicks and arrow keys call Hareketleri_Goster. Helper forms are the
' My.Forms default instances, and each receives its context through text boxes set before Show.
' The column panel is filled from a comma-separated list stored per user and company code in
' TBLKLLNC, and saving writes that list back and sets which grid columns are visible.
Option Strict Off

Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridkalemler.CellLeave
        ' With Option Strict Off, comparing a cell Value to Nothing with = also matches an empty
        ' string and a numeric zero, so a cell holding 0 is simply written back as 0.
        If DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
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
            ' Math.Round(0D, 2) is just a Decimal zero, so this column gets a Decimal while the
            ' other defaults here are Integer zeros.
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If

        If DataGridkalemler.Item("Indirim", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridkalemler.Item("Indirim", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        End If

        ' And does not short-circuit, so all three cells are compared; an empty cell fails its <>
        ' "" test, so only rows with code, name and type filled reach the reason-code check.
        If DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value <> "" And DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "" Then
            ' While ReasonCode stays empty, every CellLeave on such a row repeats the message and
            ' reopens the picker form.
            If DataGridkalemler.Item("ReasonCode", DataGridkalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                        My.Forms.FrmMuafiyetler.TextBox3.Text = "Alınan Fiyat Farkı Faturası"
                        My.Forms.FrmMuafiyetler.TextBox2.Text = "Satır"
                        My.Forms.FrmMuafiyetler.TextBox1.Text = "OTV"
                        My.Forms.FrmMuafiyetler.Show()

                    Case "9015"
                        MsgBox(DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                        My.Forms.FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Fiyat Farkı Faturası"
                        My.Forms.FrmKdvTevkifatListesi.Show()
                End Select
            End If
        End If

        ' Runs after the defaults above are written, so it reads filled cells instead of empty
        ' ones.
        Satirtoplamlarial()


    End Sub
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridkalemler.CellMouseDoubleClick
        ' An empty Tur cell also differs from "Indirim", so blank rows open the stock list too;
        ' only discount rows are blocked.
        If DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns.Item("Stok_Kodu").Index Then
                ' The default instance keeps its earlier state between openings, so it is cleared
                ' and told its caller before it is shown again.
                My.Forms.FrmStokListesi.Temizle()
                My.Forms.FrmStokListesi.TextBox6.Text = "Alınan Fiyat Farkı Faturası"
                My.Forms.FrmStokListesi.MdiParent = MdiParent
                My.Forms.FrmStokListesi.Refresh()
                DataGridkalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                My.Forms.FrmStokListesi.Show()
                ' Focus is set after Show because a control can only take focus once its form is
                ' visible.
                My.Forms.FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridkalemler.CellPainting

        ' Only row-header cells are drawn here, and the grid's last row is left without a number.
        If ((e.ColumnIndex = -1) _
                AndAlso (e.RowIndex > -1) _
                AndAlso (e.RowIndex < DataGridkalemler.Rows.Count - 1)) Then ' son satır hariç
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            'SizeF boyutları rowIndeksini alır
            Dim boyut As SizeF = e.Graphics.MeasureString(rowIdx, DataGridkalemler.Font)


            ' Belirtilen başlangıç noktasını ayarlar
            Dim nokta As New PointF(e.CellBounds.Width - boyut.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - boyut.Height / 2))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(rowIdx, DataGridkalemler.Font, Brushes.Black, nokta)
            e.Handled = True

        End If


    End Sub
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridkalemler.Click
        Hareketleri_Goster()
    End Sub
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridkalemler.DataError

        ' Having any DataError handler keeps the grid from showing its default error dialog, so
        ' conversion errors in every context are silently dropped.
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            ' handle this context specifically
            ' otherwise do not show error message box to the user.
        End If

    End Sub
    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridkalemler.KeyUp
        ' Arrow keys move the current cell without a click, so this keeps the movement view in
        ' step with keyboard navigation.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridkalemler.RowLeave
        Satirtoplamlarial()
    End Sub
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Unlike the item grid, the bound is Rows.Count itself, so every row of this grid gets a
        ' number.
        If ((e.ColumnIndex = -1) AndAlso (e.RowIndex > -1) AndAlso (e.RowIndex < DataGridView12.Rows.Count)) Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            'SizeF boyutları rowIndeksini alır
            Dim boyut As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView12.Font)

            ' Belirtilen başlangıç noktasını ayarlar
            Dim nokta As New PointF(e.CellBounds.Width - boyut.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - boyut.Height / 2))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(rowIdx, DataGridView12.Font, Brushes.Black, nokta)
            e.Handled = True
        End If
    End Sub
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        ' The radio button set here decides which movement list Hareketleri_Goster shows, tab 0 is
        ' brought forward first, and the other menu item below does the same with RadioButton1.
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub
    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        My.Forms.FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        My.Forms.FrmMuafiyetler.TextBox1.Text = "KDV"
        My.Forms.FrmMuafiyetler.TextBox3.Text = "Alınan Fiyat Farkı Faturası"
        My.Forms.FrmMuafiyetler.Show()
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        My.Forms.FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        My.Forms.FrmMuafiyetler.TextBox1.Text = "OTV"
        My.Forms.FrmMuafiyetler.TextBox3.Text = "Alınan Fiyat Farkı Faturası"
        My.Forms.FrmMuafiyetler.Show()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    Private Sub ComboBox6_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedValueChanged
        ' When "TEVKIFAT" is chosen, the withholding total row appears at y 149/146 and the net
        ' total row moves 23 pixels down to 172/169; otherwise the withholding row is hidden and
        ' the net row takes its place. The next two handlers repeat this so the layout follows
        ' whether the value is picked, selected or typed.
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
    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Dim ksayi As Integer
        ' Single quotes are doubled so the company code stays inside the SQL literal.
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, ksayi)
        ' The depot is filled in only when the company has exactly one; with zero or several,
        ' TextBox26 and TextBox64 keep whatever they held.
        If ksayi = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If
        Panel3.Visible = True
        ' Centres the panel on the form: a form 800 wide and a panel 300 wide give x = 250.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        TextBox62.SelectionStart = 0
        ' Selecting the existing text lets the next scan replace it instead of appending to it.
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        My.Forms.FrmDepoListesi.Label1.Text = "Alınan Fiyat Farkı Faturası"
        My.Forms.FrmDepoListesi.MdiParent = Me.MdiParent
        My.Forms.FrmDepoListesi.Show()

    End Sub
    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(Me.TextBox62.Text)
        End If
    End Sub
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridkalemler.CurrentCellDirtyStateChanged
        ' A combo box cell normally commits only on leaving the cell; ending the edit as soon as
        ' it becomes dirty makes the chosen value take effect immediately.
        If DataGridkalemler.IsCurrentCellDirty AndAlso TypeOf DataGridkalemler.CurrentCell Is DataGridViewComboBoxCell Then
            DataGridkalemler.EndEdit()
        End If
    End Sub
    Private Sub DataGridView11_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridkalemler.CellMouseDown
        ' Only the top-left corner header cell, where both indexes are -1, opens the column
        ' settings panel.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            Dim alanlar As String
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()

            strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(My.Forms.FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", alanlar)

            ' The ListBox is never placed on the form; it only gathers every grid column name for
            ' the membership test below.
            Dim tumListe As New ListBox
            For i As Integer = 0 To DataGridkalemler.Columns.Count - 1
                tumListe.Items.Add(DataGridkalemler.Columns.Item(i).Name)
            Next

            Dim splitstr As Object = Split(alanlar, ",", -1, CompareMethod.Text)

            For i As Integer = 0 To UBound(splitstr)
                ' Empty pieces are skipped, so an empty saved list or a stray comma adds nothing.
                ' Saved names that are not grid columns still end up in SecilenList.
                If CStr(splitstr(i)) <> "" Then SecilenList.Items.Add(splitstr(i))
            Next

            For Each i As Object In tumListe.Items
                ' Contains compares the string values, so each grid column lands in exactly one of
                ' the two lists unless a name is saved twice.
                If SecilenList.Items.Contains(i) = False Then
                    KaldirilanList.Items.Add(i)
                End If
            Next
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
                Return
            End If
            SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
            ' The item is added to the other list first, then removed by index, so the selection
            ' is read before the list changes.
            KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
        End If
    End Sub
    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' AddRange copies the items across before Clear empties the source list.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub
    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub
    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
                Return
            End If
            KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
            SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' The list is built by putting each name after the previous text, so the saved order is the
    ''' order of SecilenList. For example, A, B, C becomes "A,B,C," and then "A,B,C" once the
    ''' trailing comma is cut. Loading only checks membership, so the order does not change which
    ''' columns are shown.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim kolonlar As String
        Dim i As Integer
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1 Step 1
                kolonlar = kolonlar & SecilenList.Items(i).ToString & ","
            Next
            kolonlar = kolonlar.Remove(Len(kolonlar) - 1, 1)
        Else
            kolonlar = ""
        End If

        ' Only columns named in cols are changed: each one is shown if it is in SecilenList and
        ' hidden otherwise, and columns outside cols keep their current visibility.
        For Each k As Object In cols.Items
            If SecilenList.Items.Contains(k) = False Then
                DataGridkalemler.Columns.Item(k.ToString).Visible = False
            Else
                DataGridkalemler.Columns.Item(k.ToString).Visible = True
            End If
        Next

        DataGridkalemler.ClearSelection()
        ' Birim_Fiyat is hidden after the loop, so it stays hidden even when it is in the chosen
        ' list.
        DataGridkalemler.Columns.Item("Birim_Fiyat").Visible = False

        ' The list is stored for the logged-in user and company code, and the panel reads it back
        ' on the next corner-cell click.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(kolonlar, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(My.Forms.FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'")

        PanelKolon.Visible = False
    End Sub
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        ' Cancelling writes nothing and leaves column visibility as it was; the lists are rebuilt
        ' from the saved value the next time the panel opens.
        DataGridkalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub
    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub
    Private Sub TxtFaturaNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFaturaNo.TextChanged

    End Sub
    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridkalemler.Paint
        ' Paint is raised after the grid has drawn itself, so the 16x16 information icon at (10,
        ' 5) is drawn over the grid's top-left corner on every repaint.
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub
End Class
