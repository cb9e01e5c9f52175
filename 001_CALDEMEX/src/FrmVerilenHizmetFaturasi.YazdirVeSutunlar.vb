' Prints a service invoice by first staging computed line items from TBL_SDFATURA into TBLFTKALEM
' with a server-side cursor. It then prints or previews the text of RichTextBox1 page by page, and
' afterwards deletes the staged rows and refreshes FrmFaturalar. It also lets each user choose
' which columns the line-item grid shows; the choice is saved as a comma list per user and company
' in TBLKLLNC and edited through two list boxes on PanelKolon. Other handlers show quote history
' for the current line, move the withholding total fields when the invoice type is TEVKIFAT, and
' open helper forms. State shared between calls includes the open connection baglanti and the
' character offset ac, which carries printing progress from one PrintPage call to the next.
Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Drawing.Color
Imports System.Drawing
Imports RestSharp
Imports System.Security.Cryptography.X509Certificates
Imports Tulpep.NotificationWindow
Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: stage the line rows, show the print dialog and preview, then delete
    ''' the staged rows in Finally. The delete therefore runs even when staging or printing throws.
    ''' FrmFaturalar.Yenile is reached only when no exception escapes.
    ''' </summary>
    Public Sub Fatura_YAZDIR()

        Dim kmdkltr As String
        ' For each non-discount row, discount rows are those with Tur='Indirim' and the same ID.
        ' Example: Tutar 1000, Miktar 4, discounts summing to 100, Kdv 20 gives
        ' TutarIndirimliKdvHaric 900, unit price 225 and NetBirimFiyat 270. With vergikodu '9015'
        ' and vergiorani 50, VAT is 180, TevkifatTutari is 90 and NetTutar is 990; any other tax
        ' code gives NetTutar 1080 and TevkifatTutari 0. A Miktar of 0 yields a unit price of 0
        ' through NULLIF and ISNULL. IskontoOrani joins the discount rows' Indirim values with
        ' spaces and is empty when there are none.
        kmdkltr =
            " declare @primary as varchar(50) declare @kdv as tinyint declare @StokKodu as varchar(50) declare @StokAdi as varchar(150) declare @Miktar as real declare @Birim as varchar(50) declare @BirimFiyat as money declare @NetBirimFiyat as money declare @BirimFiyatIndirimliKdvHaric as money declare @Tutar as money declare @NetTutar as money declare @TutarIndirimliKdvHaric as money declare @vergikodu as varchar(50) declare @vergiorani as int declare @TevkifatTutari as money declare @iskontoorani as varchar(50) declare @islemno as varchar(50) declare @faturano as varchar(50) declare @reasoncode as varchar(50)  declare @sirketkodu as varchar(50) " &
            "DECLARE _kalemler CURSOR FOR SELECT [ID],[IslemNo],[Fatura_No] ,[Kdv] , [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]  " &
            " FROM [dbo].[TBL_SDFATURA]  " &
            " where Tur<>" & "'Indirim'" & " And IslemNo=@prmIslemNo AND Sirket_Kodu=@prmSirketKodu AND F='0'  " &
            " OPEN _kalemler      " &
            " FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@faturano,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu   " &
            " WHILE @@FETCH_STATUS <> -1           begin " &
            " set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDFATURA where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' ) " &
            " set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0)" &
            " set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100)" &
            " set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))" &
            " set @NetTutar=@TutarIndirimliKdvHaric+(((@TutarIndirimliKdvHaric*@kdv)/100)-(CASE WHEN @vergikodu='9015' THEN (((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 ELSE 0 END))" &
            " if (@vergikodu='9015')   " &
            " begin   " &
            " set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100   " &
            " end else begin   " &
            " set @TevkifatTutari=0 end " & vbTab & "insert into tblftkalem ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat],[BirimFiyatIndirimliKdvHaric],[NetTutar] " & vbCr &
            "                           ,[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" & vbCr &
            "    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat," & vbTab & "@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu)" &
            " FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@faturano,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu           " &
            " end           " &
            " CLOSE _kalemler      " &
            " DEALLOCATE _kalemler  " &
            ""
        ' The command uses the shared connection baglanti, which must already be open because
        ' ExecuteNonQuery does not open it.
        Dim kmdklt As New SqlCommand(kmdkltr, baglanti)
        kmdklt.Parameters.AddWithValue("@prmIslemNo", TxtIslemNo.Text)
        kmdklt.Parameters.AddWithValue("@prmSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adpkmdklt As New SqlDataAdapter(kmdklt)
        Try
        ' The whole cursor batch runs here, so the staged rows exist before any dialog is shown.
        kmdklt.ExecuteNonQuery()

        ' The preview opens maximized at 100% zoom.
        With PrintPreviewDialog1
            .WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0R
        End With

        ' Binding the document makes the preview raise PrintDocument1.PrintPage, which is handled
        ' by pdoc_PrintPage.
        PrintPreviewDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        ' The chosen printer is copied to the document before the preview, so printing from the
        ' preview window goes to it. Cancel skips the preview.
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        PrintPreviewDialog1.ShowDialog()
        End If

        Finally
        Dim sql As String

        ' This runs after the dialogs close, or when staging or printing fails. It matches on
        ' IslemNo and company.
        sql = "DELETE  FROM TBLFTKALEM WHERE IslemNo=@IslemNo AND SirketKodu=@SirketKodu "

        Dim cmd As New SqlCommand(sql, baglanti)
        cmd.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adp As New SqlDataAdapter(cmd)

        ' If this delete throws, its exception replaces any exception still pending from the Try
        ' block.
        cmd.ExecuteNonQuery()
        End Try
        FrmFaturalar.Yenile()

    End Sub

    ''' <summary>
    ''' Draws one page of RichTextBox1.Text per call. The field ac holds how many characters earlier
    ''' pages used, so each page resumes where the previous one stopped. The drawing box runs from
    ''' 0,0 to the paper size minus the right and bottom margins. For example, with PaperSize
    ''' 827x1169 and margins of 100, the box is 727 wide and 1069 high.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim pFont As New Font("Microsoft Sans Serif", 8)
        Dim ppunit As Int32 = PrintDocument1.DefaultPageSettings.PaperSize.Height - 0 -
PrintDocument1.DefaultPageSettings.Margins.Bottom
        Dim ppunitwidth As Int32 = PrintDocument1.DefaultPageSettings.PaperSize.Width - 0 -
       PrintDocument1.DefaultPageSettings.Margins.Right
        Dim xc As Int32 = 0
        Dim yc As Int32 = 0

        ' In landscape the height and width are swapped, so the example box becomes 1069 wide and
        ' 727 high.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim tmp As Integer = ppunit
            ppunit = ppunitwidth
            ppunitwidth = tmp
        End If

        Dim numberoflines As Int32 = CInt(ppunit / pFont.Height)

        Dim TextRect As New RectangleF(xc, yc, ppunitwidth, ppunit)
        ' LineLimit drops any partly visible last line, so charsfitted counts only characters on
        ' whole lines and the next page starts at a line boundary.
        Dim sf As New StringFormat(StringFormatFlags.LineLimit)
        Dim linesfilled As Int32
        Dim charsfitted As Int32

        ' Mid is 1-based, so ac + 1 is the first character not yet printed; measuring and drawing
        ' use the same text, font, size and format, so their counts agree.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, ac + 1), pFont, New SizeF(ppunitwidth, ppunit), sf, charsfitted, linesfilled)
        e.Graphics.DrawString(Mid(RichTextBox1.Text, ac + 1), pFont, Brushes.Black, TextRect, sf)
        ac += charsfitted

        ' Resetting ac to 0 after the last page lets a later print from the preview window start
        ' again from the first character.
        If ac < RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ac = 0
        End If
        sf.Dispose()
        pFont.Dispose()

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Fatura_YAZDIR()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the grid row under the current cell. A failure, such as
    ''' having no current cell, is reported in a message box rather than thrown.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim Sec As Integer = MsgBox("Seçili olan resmi bilgi silinsin mi ?", MsgBoxStyle.YesNo, "Resmi Bilgi Silme")
        If Sec = vbYes Then
            Try
                DataGridView13.Rows.RemoveAt(DataGridView13.CurrentCell.RowIndex)
            Catch hata As Exception
                MsgBox(hata.Message)
            End Try
        End If
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        ' The text is set before Show, so it is already there when FrmResmiBilgiler loads or is
        ' brought forward.
        FrmResmiBilgiler.TextBox1.Text = "Verilen Hizmet Faturası"
        FrmResmiBilgiler.Show()
    End Sub

    ''' <summary>
    ''' Opens FrmMuafiyetler with three text values; Button19 does the same except that it passes
    ''' OTV instead of KDV.
    ''' </summary>
    Private Sub Button6_Click_1(sender As Object, e As EventArgs) Handles Button6.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Hizmet Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Hizmet Faturası"
        FrmMuafiyetler.Show()
    End Sub

    ''' <summary>
    ''' Used for the TEVKIFAT layout: the withholding row is placed at y 146/149 and the net total
    ''' row moves 23 pixels down to y 169/172. Any other type hides the withholding row and moves
    ''' the net row up into its place. TextChanged and SelectedValueChanged repeat this code, so all
    ''' three copies must change together.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            txtnettutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            txtnettutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the tax list only for a double-click in the Vergi_Kodu column, and only when the row's
    ''' Stok_Kodu, Stok_Adi and Tur all differ from "".
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The radio button and tab are set before the call because Teklifleri_Goster reads both, and
    ''' it does nothing unless the selected tab's text is "Teklifler".
    ''' </summary>
    Private Sub CariKartaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitTekliflerToolStripMenuItem.Click
        RadioButton4.Checked = True
        TabControl1.SelectedIndex = 1
        Teklifleri_Goster()
    End Sub

    Private Sub HizmetKartınaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HizmetKartınaAitTekliflerToolStripMenuItem.Click
        RadioButton3.Checked = True
        TabControl1.SelectedIndex = 1
        Teklifleri_Goster()
    End Sub
    ''' <summary>
    ''' Requires more than one grid row. RadioButton3 lists every quote with F='0' for the current
    ''' row's stock code in this company; RadioButton4 also filters by the customer code in
    ''' txtcarikod. Both lists are sorted newest first, and both branches apply the same column
    ''' formatting.
    ''' </summary>
    Sub Teklifleri_Goster()

        If TabControl1.SelectedTab.Text = "Teklifler" And DataGridKalemler.RowCount - 1 > 0 Then
            If RadioButton3.Checked = True Then
                Dim bsc As BindingSource = New BindingSource()
                Dim dse As DataSet = New DataSet()
                Dim sqc As String = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_SDTEKLIF WHERE Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu AND F='0' ORDER BY Tarih DESC"
                Dim cmdc As SqlCommand = New SqlCommand(sqc, baglanti)
                ' Convert.ToString turns a null or DBNull cell into "", so an empty stock code
                ' runs the query rather than failing.
                cmdc.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmdc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Dim adpc As SqlDataAdapter = New SqlDataAdapter(cmdc)
                adpc.Fill(dse, "TBLSTOKhar")
                bsc.DataSource = dse.Tables("TBLSTOKhar")

                Me.DataGridView14.DataSource = bsc
                Me.DataGridView14.Refresh()
                ' These column names must match the SELECT list above; renaming a selected column
                ' breaks these lookups.
                Me.DataGridView14.Columns("Tarih").Width = 75
                Me.DataGridView14.Columns("Teklif_No").Width = 75
                Me.DataGridView14.Columns("Birim_Fiyat").Width = 65
                Me.DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                Me.DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Drawing.Color.Red
                Me.DataGridView14.Columns("Birim").Width = 65
                Me.DataGridView14.Columns("Cari_Kodu").Width = 75
                Me.DataGridView14.Columns("Cari_Adi").Width = 170
                Me.DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                Me.DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                Me.DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                Me.DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                Me.DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                Me.DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            End If

            If RadioButton4.Checked = True Then
                Dim bsc As BindingSource = New BindingSource()
                Dim dse As DataSet = New DataSet()
                Dim sqc As String = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_SDTEKLIF WHERE Stok_Kodu=@StokKodu And Cari_Kodu=@CariKodu AND Sirket_Kodu=@SirketKodu AND F='0' ORDER BY Tarih DESC"
                Dim cmdc As SqlCommand = New SqlCommand(sqc, baglanti)
                cmdc.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmdc.Parameters.AddWithValue("@CariKodu", txtcarikod.Text)
                cmdc.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Dim adpc As SqlDataAdapter = New SqlDataAdapter(cmdc)
                adpc.Fill(dse, "TBLSTOKhar")
                bsc.DataSource = dse.Tables("TBLSTOKhar")

                Me.DataGridView14.DataSource = bsc
                Me.DataGridView14.Refresh()
                Me.DataGridView14.Columns("Tarih").Width = 75
                Me.DataGridView14.Columns("Teklif_No").Width = 75
                Me.DataGridView14.Columns("Birim_Fiyat").Width = 65
                Me.DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                Me.DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Drawing.Color.Red
                Me.DataGridView14.Columns("Birim").Width = 65
                Me.DataGridView14.Columns("Cari_Kodu").Width = 75
                Me.DataGridView14.Columns("Cari_Adi").Width = 170
                Me.DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                Me.DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                Me.DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                Me.DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                Me.DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                Me.DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same layout switch as ComboBox6_SelectedIndexChanged, run when the text changes.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            txtnettutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            txtnettutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub


    ''' <summary>
    ''' Same layout switch again, run when the selected value changes.
    ''' </summary>
    Private Sub ComboBox6_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedValueChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(509, 149)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)
            Label17.Location = New Point(509, 172)
            txtnettutar.Location = New Point(611, 169)
            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(509, 149)
            txtnettutar.Location = New Point(611, 146)
            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' Committing right away makes the combo box's new value reach the grid without waiting for
        ' the user to leave the cell.
        If DataGridKalemler.IsCurrentCellDirty Then
            'eğer seçili hücre ComboBoxCell ise, değişiklikleri commit et
            If TypeOf (DataGridKalemler.CurrentCell) Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a mouse-down on the top-left header corner (column -1, row -1) opens the column panel.
    ''' Both lists are rebuilt from the saved setting each time, so edits left unsaved earlier are
    ''' dropped. The user and company codes have quotes doubled because they are placed in the SQL
    ''' text.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown
        Dim chc As String
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim value As Object
            strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", chc)


            Dim i As Integer

            ' This ListBox is never shown; it only holds the grid's column names for the
            ' comparison below.
            Dim Sutunlar As New ListBox
            For i = 0 To DataGridKalemler.Columns.Count - 1
                Sutunlar.Items.Add(DataGridKalemler.Columns(i).Name)
            Next

            ' Splitting an empty setting yields one empty item, which is not added.
            value = Split(chc, ",", , vbTextCompare)
            For i = 0 To UBound(value)
                If CStr(value(i)) <> "" Then SecilenList.Items.Add(value(i))
            Next


            ' Every grid column missing from the saved list goes to KaldirilanList. The match is
            ' by exact string, so a saved name that matches no column stays in SecilenList.
            For Each itm As Object In Sutunlar.Items
                If Not SecilenList.Items.Contains(itm) Then
                    KaldirilanList.Items.Add(itm)
                End If
            Next

            ' Centers the panel within the form's outer size.
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Joins SecilenList into a comma list and shows exactly the names in cols that appear in
    ''' SecilenList, hiding the rest. Birim_Fiyat is then hidden in every case, and the list is
    ''' saved for this user and company. An empty SecilenList saves "" and hides every column named
    ''' in cols.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click

        Dim str As String
        Dim i As Integer
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1
                ' Each name is appended, so the saved order is the list's: A, B, C becomes
                ' "A,B,C," and the trailing comma is cut to give "A,B,C".
                str = str & SecilenList.Items(i).ToString & ","
            Next
            str = str.Remove(Len(str) - 1, 1)
        Else
            str = ""
        End If



        For Each itm As Object In cols.Items
            If Not SecilenList.Items.Contains(itm) Then
                DataGridKalemler.Columns(itm.ToString()).Visible = False
            Else
                DataGridKalemler.Columns(itm.ToString()).Visible = True

            End If
        Next
        DataGridKalemler.ClearSelection()
        ' This runs after the loop, so Birim_Fiyat stays hidden even when the user selected it.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' Quotes in the saved list and in the keys are doubled because the statement is built as
        ' literal SQL text.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(str, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        PanelKolon.Visible = False

    End Sub

    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' Draws a 16x16 information icon at fixed grid coordinates 10,5, near the top-left header
        ' corner that opens the column panel.
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub

    ''' <summary>
    ''' Moves the single selected field as a string, so later Contains checks compare names by
    ''' value. With nothing selected the user is prompted and neither list changes.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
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
            ' All items are copied before the source is cleared; clearing first would leave
            ' nothing to copy.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves every selected field back to the hidden list, copying before clearing for the same
    ''' reason.
    ''' </summary>
    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of LinkLblEkle: moves the one selected field from the shown list to the hidden list.
    ''' </summary>
    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString())
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub
    Private Sub txtfaturano_TextChanged(sender As Object, e As EventArgs) Handles txtfaturano.TextChanged
    End Sub

    ''' <summary>
    ''' Closes the panel without saving; the pending list edits are discarded when
    ''' DataGridView11_CellMouseDown next rebuilds both lists.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub
End Class
