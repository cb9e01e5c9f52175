' Prints the invoice selected in DataGridSatisFaturalari, sends a Kabul or Red answer for the UUID
' in Label10, and marks sales or purchase invoices as deleted. Every SQL call goes through the
' form's connection baglanti, which ExecuteNonQuery needs open. Fatura_YAZDIR stages computed line
' rows in tblftkalem, opens PrintDialog1 and then PrintPreviewDialog1 on PrintDocument1, and
' removes the staged rows afterwards. The preview drives pdoc_PrintPage, which draws
' RichTextBox1's text one page per call and keeps its place in the field ad between calls. The
' delete handler removes no rows; it sets Iptal on the header and F='1' on the related rows.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stages the lines, lets the user pick a printer and preview, then deletes the staged rows in
    ''' Finally. The invoice comes from the current grid row and the company from
    ''' FrmGiris.txtsubekodu, so a row must be current before this is called.
    ''' </summary>
    Public Sub Fatura_YAZDIR()
        ' Worked line: Tutar 100, Indirim rows summing 10, Miktar 4 and Kdv 20 give
        ' TutarIndirimliKdvHaric 90, BirimFiyatIndirimliKdvHaric 90/4 = 22.5, NetBirimFiyat 27 and
        ' NetTutar 108. With Vergi_Kodu '9015' and Vergi_Orani 50, TevkifatTutari is half of the
        ' 18 VAT, 9, so NetTutar becomes 99. Discount rows belong to a line by sharing its ID, and
        ' FOR XML PATH with data() joins their Indirim values with spaces into IskontoOrani.
        Dim tsorgu As String

        ' This batch copies each non-discount line of the invoice into tblftkalem with its
        ' discounts, VAT and withholding worked out. A line with Miktar 0 gets unit price 0.
        tsorgu = " declare @primary as varchar(50) " _
                & "declare @kdv as tinyint " _
                & "declare @StokKodu as varchar(50) " _
                & "declare @StokAdi as varchar(150) " _
                & "declare @Miktar as real " _
                & "declare @Birim as varchar(50) " _
                & "declare @BirimFiyat as money " _
                & "declare @NetBirimFiyat as money " _
                & "declare @BirimFiyatIndirimliKdvHaric as money " _
                & "declare @Tutar as money " _
                & "declare @NetTutar as money " _
                & "declare @TutarIndirimliKdvHaric as money " _
                & "declare @vergikodu as varchar(50) " _
                & "declare @vergiorani as int " _
                & "declare @TevkifatTutari as money " _
                & "declare @iskontoorani as varchar(50) " _
                & "declare @islemno as varchar(50) " _
                & "declare @reasoncode as varchar(50) " _
                & " declare @sirketkodu as varchar(50) " _
              & "DECLARE _kalemler CURSOR FOR " _
              & "SELECT [ID],[IslemNo] ,[Kdv] , [Stok_Kodu] " _
              & ",[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar]" _
              & ",[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]  " _
              & " FROM [dbo].[TBL_SDFATURA] " _
              & "  where Tur<>'Indirim' And IslemNo=@pIslemNo AND Sirket_Kodu=@pSirketKodu AND F='0' " _
              & "  OPEN _kalemler   " _
              & "    FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu" _
              & "    WHILE @@FETCH_STATUS <> -1       " _
              & "    begin " _
              & " set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDFATURA where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' ) " _
              & " set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0)" _
              & " set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100)" _
              & " set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))" _
              & " set @NetTutar=@TutarIndirimliKdvHaric+((@TutarIndirimliKdvHaric*@kdv)/100)" _
              & " if (@vergikodu='9015')" _
              & "    begin" _
              & "    set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100" _
              & "    set @NetTutar=@NetTutar-@TevkifatTutari" _
              & "    end" _
              & " else" _
              & " begin" _
              & "    set @TevkifatTutari=0" _
              & " end " _
              & "	insert into tblftkalem ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat],[BirimFiyatIndirimliKdvHaric],[NetTutar] " _
              & vbCr _
              & "                           ,[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" _
              & vbCr _
              & "    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat," _
              & "	@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu)" _
              & " FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu        " _
              & "    end    " _
              & "        CLOSE _kalemler   " _
              & "    DEALLOCATE _kalemler  "

        ' Only rows with F='0' for this IslemNo and company are read. The loop stops when FETCH
        ' reports -1, past the last row, and the cursor is closed and deallocated at the end of
        ' the batch, which frees the name _kalemler for the next run.
        Dim cmd2 As New SqlCommand(tsorgu, baglanti)
        ' Appending "" turns the cell value into a string, so an empty cell is sent as an empty
        ' IslemNo.
        cmd2.Parameters.AddWithValue("@pIslemNo", DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "")
        cmd2.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim tdad2 As New SqlDataAdapter(cmd2)
        ' There is no Catch: a failure in staging or printing still reaches the caller, after the
        ' Finally delete has run.
        Try
        cmd2.ExecuteNonQuery()
        ' Staging happens before this dialog, so cancelling it still inserts the rows and then
        ' deletes them.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        ' The printer picked in PrintDialog1 is copied by name into PrintDocument1, which the
        ' preview then prints through.
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        ' Zoom 1 shows the pages at 100 percent in the maximized preview.
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Document = PrintDocument1
        ' ShowDialog blocks until the preview closes. PrintPage runs while it is open, both to
        ' render the preview and when printing from it.
        PrintPreviewDialog1.ShowDialog()
        End If

        Finally
        Dim tsorgu3 As String
        ' The rows are removed by IslemNo and SirketKodu once the dialogs have closed, or when
        ' staging or printing fails. They last only while the dialogs are open.
        tsorgu3 = "DELETE  FROM TBLFTKALEM WHERE IslemNo=@pIslemNo AND SirketKodu=@pSirketKodu "

        Dim cmd3 As New SqlCommand(tsorgu3, baglanti)
        ' Same keys as the insert, read again from the current grid row and the login company
        ' code.
        cmd3.Parameters.AddWithValue("@pIslemNo", DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "")
        cmd3.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim tdad3 As New SqlDataAdapter(cmd3)
        cmd3.ExecuteNonQuery()
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs only after a Yes on the confirmation. "Red" needs a reason in TextBox1, which is
    ''' checked before the prompt. An empty choice is caught only after the user has said Yes.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim Iptal As String = ""
        Dim ReasonCode As String = ""
        If ComboBox2.Text = "Red" And TextBox1.Text = "" Then
            MsgBox("Red Cevabı Girilmesi Zorunludur.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim dialog = MsgBox("Fatura Yanıtlansın Mı ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If dialog = MsgBoxResult.Yes Then
            Dim UUID As String
            Dim CVP As String

            UUID = Label10.Text
            CVP = ComboBox2.Text

            ' ComboBox2 text other than "", "Kabul" or "Red" matches no case and falls through to
            ' hide the panel without calling either method.
            Select Case CVP
                Case ""
                    MsgBox("Lütfen Yanıt Seciniz")
                    Exit Sub
                Case "Kabul"
                    Dim SonucK As String
                    SonucK = Mim_FaturaKabul(UUID)
                    ' The VB = operator treats an empty string as equal to Nothing, so both "" and
                    ' Nothing count as success. Any other text is shown as the error, and the
                    ' handler exits with the panel still visible.
                    If SonucK = Nothing Then
                        Iptal = "Kabul Edildi"
                        ReasonCode = ""
                    Else
                        MsgBox(SonucK, MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                Case "Red"
                    Dim SonucR As String
                    ' The same success rule applies. The TextBox1 text is passed as the reason and
                    ' is also kept in ReasonCode.
                    SonucR = (Mim_FaturaRedEt(UUID, TextBox1.Text))
                    If SonucR = Nothing Then
                        Iptal = "Red Edildi"
                        ReasonCode = TextBox1.Text
                    Else
                        MsgBox(SonucR, MsgBoxStyle.Critical)
                        Exit Sub
                    End If


            End Select

            ' The answer panel is hidden once the service has taken the answer.
            Panel_FtCevap.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' The page area is the paper size minus the bottom and right margins from DefaultPageSettings,
    ''' anchored at 0,0, so the left and top margins do not shift the text.
    ''' </summary>
    Private Sub pdoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim font As New Font("Ms Sans Serif", 8)
        Dim ps As PageSettings = PrintDocument1.DefaultPageSettings
        ' PaperSize and Margins are in hundredths of an inch. For example, A4 portrait at 827 by
        ' 1169 with margins of 100 gives a width of 727 and a height of 1069.
        Dim PrintHeight As Integer = ps.PaperSize.Height - 0 - ps.Margins.Bottom
        Dim PrintWidth As Integer = ps.PaperSize.Width - 0 - ps.Margins.Right
        Dim LeftMargin As Integer = 0
        Dim TopMargin As Integer = 0
        ps = Nothing


        ' PaperSize always reports portrait dimensions, so for landscape the two extents are
        ' swapped.
        If PrintDocument1.DefaultPageSettings.Landscape = True Then
            Dim temp As Integer = PrintHeight
            PrintHeight = PrintWidth
            PrintWidth = temp
        End If

        Dim linecount As Integer
        linecount = CInt(PrintHeight / font.Height)

        'Print Area
        Dim PrintArea As RectangleF = New RectangleF(LeftMargin, TopMargin, PrintWidth, PrintHeight)
        ' LineLimit stops layout at the last line that fits completely, so the count returned
        ' below covers only text drawn in whole lines.
        Dim MyFormat As New StringFormat(StringFormatFlags.LineLimit)

        Dim chars As Integer
        Dim lines As Integer

        ' Mid is 1-based, so ad + 1 starts right after the characters already printed.
        ' MeasureString uses the same font, area and format as DrawString, so chars matches what
        ' is drawn.
        e.Graphics.MeasureString(Mid(Me.RichTextBox1.Text, ad + 1), font, New SizeF(PrintWidth, PrintHeight), MyFormat, chars, lines)
        e.Graphics.DrawString(Mid(Me.RichTextBox1.Text, ad + 1), font, Brushes.Black, PrintArea, MyFormat)

        ' Example: with 5000 characters and 3200 fitting on page one, ad becomes 3200 and another
        ' page is requested. Page two draws from character 3201 and fits the remaining 1800, so ad
        ' reaches 5000 and the document ends.
        ad += chars

        If ad < Me.RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Resetting ad lets the next run, such as printing from the preview after it has
            ' rendered, start again from the first character.
            ad = 0
        End If
        ' The font and format are created anew for each page and released here.
        font.Dispose()
        MyFormat.Dispose()

    End Sub
    ''' <summary>
    ''' Character offset into RichTextBox1.Text, carried across PrintPage calls. It is back at 0
    ''' between documents only because the last page resets it.
    ''' </summary>
    Dim ad As Integer
    ''' <summary>
    ''' Marks the current invoice on the active tab as deleted after a confirmation. On the sales
    ''' tab (index 1), Tip values EA, EF and SF change only the prompt and message text, and all
    ''' three run the same batch. Any other Tip does nothing.
    ''' </summary>
    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilMenuItem.Click
        If TabControl1.SelectedIndex = 1 Then
            Select Case DataGridSatisFaturalari.Item("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                Case "EA"

                    Dim dialog = MsgBox("Secili olan e-arşiv fatura silinecektir.Devam Edilsin Mi?",
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, "E-arşiv Silme Onayı")
                    If dialog = MsgBoxResult.Yes Then
                        Dim islemno As String
                        islemno = DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                        ' The header is marked Iptal by Primary_Key. Rows in TBLCARIHAR, TBLSTHARK
                        ' and TBLKASAISL for this IslemNo and company get F='1' with the user and
                        ' time stamped. TBLKASAISL matches on Islem_No. Because of the F=0 filter,
                        ' rows already flagged keep their first user and time.
                        Dim fiy As String = " UPDATE [TBL_SGFATURA]  SET [Iptal] = 'True'  WHERE Primary_Key=@pPrimaryKey " _
                        & " UPDATE TBLCARIHAR      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLSTHARK       SET F='1' ,Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLKASAISL      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE Islem_No=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu"
                        ' The four UPDATE statements are sent as one batch in a single call.
                        Dim cmd5 As New SqlCommand(fiy, baglanti)
                        cmd5.Parameters.AddWithValue("@pPrimaryKey", DataGridSatisFaturalari.Item("Primary_Key", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "")
                        cmd5.Parameters.AddWithValue("@pKullanici", FrmGiris.TxtKullaniciAdi.Text)
                        cmd5.Parameters.AddWithValue("@pIslemNo", islemno & "")
                        cmd5.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
                        cmd5.ExecuteNonQuery()
                        ' EA and EF report the row's UUID, while SF below reports the IslemNo.
                        MsgBox(DataGridSatisFaturalari.Item("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "Nolu Fatura Başarıyla Silinmiştir.", MsgBoxStyle.OkOnly, "E-arşiv Fatura Silme Bilgisi")

                        Yenile()

                    End If


                Case "EF"
                    Dim dialog = MsgBox("Secili olan e-fatura silinecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "E-Fatura Silme Onayı")
                    If dialog = MsgBoxResult.Yes Then
                        Dim islemno As String
                        islemno = DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                        Dim fiy As String = " UPDATE [TBL_SGFATURA]  SET [Iptal] = 'True'  WHERE Primary_Key=@pPrimaryKey " _
                        & " UPDATE TBLCARIHAR      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLSTHARK       SET F='1' ,Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLKASAISL      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE Islem_No=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu"

                        Dim cmd6 As New SqlCommand(fiy, baglanti)
                        cmd6.Parameters.AddWithValue("@pPrimaryKey", DataGridSatisFaturalari.Item("Primary_Key", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "")
                        cmd6.Parameters.AddWithValue("@pKullanici", FrmGiris.TxtKullaniciAdi.Text)
                        cmd6.Parameters.AddWithValue("@pIslemNo", islemno & "")
                        cmd6.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
                        cmd6.ExecuteNonQuery()
                        MsgBox(DataGridSatisFaturalari.Item("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "Nolu Fatura Başarıyla Silinmiştir.", MsgBoxStyle.OkOnly, "E-Fatura Silme Bilgisi")

                        Yenile()

                    End If

                Case "SF"
                    Dim dialog = MsgBox("Secili olan fatura programdan silinecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Fatura Silme Onayı")
                    If dialog = MsgBoxResult.Yes Then

                        Dim islemno As String
                        islemno = DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                        Dim fiy As String = " UPDATE [TBL_SGFATURA]  SET [Iptal] = 'True'  WHERE Primary_Key=@pPrimaryKey " _
                        & " UPDATE TBLCARIHAR      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLSTHARK       SET F='1' ,Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLKASAISL      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE Islem_No=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu"
                        Dim cmd7 As New SqlCommand(fiy, baglanti)
                        cmd7.Parameters.AddWithValue("@pPrimaryKey", DataGridSatisFaturalari.Item("Primary_Key", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "")
                        cmd7.Parameters.AddWithValue("@pKullanici", FrmGiris.TxtKullaniciAdi.Text)
                        cmd7.Parameters.AddWithValue("@pIslemNo", islemno & "")
                        cmd7.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
                        cmd7.ExecuteNonQuery()
                        MsgBox(islemno & "Nolu Fatura Başarıyla Silinmiştir.", MsgBoxStyle.OkOnly, "Fatura Silme Bilgisi")

                        Yenile()

                    End If
            End Select

        End If

        ' The purchase tab (index 0) uses DataGridAlimFaturalari and the TBL_AGFATURA header, and
        ' also flags the TBL_ADFATURA rows. The two If blocks test the index separately, but only
        ' one can match.
        If TabControl1.SelectedIndex = 0 Then
            Dim dialog = MsgBox("Secili olan alım faturası silinecektir.Devam Edilsin Mi?",
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Silme Onayı")
            If dialog = MsgBoxResult.Yes Then

                Dim islemno As String
                islemno = DataGridAlimFaturalari.Item("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                Dim fiy As String = " UPDATE [TBL_AGFATURA]  SET [Iptal] = 'True'  WHERE Primary_Key=@pPrimaryKey " _
                        & " UPDATE [TBL_ADFATURA]  SET F = '1'  WHERE  IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLCARIHAR      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLSTHARK       SET F='1' ,Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE IslemNo=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu " _
                        & " UPDATE TBLKASAISL      SET F='1',Kullanici=@pKullanici,KayitTarihi=GETDATE() WHERE Islem_No=@pIslemNo AND F=0 AND Sirket_Kodu=@pSirketKodu"
                Dim cmd8 As New SqlCommand(fiy, baglanti)
                cmd8.Parameters.AddWithValue("@pPrimaryKey", DataGridAlimFaturalari.Item("Primary_Key", DataGridAlimFaturalari.CurrentCell.RowIndex).Value & "")
                cmd8.Parameters.AddWithValue("@pIslemNo", islemno & "")
                cmd8.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
                cmd8.Parameters.AddWithValue("@pKullanici", FrmGiris.TxtKullaniciAdi.Text)
                cmd8.ExecuteNonQuery()

                ' The purchase message names the row's Fatura_No.
                MsgBox(DataGridAlimFaturalari.Item("Fatura_No", DataGridAlimFaturalari.CurrentCell.RowIndex).Value & "Nolu Fatura Başarıyla Silinmiştir.", MsgBoxStyle.OkOnly, "E-arşiv Fatura Silme Bilgisi")


                Yenile()
            End If
        End If

    End Sub

End Class
