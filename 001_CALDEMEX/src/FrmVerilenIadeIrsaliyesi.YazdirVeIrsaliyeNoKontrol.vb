' Prints a return delivery note and checks its note number for duplicates on a Windows form.
' Irsaliye_Yazdir fills a print table from the note's saved lines in one server-side batch. It
' then lets the user pick a printer and see a preview, and deletes those print rows whatever
' happens. The page handler splits the rich text box's text into pages, using the field v as a
' running character offset. Leaving the note-number box checks the database for the same number
' under the same customer and sets the shared uyarildimi flag.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Character offset into RichTextBox1.Text where the next printed page starts. It persists
    ''' between PrintPage calls and is reset to 0 after the last page, so the next print run starts
    ''' from the top again, for example the real print after the preview.
    ''' </summary>
    Private v As Integer
    Public Sub Irsaliye_Yazdir()

        Dim _fatura As String

        ' Each non-discount line of the note (Tur<>'Indirim', F='0') becomes a row in TBLIRSKALEM.
        ' Its discounts are the 'Indirim' rows that share its ID. Their amounts are summed, and
        ' their Indirim values are joined with spaces into IskontoOrani. Example: Tutar 1000,
        ' discounts 100, Miktar 10, Kdv 20, Vergi_Orani 50 gives TutarIndirimliKdvHaric 900, unit
        ' price 90, NetBirimFiyat 108, VAT 180 and, for tax code '9015', NetTutar 900 + 180 - 90 = 990.
        ' Only '9015' takes off the Vergi_Orani share of VAT, as TevkifatTutari. A Miktar of 0
        ' gives a unit price of 0.
        _fatura = " declare @primary as varchar(50) " & _
                            "declare @kdv as tinyint " & _
                            "declare @StokKodu as varchar(50) " & _
                            "declare @StokAdi as varchar(150) " & _
                            "declare @Miktar as real " & _
                            "declare @Birim as varchar(50) " & _
                            "declare @BirimFiyat as money " & _
                            "declare @NetBirimFiyat as money " & _
                            "declare @BirimFiyatIndirimliKdvHaric as money " & _
                            "declare @Tutar as money " & _
                            "declare @NetTutar as money " & _
                            "declare @TutarIndirimliKdvHaric as money " & _
                            "declare @vergikodu as varchar(50) " & _
                            "declare @vergiorani as int " & _
                            "declare @TevkifatTutari as money " & _
                            "declare @iskontoorani as varchar(50) " & _
                            "declare @islemno as varchar(50) " & _
                            "declare @reasoncode as varchar(50) " & _
                            " declare @sirketkodu as varchar(50) " & _
                            "DECLARE _kalemler CURSOR FOR " & _
                            "SELECT [ID],[IslemNo] ,[Kdv] , [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu] " & _
                            "  FROM [dbo].[TBL_SDIRSALIYE] " & _
                            "  where Tur<>'Indirim' And IslemNo=@prmIslemNoFiltre AND Sirket_Kodu=@prmSirketKoduFiltre AND F='0' " & _
                            "  OPEN _kalemler " & _
                            "      " & _
                            "FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu   " & _
                            " WHILE @@FETCH_STATUS <> -1 " & _
                            "          begin " & _
                            " set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDIRSALIYE where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' )  " & _
                            " set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDIRSALIYE WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0) " & _
                            "set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100) " & _
                            "set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDIRSALIYE WHERE Tur='Indirim' AND ID=@primary ),0))  " & _
                            "set @NetTutar=@TutarIndirimliKdvHaric+(((@TutarIndirimliKdvHaric*@kdv)/100)-(CASE WHEN @vergikodu='9015' THEN (((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 ELSE 0 END)) " & _
                            "if (@vergikodu='9015')  " & _
                            "   begin " & _
                            "   set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 " & _
                            "   end else begin " & _
                            "   set @TevkifatTutari=0 end " & _
                            "	insert into TBLIRSKALEM ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat]," & _
                            "           [BirimFiyatIndirimliKdvHaric],[NetTutar],[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" & _
                            "    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat,	@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu) " & _
                            "FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu            end            " & _
                            "CLOSE _kalemler       " & _
                            "DEALLOCATE _kalemler  "

        ' Both filters are bound as parameters, and the same two values drive the cleanup DELETE,
        ' so only rows for this note and company are inserted and removed. The shared connection
        ' baglanti must already be open, since ExecuteNonQuery does not open it.
        Dim duzelt As New SqlCommand(_fatura, baglanti)
        duzelt.Parameters.AddWithValue("@prmIslemNoFiltre", TxtIslemNo.Text)
        duzelt.Parameters.AddWithValue("@prmSirketKoduFiltre", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(duzelt)
        Try
        duzelt.ExecuteNonQuery()


        Me.PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        Me.PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Document = PrintDocument1
        ' The preview opens only when the printer dialog is confirmed. On Cancel nothing is shown,
        ' but the Finally block still removes the inserted rows. The preview pages come from
        ' PrintDocument1, drawn by pdoc_PrintPage.
        If Me.PrintDialog1.ShowDialog() = DialogResult.OK Then
        Me.PrintDocument1.PrinterSettings.PrinterName = Me.PrintDialog1.PrinterSettings.PrinterName
        Me.PrintPreviewDialog1.ShowDialog()
        End If


        Finally
        ' Runs after the dialogs close, or when filling or printing fails, so the rows inserted
        ' above (this IslemNo and company) are always removed.
        Dim sqlsil As String = "DELETE  FROM TBLIRSKALEM WHERE IslemNo=@prmIslemNoFiltre AND SirketKodu=@prmSirketKoduFiltre "

        Dim sil As New SqlCommand(sqlsil, baglanti)
        sil.Parameters.AddWithValue("@prmIslemNoFiltre", TxtIslemNo.Text)
        sil.Parameters.AddWithValue("@prmSirketKoduFiltre", FrmGiris.txtsubekodu.Text)
        Dim da3 As New SqlDataAdapter(sil)
        sil.ExecuteNonQuery()
        End Try

        ' Runs only when the batch and the dialogs finish without an exception. After an error,
        ' Finally still cleans up, but the exception then propagates past this call.
        FrmIrsaliyeler.YeniLoad()

    End Sub

    ''' <summary>
    ''' Lays out one page of RichTextBox1.Text per call, starting at offset v. The printable area
    ''' runs from the page's top-left corner down to the bottom margin and across to the right
    ''' margin, with width and height swapped for landscape.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim font As New Font("Microsoft Sans Serif", 8)
        Dim numChars, width, height, x, y, lineAmount As Integer
        Dim rect As RectangleF
        Dim sf As StringFormat
        With PrintDocument1.DefaultPageSettings
            height = .PaperSize.Height - 0 - .Margins.Bottom
            width = .PaperSize.Width - 0 - .Margins.Right
            x = 0
            y = 0


        End With
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim temp As Integer
            temp = height
            height = width
            width = temp
        End If


        lineAmount = height / font.Height

        rect = New RectangleF(x, y, width, height)

        ' LineLimit makes the measurement below count only characters on lines that fit whole,
        ' returning that count in numChars and overwriting lineAmount with the number of lines
        ' filled. DrawString uses the same format and rectangle, so it draws exactly that portion.
        sf = New StringFormat(StringFormatFlags.LineLimit)

        '===== Now you're ready for writing

        e.Graphics.MeasureString(Mid(RichTextBox1.Text, v + 1), font, New SizeF(width, height), sf, numChars, lineAmount)

        ' Mid is 1-based, so Mid(text, v + 1) is the text from the first character not yet
        ' printed.
        e.Graphics.DrawString(Mid(RichTextBox1.Text, v + 1), font, Brushes.Black, rect, sf)

        ' Example: with 5000 characters and 3000 fitting on page one, v becomes 3000 and another
        ' page is requested. Page two starts at character 3001 and fits the remaining 2000, so v
        ' reaches 5000, the run ends and v goes back to 0.
        v = v + numChars
        If v < RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else 'no lines more
            e.HasMorePages = False
            v = 0
        End If
        font.Dispose()
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label24.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Enter runs Irsaliye_Bul_Goster at once, while the duplicate check runs only when focus
    ''' leaves the box.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtirsaliyeno.KeyDown
        If e.KeyCode = Keys.Enter Then
            Irsaliye_Bul_Goster()
        End If
    End Sub
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus
        Call irsaliyenokontrol()


    End Sub
    ''' <summary>
    ''' Checks only when note number, customer code and customer name are all filled. Otherwise it
    ''' does nothing, leaving uyarildimi and the box colours as they were.
    ''' </summary>
    Sub irsaliyenokontrol()

        Dim bul_degistir As String
        If Len(txtirsaliyeno.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Looks in TBL_SGIRSALIYE for the same trimmed note number under this customer and
            ' company, among rows with F='0'. Single quotes are doubled so the typed values stay
            ' inside the SQL string literals. The found value comes back in bul_degistir, with
            ' "-1" passed to strdeger_al alongside the column name.
            strdeger_al("Select RTRIM(Irsaliye_No)" + " AS Irsaliye_No From TBL_SGIRSALIYE where RTRIM(Irsaliye_No)='" & Replace(txtirsaliyeno.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Irsaliye_No", "-1", bul_degistir)
            ' The typed value is compared with trailing spaces trimmed, matching the RTRIM in the
            ' query, so "A12  " counts as the same number as a stored "A12".
            If RTrim(txtirsaliyeno.Text) = bul_degistir Then
                MsgBox(txtirsaliyeno.Text + " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtirsaliyeno.BackColor = Color.Red
                txtirsaliyeno.ForeColor = Color.Black
                ' uyarildimi is shared form state. It is set True while the number matches an
                ' existing note and False once a check finds no match.
                uyarildimi = True
            Else
                uyarildimi = False
                txtirsaliyeno.BackColor = Color.White
                txtirsaliyeno.ForeColor = Color.Black

            End If
        End If


    End Sub
    ''' <summary>
    ''' These focus handlers follow one pattern: entering a control paints it light yellow and its
    ''' caption label blue, and leaving restores white and black. txtirsaliyeno instead runs the
    ''' duplicate check on leave, and txtcarikod and txtcariadi only have leave handlers here.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DtDTarih.GotFocus
        DtDTarih.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue


    End Sub
    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DtDTarih.LostFocus
        DtDTarih.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub
    Private Sub TextBox7_LostFocus(sender As Object, e As EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub
    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black

    End Sub

End Class
