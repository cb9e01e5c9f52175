' Shows TBL_ADTEKLIF rows for the stock code on the current line of DataGridKalemler in
' DataGridView14, moves the total fields when ComboBox6 reads "TEVKIFAT", and opens a centred
' Panel3 whose TextBox62 passes its text to barkodkoduara on Enter. A right-click menu on the
' header of DataGridKalemler shows or hides its columns. The same menu saves their layout to
' Ayarlar\DtAlmFat.dat. Several handlers read the current cell of DataGridKalemler, so one must be
' selected first. The queries also use the shared baglanti connection and the code in
' FrmGiris.txtsubekodu.
Imports System.Data.SqlClient
Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the selected tab's text is exactly "Teklifler" and RowCount is above 1.
    ''' RadioButton3 filters by stock and company code, and RadioButton4 also filters by txtcarikod.
    ''' If neither is checked, DataGridView14 keeps its old contents.
    ''' </summary>
    Sub Teklifleri_Goster()
        If TabControl1.SelectedTab.Text = "Teklifler" And DataGridKalemler.RowCount - 1 > 0 Then
            If RadioButton3.Checked = True Then
                Dim tbl As New BindingSource, ds As New DataSet
                ' Only rows with F='0' are listed, newest Tarih first. The stock code comes from
                ' the row of the current cell, so the grid needs a current cell here.
                Dim sql = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_ADTEKLIF WHERE Stok_Kodu=@stokkodu AND Sirket_Kodu=@sirketkodu AND F='0' ORDER BY Tarih DESC"
                Dim cmd1 As New SqlCommand(sql, baglanti), adap1 As New SqlDataAdapter(cmd1)
                cmd1.Parameters.AddWithValue("@stokkodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
                ' "TBLSTOKhar" is just the key that links Fill to the Tables lookup on the next
                ' line. A new DataSet on each call means nothing carries over from earlier
                ' results.
                adap1.Fill(ds, "TBLSTOKhar")
                tbl.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView14.DataSource = tbl
                DataGridView14.Refresh()

                ' Columns are looked up by name after each rebind, so these names must match the
                ' SELECT list above. Renaming a column in the query means renaming it here too.
                DataGridView14.Columns.Item("Tarih").Width = 75
                DataGridView14.Columns.Item("Teklif_No").Width = 75
                DataGridView14.Columns.Item("Birim_Fiyat").Width = 65
                ' N2 shows two decimals with group separators. For example, 1234.5 appears as
                ' 1,234.50 under an English culture.
                DataGridView14.Columns.Item("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns.Item("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns.Item("Birim").Width = 65
                DataGridView14.Columns.Item("Cari_Kodu").Width = 75
                DataGridView14.Columns.Item("Cari_Adi").Width = 170
                DataGridView14.Columns.Item("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns.Item("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns.Item("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns.Item("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns.Item("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns.Item("Irsaliye_No").HeaderText = "Irsaliye No"
            End If

            If RadioButton4.Checked = True Then
                Dim tbl As New BindingSource, ds As New DataSet
                ' Same as the query above, with the account code as an extra condition.
                Dim sql = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_ADTEKLIF WHERE Stok_Kodu=@stokkodu And Cari_Kodu=@carikodu AND Sirket_Kodu=@sirketkodu AND F='0' ORDER BY Tarih DESC"
                Dim cmd1 As New SqlCommand(sql, baglanti), adap1 As New SqlDataAdapter(cmd1)
                cmd1.Parameters.AddWithValue("@stokkodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@carikodu", txtcarikod.Text)
                cmd1.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
                adap1.Fill(ds, "TBLSTOKhar")
                tbl.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView14.DataSource = tbl
                DataGridView14.Refresh()

                DataGridView14.Columns.Item("Tarih").Width = 75
                DataGridView14.Columns.Item("Teklif_No").Width = 75
                DataGridView14.Columns.Item("Birim_Fiyat").Width = 65
                DataGridView14.Columns.Item("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns.Item("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns.Item("Birim").Width = 65
                DataGridView14.Columns.Item("Cari_Kodu").Width = 75
                DataGridView14.Columns.Item("Cari_Adi").Width = 170
                DataGridView14.Columns.Item("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns.Item("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns.Item("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns.Item("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns.Item("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns.Item("Irsaliye_No").HeaderText = "Irsaliye No"
            End If
        End If
    End Sub

    ''' <summary>
    ''' For "TEVKIFAT" it shows Label66, TxtTevkifatToplam and TextBox60 at y 149/146. It also
    ''' pushes Label17, TxtNetTutar and TextBox3 down 23 px to 172/169. Any other text hides those
    ''' three and moves the net row back into their slot. The match is exact and case-sensitive.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    ''' <summary>
    ''' Same body as the SelectedIndexChanged handler, so the layout ends the same whichever event
    ''' fires. A change to any position must be made in all three handlers.
    ''' </summary>
    Private Sub ComboBox6_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedValueChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    ''' <summary>
    ''' Covers typed text, which does not raise the selection events. It keeps the same positions as
    ''' the two handlers above.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtTevkifatToplam.Visible = True
            TxtTevkifatToplam.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtTevkifatToplam.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    ''' <summary>
    ''' Closes the barcode panel without looking anything up.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Panel3.Visible = True
        ' Centres Panel3 on the form's outer size. For example, a 1000x700 form and a 400x200
        ' panel give (300, 250). The / yields a Double, which is converted to Integer for Point.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        ' Selects up to the first 100 characters, so the next scan or typed code replaces the old
        ' text.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub ToolStripSeparator5_Click(sender As Object, e As EventArgs) Handles ToolStripSeparator5.Click

    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only Enter sends the text on. Other keys just edit TextBox62.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub MenuItemStokKartiDuzenle_Click(sender As Object, e As EventArgs) Handles MenuItemStokKartiDuzenle.Click
        ' Opens the default FrmHizliStokKarti instance under the same MDI parent, so repeated
        ' clicks reuse one form. stokkodu is set before Show so the form can read it when it
        ' shows.
        FrmHizliStokKarti.MdiParent = Me.MdiParent
        FrmHizliStokKarti.stokkodu = DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
        FrmHizliStokKarti.Show()
    End Sub

    Private Sub DataGridView11_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellContentClick

    End Sub

    ''' <summary>
    ''' A combo box cell commits its value as soon as a choice is made, instead of waiting until the
    ''' user leaves the cell. Other cell types keep normal editing.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty Then
            If TypeOf (DataGridKalemler.CurrentCell) Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row above the current row and moves the rows below it down.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub SfBtnKaydet_Click(sender As Object, e As EventArgs) Handles SfBtnKaydet.Click
        kaydet()
    End Sub

    ''' <summary>
    ''' Handles the column items built in DataGridKalemler_MouseClick, where Name holds the column
    ''' Name. For example, a checked item (column visible) sets Visible to False, and Checked is
    ''' then copied back as False. The "TasarimKaydet" branch writes the same layout string as
    ''' TasarimKaydetToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Item_Click(sender As Object, e As EventArgs)
        Dim tmitem As MenuItem
        tmitem = CType(sender, MenuItem)
        Dim [cstr] As String
        If tmitem.Name <> "TasarimKaydet" Then
            DataGridKalemler.Columns(tmitem.Name).Visible = Not tmitem.Checked
            tmitem.Checked = DataGridKalemler.Columns(tmitem.Name).Visible
        Else
            tmitem.Checked = False

            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                ' Each column adds Name-Visible-DisplayIndex-Width. For example, a visible Miktar
                ' column at index 3 that is 80 px wide adds "Miktar-True-3-80,". The last comma is
                ' cut off below.
                [cstr] += DataGridKalemler.Columns(i).Name & "-" & DataGridKalemler.Columns(i).Visible & "-" & DataGridKalemler.Columns(i).DisplayIndex & "-" & DataGridKalemler.Columns(i).Width & ","
            Next
            [cstr] = [cstr].Remove([cstr].Length - 1, 1)
            ' The old file is deleted first, so the append flag on WriteAllText still leaves only
            ' the new string in the file.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\" & "DtAlmFat.dat")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\" & "DtAlmFat.dat", [cstr], True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the same comma-separated layout string as Item_Click. Any error from deleting the
    ''' file, such as a missing file, is ignored, so the write still runs.
    ''' </summary>
    Private Sub TasarimKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim [cstr] As String
        For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
            [cstr] += DataGridKalemler.Columns(i).Name & "-" & DataGridKalemler.Columns(i).Visible & "-" & DataGridKalemler.Columns(i).DisplayIndex & "-" & DataGridKalemler.Columns(i).Width & ","
        Next
        [cstr] = [cstr].Remove([cstr].Length - 1, 1)
        Try
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\" & "DtAlmFat.dat")
        Catch ex As Exception

        End Try

        ' The Ayarlar folder under the startup path must exist for this write.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\" & "DtAlmFat.dat", [cstr], True)
    End Sub
    Private Sub DataGridKalemler_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridKalemler.MouseClick
        ' Handles a right-click on a column header or the top-left corner. Any other right-click
        ' on the grid shows ContextMenu1 instead.
        If e.Button = MouseButtons.Right And (DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then
            ' A new menu is built on each click, so its check marks always reflect current column
            ' visibility.
            Dim Menu As New ContextMenu

            Dim itmTasarimKaydet As New MenuItem
            itmTasarimKaydet.Name = "TasarimKaydet"
            itmTasarimKaydet.Text = "Tasarım Kaydet"
            AddHandler itmTasarimKaydet.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            Menu.MenuItems.Add(itmTasarimKaydet)

            For Each DGVColumn As DataGridViewColumn In DataGridKalemler.Columns
                ' Birim_Fiyat gets no item, so this menu cannot hide it.
                If DGVColumn.Name <> "Birim_Fiyat" Then
                    Dim itm As New MenuItem
                    itm.Name = DGVColumn.Name
                    itm.Text = DGVColumn.HeaderText
                    itm.Checked = DGVColumn.Visible
                    AddHandler itm.Click, AddressOf Item_Click
                    Menu.MenuItems.Add(itm)
                End If
            Next
            Menu.Show(DataGridKalemler, e.Location)
        Else
            If e.Button = MouseButtons.Right Then
                ContextMenu1.Show(DataGridKalemler, e.Location)
            End If
        End If
    End Sub
End Class
