' Handles the line-item grid, side grids and panels of the return-invoice form: it fills blank
' cells when the user leaves a cell, asks for exemption or withholding details, paints row numbers
' and opens pickers on other forms. Cari_Efatura_Kontrol reloads the account's tax number and
' passes it to Mim_CheckRequest. The response decides whether the e-invoice, e-archive or plain
' layout is shown, and it fills the scenario and label combo boxes to match. The column panel
' moves names between SecilenList and KaldirilanList. Saving joins the list into TBLKLLNC and
' applies it to the grid's column visibility. Cell-leave and row-leave call Satirtoplamlarial, and
' clicks and arrow keys call Hareketleri_Goster, so totals and the movement view follow grid use.
Partial Public Class FrmVerilenIadeFaturasi
    Inherits Form

    ''' <summary>
    ''' Every lookup here uses the row of CurrentCell rather than e.RowIndex. Blank cells get
    ''' default values first, then the exemption check runs, and totals are recomputed last.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave

        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then
        End If
        ' Only Nothing counts as blank here; a cell holding DBNull or an empty string is left
        ' unchanged.
        If DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            DataGridKalemler("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            ' Unit price is stored as text with four decimals. For example, 12.5 becomes
            ' "12.5000", with the decimal and grouping separators of the current culture.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            ' An existing value is reformatted on every leave, so this cell ends up holding a
            ' string rather than a number.
            DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        If DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            ' The VAT amount is kept with two decimals, for example 18.456 becomes "18.46". A
            ' blank cell instead gets a plain 0 that is not formatted.
            DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            DataGridKalemler("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        End If
        If DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            ' Math.Round(0D, 2) stores a Decimal zero, whereas the other blank cells get an
            ' Integer 0.
            DataGridKalemler("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        End If
        If DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value Is Nothing Then
            DataGridKalemler("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        ' In VB's comparison a cell holding Nothing equals "", so a row missing stock code, stock
        ' name or type skips the check. The check runs only for a filled row whose ReasonCode is
        ' still empty.
        If DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Dim vergikod = DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                ' durum is True only for the six listed codes. For example, "0075" opens
                ' FrmMuafiyetler and "9015" falls to the Select Case below. Any other code raises
                ' no prompt.
                Dim durum = If(vergikod = "0071" Or vergikod = "0073" Or vergikod = "0074" Or vergikod = "0075" Or vergikod = "0076" Or vergikod = "0077", True, False)
                If durum = True Then

                    ' FrmMuafiyetler opens with Show, not ShowDialog, so this method goes on to
                    ' recompute totals at once. The prompt comes back on each later cell leave
                    ' while ReasonCode stays empty.
                    MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                    FrmMuafiyetler.TextBox3.Text = "Verilen Iade Faturası"
                    FrmMuafiyetler.TextBox2.Text = "Satır"
                    FrmMuafiyetler.TextBox1.Text = "OTV"
                    FrmMuafiyetler.Show()

                Else
                    ' "9015" is the only case handled; every other code passes without a message.
                    Select Case vergikod

                        Case "9015"
                            MsgBox(DataGridKalemler("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Iade Faturası"
                            FrmKdvTevkifatListesi.Show()
                    End Select

                End If
            End If
        End If
        ' Totals are recomputed after every cell leave, whether or not a prompt was shown.
        Satirtoplamlarial()
    End Sub

    ''' <summary>
    ''' The column test uses CurrentCell rather than e.ColumnIndex. Rows whose Tur is "Indirim"
    ''' never open the stock picker.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick1(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Stok_Kodu").Index Then
                FrmStokListesi.Temizle()
                FrmStokListesi.TextBox6.Text = "Alım Iade Faturası"
                ' The picker gets the same MdiParent as this form, so it opens inside the same
                ' parent window.
                FrmStokListesi.MdiParent = Me.MdiParent
                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.TextBox2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ColumnIndex -1 is the row header. The last row (index Rows.Count - 1) gets no number, so
    ''' with 3 rows only indices 0 and 1 show "1" and "2".
    ''' </summary>
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridKalemler.Font)
            ' The number is right-aligned and vertically centred. For example, with a cell at Y
            ' 40, a height of 22 and a text height of 13, the text starts at 40 + (11 - 6.5) =
            ' 44.5.
            Dim textBounds As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2))

            ' The default parts are painted first and the number is drawn over them. Setting
            ' Handled stops the grid from painting the cell again and erasing the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx,
                                  DataGridKalemler.Font,
                                  Brushes.Black,
                                  textBounds)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click and the arrow keys below both call Hareketleri_Goster, so mouse and keyboard
    ''' navigation update the same view.
    ''' </summary>
    Private Sub DataGridView11_Click(sender As Object, e As EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Because this handler is attached, the grid does not show its default error dialog for any
    ''' context.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError

        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub

    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp
        ' Only the four arrow keys trigger the refresh; Tab, Enter and paging keys do not.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Totals are also recomputed on row leave, which covers a row change without a cell-leave
    ''' recompute of the new row.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamlarial()
    End Sub

    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Unlike the line-item grid, this grid numbers every row, including the last one.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView12.Font)
            Dim textBounds As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx,
                                  DataGridView12.Font,
                                  Brushes.Black,
                                  textBounds)
            e.Handled = True
        End If
    End Sub


    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        ' The radio button and tab are set before Hareketleri_Goster runs. The stock-card item
        ' below does the same with RadioButton1.
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        ' For "TEVKIFAT" the withholding row appears at y 146/149. The net total row moves 23
        ' pixels down, to 169/172. Otherwise the withholding row is hidden and the net row goes
        ' back up to 146/149. The TextChanged handler further down applies the same layout for
        ' typed text.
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

    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        ' FrmResmiBilgiler is told which form called it and is shown without waiting.
        FrmResmiBilgiler.TextBox1.Text = "Verilen Iade Faturası"
        FrmResmiBilgiler.Show()
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' Any failure during removal is shown as a message instead of being raised, for example
        ' when no cell is current.
        Dim msj = MsgBox("Seçili olan resmi bilgi silinsin mi ?", MsgBoxStyle.YesNo, "Resmi Bilgi Silme")
        If msj = MsgBoxResult.Yes Then

            Try
                DataGridView13.Rows.RemoveAt(DataGridView13.CurrentCell.RowIndex)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
    End Sub

    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        ' The header buttons pass "Ft Baslık" where the row check in cell-leave passes "Satır";
        ' this one uses "KDV" and Button19 uses "OTV".
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Iade Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Iade Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' efaturamodulaktif and earsivmodulaktif are read only after these two Yetki_Sorgula calls, so
    ''' the calls must stay first.
    ''' </summary>
    Public Sub Cari_Efatura_Kontrol()

        Yetki_Sorgula("1100", efaturamodulaktif)
        Yetki_Sorgula("1200", earsivmodulaktif)
        ' When Label30 is "1", the account row is reloaded by account code and branch code. Only
        ' the first row's type and tax number are copied. TxtVdNo then feeds Mim_CheckRequest
        ' below.
        If Label30.Text = "1" Then
            CariBilgiFormuTemizle()
            Dim dataset As New DataSet
            Dim binding As New BindingSource
            Dim querycari As String = "SELECT * From TBLCARI WHERE Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
            Dim commandcari As New SqlClient.SqlCommand(querycari, baglanti)
            commandcari.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
            commandcari.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adaptercari As New SqlClient.SqlDataAdapter(commandcari)
            adaptercari.Fill(dataset, "efatcari")
            binding.DataSource = dataset.Tables("efatcari")
            DataGridView5.DataSource = binding
            DataGridView5.Refresh()
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5("Cari_Tipi", 0).Value
                TxtVdNo.Text = DataGridView5("Vergi_Kimlik_No", 0).Value
            End If
        End If

        Dim response As ResponseModel.Mim_CustomerCheckResponse()
        Dim i As Integer
        Dim cmd As String
        ' The e-archive and plain layouts are reached only inside this branch. With
        ' efaturamodulaktif False, none of the layout below changes.
        If efaturamodulaktif = True Then
            response = Mim_CheckRequest(TxtVdNo.Text)
            ComboEtiket.Items.Clear()
            ' response(0) needs at least one entry. An account_type other than Nothing on that
            ' entry selects the e-invoice layout.
            If response(0).account_type <> Nothing Then
                CBoxSenaryo.Items.Clear()
                CBoxSenaryo.Items.Add("TEMEL FATURA")
                CBoxSenaryo.Items.Add("TICARI FATURA")
                Label12.Visible = True
                ComboEtiket.Visible = True
                ComboEtiket.Items.Clear()
                Groupefatura.Visible = True
                Label50.Visible = True
                CBoxSenaryo.Visible = True
                Label57.Visible = False
                CBoxGonderimTipi.Text = ""
                CBoxGonderimTipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = True
                Label4.Visible = True
                TxtDuzSaati.Visible = True
                ' The scenario stored on the account is read into cmd and trimmed into
                ' CBoxSenaryo. Apostrophes in the keys are doubled before being put into the SQL
                ' text.
                strdeger_al("Select Senaryo From TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Senaryo", "", cmd)
                CBoxSenaryo.Text = Trim(cmd)

                Picturefatura.Image = My.Resources.Resources.efat
                Picturefatura.Visible = True
                ' The number is the invoice year ("yyyy") followed by nine zeros, 13 characters in
                ' all.
                txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") + "000000000"
                ' A new GUID is made only when the field is empty, so an ETTN already shown is
                ' kept.
                If txtETTN.TextLength = 0 Then
                    txtETTN.Text = Guid.NewGuid().ToString
                End If
                DataGridKalemler.Focus()
                ' Labels are collected only from entries with role "PK" and document_type
                ' "Invoice". Every alias of such an entry is added, with no duplicate check.
                For i = 0 To response.Count - 1

                    If response(i).role = "PK" And response(i).document_type = "Invoice" Then
                        For m = 0 To response(i).aliases.Count - 1
                            ComboEtiket.Items.Add(response(i).aliases(m).name.ToString)
                        Next
                    End If
                Next
                ' CDbl requires Label30 to hold a number. When it is 0 and a label exists, the
                ' first label is preselected.
                If CDbl(Label30.Text) = 0 AndAlso ComboEtiket.Items.Count > 0 Then
                    ComboEtiket.SelectedIndex = 0
                End If
            Else
                ' The e-archive layout offers a single fixed scenario. It unlocks the invoice
                ' number and shows the send-type box that the e-invoice branch hides.
                If earsivmodulaktif = True Then
                    Groupefatura.Visible = True
                    CBoxSenaryo.Items.Clear()
                    CBoxSenaryo.Items.Add("EARSIV FATURA")
                    Label12.Visible = False
                    ComboEtiket.Visible = False
                    Label57.Visible = True
                    txtfaturano.Enabled = True
                    Label50.Visible = True
                    CBoxSenaryo.Visible = True
                    CBoxSenaryo.Text = "EARSIV FATURA"
                    Picturefatura.Image = My.Resources.Resources.ears
                    Picturefatura.Visible = True
                    CBoxGonderimTipi.Visible = True
                    Checkirsaliyeyerinegecer.Visible = True
                    txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") + "000000000"
                    If txtETTN.TextLength = 0 Then
                        txtETTN.Text = Guid.NewGuid().ToString
                    End If
                    DataGridKalemler.Focus()
                Else
                    ' In the plain layout the e-document group is hidden and focus goes to the
                    ' editable invoice number.
                    Label50.Visible = False
                    CBoxSenaryo.Visible = False
                    Label4.Visible = True
                    TxtDuzSaati.Visible = True
                    txtfaturano.Enabled = True
                    txtfaturano.Focus()
                    Picturefatura.Visible = False
                    Groupefatura.Visible = False
                End If

            End If

        End If
    End Sub

    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        ' This handler applies the same layout as the SelectedIndexChanged handler, so selecting
        ' or typing "TEVKIFAT" gives the same result.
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

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Panel3.Visible = True
        ' The panel is centred on the form. For example, a form 1000 wide with a panel 400 wide
        ' puts the panel at x 300.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        ' The existing text (up to 100 characters) is selected, so the next scan or typing
        ' replaces it.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only Enter starts the lookup, with the box's full text as the barcode.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' A combo box cell is committed as soon as it changes. The chosen value then reaches the
        ' grid at once instead of waiting for the cell to be left.
        If DataGridKalemler.IsCurrentCellDirty Then
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' The icon is drawn after the grid's own painting, at (10, 5) with a size of 16×16, on top
        ' of the grid's upper-left corner.
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub

    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        ' One selected name moves from the removed list to the selected list. With nothing
        ' selected a message is shown, and an empty list does nothing.
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else

                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString())
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If

        End If
    End Sub
    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' Items are added to SecilenList before KaldirilanList is cleared.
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
        ' This is the reverse of the single move above, from the selected list back to the removed
        ' list.
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString())
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If

        End If
    End Sub

    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim secilenKolon As String
        ' secilenKolon starts as Nothing, which VB treats as "" when concatenated. An empty list
        ' saves "".
        If SecilenList.Items.Count > 0 Then
            For index = 0 To SecilenList.Items.Count - 1
                ' Each name is put after the previous ones. For example, A, B, C gives "A,B,C," and the
                ' trailing comma is then removed, giving "A,B,C".
                secilenKolon = secilenKolon + SecilenList.Items.Item(index).ToString() + ","
            Next
            secilenKolon = secilenKolon.Remove(Len(secilenKolon) - 1, 1)
        Else
            secilenKolon = ""
        End If


        ' Each name in cols is shown if SecilenList contains it and hidden otherwise.
        For Each item In cols.Items

            If Not (SecilenList.Items.Contains(item)) Then
                DataGridKalemler.Columns(item.ToString()).Visible = False
            Else
                DataGridKalemler.Columns(item.ToString()).Visible = True
            End If
        Next

        DataGridKalemler.ClearSelection()
        ' Birim_Fiyat is hidden after the loop, whatever the selection.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' The joined list is saved per user and branch code. The next header click reads it back
        ' to rebuild both lists.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(secilenKolon, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")

        PanelKolon.Visible = False
    End Sub

    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click

        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub ToolButtonEkle_Click(sender As Object, e As EventArgs) Handles ToolButtonEkle.Click
        ' One empty row is inserted at index 0, so the newest row sits on top.
        DataGridIadeFaturalar.Rows.Insert(0, 1)
    End Sub

    Private Sub ToolButtonSil_Click(sender As Object, e As EventArgs) Handles ToolButtonSil.Click
        Dim msj = MsgBox("Seçili Olan Iade Fatura Bilgisi Silinsin Mi ?", MsgBoxStyle.YesNo, "Iade Fatura Bilgisi Silme")
        If msj = MsgBoxResult.Yes Then
            Try
                ' As with the official-info grid, a failed removal is reported as a message.
                DataGridIadeFaturalar.Rows.RemoveAt(DataGridIadeFaturalar.CurrentCell.RowIndex)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub txtfaturano_TextChanged(sender As Object, e As EventArgs) Handles txtfaturano.TextChanged

    End Sub


    Private Sub DataGridView11_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        ' Only the top-left corner cell, where both indices are -1, opens the column panel.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim kolonlar As String
            strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", kolonlar)
            ' tumlist is used only to hold every grid column name for the comparison below. For
            ' example, with columns A, B, C and D and the stored value "B,D", SecilenList gets B
            ' and D, and KaldirilanList gets A and C.
            Dim tumlist As New ListBox
            For index = 0 To DataGridKalemler.Columns.Count - 1
                tumlist.Items.Add(DataGridKalemler.Columns.Item(index).Name)
            Next
            ' An empty stored value splits into a single "" entry, which is skipped.
            Dim intArr As Object = Split(kolonlar, ",", -1, CompareMethod.Text)
            For i As Integer = 0 To UBound(intArr)
                ' Stored names are added in their stored order, even when no grid column has that
                ' name.
                If CStr(intArr(i)) <> "" Then SecilenList.Items.Add(intArr(i))
            Next
            For Each item In tumlist.Items
                ' Contains compares the strings exactly, so a stored name that differs only in
                ' case counts as missing. The grid column with that name then also goes to
                ' KaldirilanList.
                If Not SecilenList.Items.Contains(item) Then
                    KaldirilanList.Items.Add(item)
                End If
            Next
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub

End Class
