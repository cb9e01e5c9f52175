' Builds a printable invoice for the vade farkı invoice identified by TxtIslemNo and the company
' code in FrmGiris, posts that invoice to the customer ledger, and checks the typed invoice number
' for duplicates. Fatura_YAZDIR runs a server-side cursor batch that stages computed lines in
' tblftkalem, shows the printer and preview dialogs, and then deletes the staged rows.
' pdoc_PrintPage paginates RichTextBox1.Text, using the field aa to carry the character offset
' from one page to the next. Every database call uses the shared baglanti connection, which must
' already be open. The focus handlers only recolor fields and their labels.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Character offset into RichTextBox1.Text where the next page begins. It grows by the
    ''' characters fitted on each page and returns to 0 after the last page, so every print or
    ''' preview run starts at the top.
    ''' </summary>
    Private aa As Integer

    ''' <summary>
    ''' Stages the lines, lets the user pick a printer, and opens the preview. The Finally block
    ''' deletes the staged rows. FrmFaturalar.Yenile runs only if no exception escapes.
    ''' </summary>
    Public Sub Fatura_YAZDIR()


        Dim strsql As String


        ' Discount rows (Tur='Indirim') share the ID of the line they reduce. Each other line is
        ' copied into tblftkalem with its discounts applied. Example: Tutar 1000, discounts 100,
        ' Miktar 2, Kdv 18, Vergi_Kodu 9015, Vergi_Orani 50 gives unit price 900/2 = 450 and net
        ' unit price 450 + 81 = 531. VAT is 162, the withheld share is 81, and NetTutar = 900 + 162
        ' - 81 = 981. A Miktar of 0 gives unit price 0.
        strsql = " declare @primary as varchar(50)" _
            & " declare @kdv as tinyint" _
            & " declare @StokKodu as varchar(50)" _
            & " declare @StokAdi as varchar(150)" _
            & " declare @Miktar as real" _
            & " declare @Birim as varchar(50)" _
            & " declare @BirimFiyat as money" _
            & " declare @NetBirimFiyat as money" _
            & " declare @BirimFiyatIndirimliKdvHaric as money" _
            & " declare @Tutar as money" _
            & " declare @NetTutar as money" _
            & " declare @TutarIndirimliKdvHaric as money" _
            & " declare @vergikodu as varchar(50)" _
            & " declare @vergiorani as int" _
            & " declare @TevkifatTutari as money" _
            & " declare @iskontoorani as varchar(50)" _
            & " declare @islemno as varchar(50)" _
            & "  declare @reasoncode as varchar(50) " _
            & " declare @sirketkodu as varchar(50) " _
            & "DECLARE _kalemler CURSOR FOR SELECT [ID],[IslemNo] ,[Kdv] ," _
            & " [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]  " _
            & " FROM [dbo].[TBL_SDFATURA]  " _
            & " where Tur<>'Indirim' And IslemNo=@prmIslemNo AND Sirket_Kodu=@prmSirketKodu AND F='0' " _
            & " OPEN _kalemler      " _
            & " FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu   " _
            & " WHILE @@FETCH_STATUS <> -1          " _
            & " begin " _
            & " set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDFATURA where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' ) " _
            & " set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0)" _
            & " set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100)" _
            & " set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))" _
            & " set @NetTutar=@TutarIndirimliKdvHaric+(((@TutarIndirimliKdvHaric*@kdv)/100)-(CASE WHEN @vergikodu='9015' THEN (((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 ELSE 0 END))" _
            & " if (@vergikodu='9015')  " _
            & "  begin " _
            & "  set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100  " _
            & "  end" _
            & " else begin " _
            & "  set @TevkifatTutari=0" _
            & " end" _
            & " 	insert into tblftkalem ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat],[BirimFiyatIndirimliKdvHaric],[NetTutar] " & vbCr _
            & "                           ,[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" & vbCr _
            & "    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat,	@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu) " _
            & " FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu           " _
            & " end           " _
            & " CLOSE _kalemler      " _
            & " DEALLOCATE _kalemler "

        ' The batch takes only the two parameters below. Lines with F other than '0' are skipped.
        ' @iskontoorani joins the discount values of a line into one space-separated string, or ''
        ' if there are none. For any tax code other than '9015', TevkifatTutari is 0 and NetTutar
        ' is the net amount plus full VAT. For example, 900 with Kdv 18 gives 1062.
        Dim kmt As New SqlClient.SqlCommand(strsql, baglanti)
        kmt.Parameters.Add("@prmIslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        kmt.Parameters.Add("@prmSirketKodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

        Dim Da1 As New SqlClient.SqlDataAdapter(kmt)
        ' The rows are staged before the preview opens and are removed by the DELETE below after
        ' it closes, or when staging or printing fails. baglanti must already be open.
        Try
        ' The whole cursor loop runs in this single call. If it fails partway, the Finally block
        ' still deletes whatever rows were already inserted.
        kmt.ExecuteNonQuery()

        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0 '100% zoom
        PrintPreviewDialog1.Document = PrintDocument1
        ' The preview is reached only after the print dialog is confirmed. On Cancel, nothing is
        ' shown, but the staged rows are still deleted.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        ' Only the printer name is copied from the dialog. Copies, range and other choices made
        ' there are not applied to PrintDocument1.
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        ' ShowDialog blocks until the preview closes, so the DELETE in Finally cannot remove the
        ' rows while the preview is open.
        PrintPreviewDialog1.ShowDialog()
        End If

        Finally
        Dim strsql1 As String
        ' This deletes the staged rows of this IslemNo and company.
        strsql1 = "DELETE  FROM TBLFTKALEM WHERE IslemNo=@IslemNo AND SirketKodu=@SirketKodu "
        Dim kmt1 As New SqlClient.SqlCommand(strsql1, baglanti)
        ' The same two text values as in the staging batch are used here, so the DELETE matches
        ' the rows that were just inserted.
        kmt1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        kmt1.Parameters.Add("@SirketKodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim Da As New SqlClient.SqlDataAdapter(kmt1)
        kmt1.ExecuteNonQuery()
        End Try
        FrmFaturalar.Yenile()
    End Sub
    ''' <summary>
    ''' Draws as much of RichTextBox1.Text, from offset aa, as fits in whole lines. Example: 5000
    ''' characters with 3000 fitting per page gives aa 3000 and another page, then aa 5000, which
    ''' ends the job and resets aa to 0.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim printFont As Font = New Font("Microsoft Sans Serif", 8)
        'Taking SettingS
        Dim PageSettings As PageSettings = PrintDocument1.DefaultPageSettings
        ' PWidth holds the vertical extent and PHeight the horizontal one. Example: paper 850 wide
        ' and 1100 high with margins of 100 gives PWidth 1000 and PHeight 750. The drawing box is
        ' therefore 750 wide and 1000 tall, starting at (0,0) rather than at the top-left margins.
        Dim PWidth As Integer = PageSettings.PaperSize.Height - 0 - PageSettings.Margins.Bottom
        Dim PHeight As Integer = PageSettings.PaperSize.Width - 0 - PageSettings.Margins.Right
        Dim Lx As Integer = 0
        Dim Ly As Integer = 0
        ' Clearing the local reference leaves PrintDocument1.DefaultPageSettings unchanged.
        PageSettings = Nothing
        'end of Taking Settings
        If PrintDocument1.DefaultPageSettings.Landscape Then
            ' In landscape, the two extents are swapped so the box follows the rotated page.
            Dim Temp As Integer = PWidth
            PWidth = PHeight
            PHeight = Temp
        End If
        Dim LineCount As Integer = PWidth / printFont.Height
        Dim printArea As New RectangleF(Lx, Ly, PHeight, PWidth)
        Dim format As New StringFormat(StringFormatFlags.LineLimit)
        Dim Chars As Integer
        Dim Lines As Integer
        ' With LineLimit, Chars counts only characters on lines that fit completely, so a line cut
        ' at the bottom is carried to the next page. Mid is 1-based, hence aa + 1.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, aa + 1), printFont, New SizeF(PHeight, PWidth), format, Chars, Lines)
        e.Graphics.DrawString(Mid(RichTextBox1.Text, aa + 1), printFont, Brushes.Black, printArea, format)
        aa += Chars
        If aa < RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' The reset is needed because the preview renders all pages first, and printing from
            ' the preview then starts a new run over the same text.
            aa = 0
        End If
        printFont.Dispose()
    End Sub
    ''' <summary>
    ''' Writes one type "07" row to TBLCARIHAR that debits the account in txtcarikod with the amount
    ''' in TextBox16. No transaction wraps it with other writes.
    ''' </summary>
    Public Sub FATURAYI_CARIYE_ISLE()


        Dim tiptim As String
        ' Single quotes are doubled so a quote in the code cannot end the SQL literal. The
        ' Cari_Tipi found is shown in TextBox32, and the branch below tests that value.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", tiptim)
        TextBox32.Text = tiptim

        Dim strsql = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu]," _
              & "[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) " _
              & "VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim kayitkomutu As New SqlCommand(strsql, baglanti)

        kayitkomutu.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        kayitkomutu.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        kayitkomutu.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
        kayitkomutu.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "07"
        kayitkomutu.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        kayitkomutu.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        kayitkomutu.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "V.VADE FARKI FATURASI"
        kayitkomutu.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        kayitkomutu.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Dtfaturatarihi.Value

        ' Both branches post the whole amount as a debit; any type other than Alıcı and Kefil,
        ' including an empty one, takes the second.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            ' The text is converted to money only when the command executes. Text that does not
            ' convert to a number makes ExecuteNonQuery throw, and no row is inserted.
            kayitkomutu.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TextBox16.Text
            kayitkomutu.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            kayitkomutu.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        Else
            kayitkomutu.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TextBox16.Text
            kayitkomutu.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            kayitkomutu.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        End If
        ' In VB, a string compared with Nothing equals "", so an empty combo text takes this
        ' branch and stores empty salesperson fields.
        If CboxPlasiyer.Text = Nothing Then
            kayitkomutu.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            kayitkomutu.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            kayitkomutu.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            kayitkomutu.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        kayitkomutu.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        kayitkomutu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' The VarChar parameter sends "0", which is the F value the queries in this form filter
        ' on.
        kayitkomutu.Parameters.Add("@F", SqlDbType.VarChar, 10).Value = 0
        kayitkomutu.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        kayitkomutu.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        kayitkomutu.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' Now is the client machine's local time, not the server's.
        kayitkomutu.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        kayitkomutu.CommandType = CommandType.Text
        kayitkomutu.ExecuteNonQuery()
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Pressing Enter in the invoice number field runs Fatura_Bul_Goster.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other LostFocus handlers, this one does not restore colors itself.
    ''' faturanokontrol does that only when all three fields are filled, so otherwise the yellow
    ''' highlight stays.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.LostFocus

        faturanokontrol()
    End Sub
    ''' <summary>
    ''' Sets the shared flag uyarildimi to True when the number already exists for this account and
    ''' company, and to False otherwise. If the number, code or name is empty, nothing runs and the
    ''' flag keeps its previous value.
    ''' </summary>
    Sub faturanokontrol()
        Dim yenifatura As String
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' When no matching row exists, "-1" comes back, so the comparison below fails and the
            ' number is treated as new. Both the stored and the typed number are right-trimmed.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", yenifatura)
            ' Example: a typed "A123  " trims to "A123" and matches a stored "A123", so it is
            ' reported as a duplicate.
            If RTrim(txtfaturano.Text) = yenifatura Then
                MsgBox(txtfaturano.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' The remaining handlers only highlight a field and its label on focus and restore white and
    ''' black on leaving. txtcarikod and txtcariadi have only the restoring half here.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtfaturatarihi.GotFocus
        Dtfaturatarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtfaturatarihi.LostFocus
        Dtfaturatarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
End Class
