' Stages the current transaction's invoice lines into a print table, then previews and prints text
' page by page, and checks a typed invoice number against the selected account's existing
' invoices. Fatura_YAZDIR fills tblftkalem with a server-side cursor batch, shows the print and
' preview dialogs, then deletes those rows and refreshes FrmFaturalar. The PrintPage handler draws
' RichTextBox1's text and keeps its place between pages in the field z. The duplicate-number check
' runs when the number field loses focus and records its outcome in uyarildimi. The other handlers
' only recolor fields and labels on focus changes.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based character offset into RichTextBox1.Text where the next page starts. It is kept
    ''' between PrintPage calls and reset to 0 after the last page, so the next preview or print
    ''' starts from the top again.
    ''' </summary>
    Private z As Integer

    Sub Fatura_YAZDIR()

        ' For each non-discount line of this IslemNo and company, the discount rows sharing its ID
        ' are subtracted, then VAT and withholding are applied and the result goes into
        ' tblftkalem. Example: Tutar 1000, discounts 100, Miktar 10, Kdv 20, Vergi_Orani 50 give
        ' unit 90, NetBirimFiyat 108, VAT 180, withheld 90 and NetTutar 990. The withheld share
        ' is deducted and stored only for tax code '9015'. A Miktar of 0 gets unit price 0.
        Dim str As String = " declare @primary as varchar(50) declare @kdv as tinyint declare @StokKodu as varchar(50) declare @StokAdi as varchar(150) declare @Miktar as real declare @Birim as varchar(50) declare @BirimFiyat as money declare @NetBirimFiyat as money declare @BirimFiyatIndirimliKdvHaric as money declare @Tutar as money declare @NetTutar as money declare @TutarIndirimliKdvHaric as money declare @vergikodu as varchar(50) declare @vergiorani as int declare @TevkifatTutari as money declare @iskontoorani as varchar(50) declare @islemno as varchar(50) declare @reasoncode as varchar(50)  declare @sirketkodu as varchar(50) DECLARE _kalemler CURSOR FOR SELECT [ID],[IslemNo] ,[Kdv] , [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]   FROM [dbo].[TBL_SDFATURA]   where Tur<>'Indirim' And IslemNo=@prmIslemNo AND Sirket_Kodu=@prmSirketKodu AND F='0'   OPEN _kalemler       FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu    WHILE @@FETCH_STATUS <> -1           begin  set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDFATURA where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' )  set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0) set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100) set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0)) set @NetTutar=@TutarIndirimliKdvHaric+(((@TutarIndirimliKdvHaric*@kdv)/100)-(CASE WHEN @vergikodu='9015' THEN (((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 ELSE 0 END)) if (@vergikodu='9015')    begin    set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100    end else begin    set @TevkifatTutari=0 end " & vbTab & "insert into tblftkalem ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat],[BirimFiyatIndirimliKdvHaric],[NetTutar] " & vbCr & "                           ,[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" & vbCr & "    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat," & vbTab & "@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu) FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu            end            CLOSE _kalemler       DEALLOCATE _kalemler  "
        ' Uses the shared connection baglanti, which must already be open because ExecuteNonQuery
        ' does not open it. The whole cursor batch runs as one command.
        Dim komut As New SqlCommand(str, baglanti)
        ' The delete in the Finally block binds the same two values, so it removes exactly the
        ' rows staged here.
        komut.Parameters.AddWithValue("@prmIslemNo", TxtIslemNo.Text)
        komut.Parameters.AddWithValue("@prmSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        Try
        komut.ExecuteNonQuery()
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Document = PrintDocument1
        ' The preview renders pages through PrintDocument1, so the PrintPage handler runs once per
        ' page while it is shown.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        ' The chosen printer is copied to the document so that printing from the preview goes to
        ' it. Cancel skips the preview.
        PrintDocument1.PrinterSettings.PrinterName() = PrintDialog1.PrinterSettings.PrinterName
        PrintPreviewDialog1.ShowDialog()
        End If

        Finally
        ' The preview dialog is modal, so the temporary rows exist only while the preview is open.
        ' This removes the rows with this IslemNo and company code, also when staging or printing
        ' fails.
        Dim str1 As String = "DELETE  FROM TBLFTKALEM WHERE IslemNo=@prmIslemNo AND SirketKodu=@prmSirketKodu "
        Dim komut2 As New SqlCommand(str1, baglanti)
        komut2.Parameters.AddWithValue("@prmIslemNo", TxtIslemNo.Text)
        komut2.Parameters.AddWithValue("@prmSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da2 As New SqlDataAdapter(komut2)
        komut2.ExecuteNonQuery()
        End Try
        ' Runs only when no exception leaves the Try block. If staging or printing fails, the rows
        ' are still deleted but the invoice list is not refreshed.
        FrmFaturalar.Yenile()
    End Sub
    ''' <summary>
    ''' Each call draws as much of the unprinted text as fits one page, then advances z by the
    ''' number of characters laid out. Example: a 3000-character text with 1800 fitting per page
    ''' prints characters 1-1800, then 1801-3000, and z returns to 0.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim f1 As New Font("Microsoft Sans Serif", 8)
        Dim vert_marg, horz_marg, hor, ver, l_single_height As Integer
        Dim PrintRectangle As RectangleF
        Dim FormatString As StringFormat
        Dim countOfLines, countOfChars As Integer
        With PrintDocument1.DefaultPageSettings
            ' The drawing area starts at 0,0 and ends at the bottom and right margins, so the top
            ' and left margins are not subtracted. Example: a paper height of 1169 with a bottom
            ' margin of 100 gives 1069.
            vert_marg = .PaperSize.Height - 0 - .Margins.Bottom
            horz_marg = .PaperSize.Width - 0 - .Margins.Right
            hor = 0
            ver = 0
        End With
        ' PaperSize keeps its portrait dimensions when Landscape is set, so width and height are
        ' swapped to match the rotated page.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim temp As Integer = vert_marg
            vert_marg = horz_marg
            horz_marg = temp
        End If
        l_single_height = vert_marg / f1.Height
        PrintRectangle = New RectangleF(hor, ver, horz_marg, vert_marg)
        ' With LineLimit only whole lines are laid out. The character count from MeasureString
        ' then matches what DrawString actually prints, and no partial line is skipped.
        FormatString = New StringFormat(StringFormatFlags.LineLimit)
        ' Mid is one-based, so z + 1 starts just after the characters already printed.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, z + 1), f1, New SizeF(horz_marg, vert_marg), FormatString, countOfChars, countOfLines)
        e.Graphics.DrawString(Mid(RichTextBox1.Text, z + 1), f1, Brushes.Black, PrintRectangle, FormatString)
        z += countOfChars
        ' While text remains, the print system calls this handler again for another page.
        If z < RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            z = 0
        End If
    End Sub

    'gotfocus'
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow

        Label1.ForeColor = Color.Blue
    End Sub


    'KeyDown'

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown

        ' Enter searches for and shows the typed invoice instead of waiting for the field to lose
        ' focus.
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If

    End Sub

    'LostFocus'
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.LostFocus
        ' Every time the number field is left, it is checked against existing invoices.
        faturanokontrol()
    End Sub
    Sub faturanokontrol()
        Dim faturano As String = Nothing
        ' The check runs only when the number, account code and account name are all filled in.
        ' Otherwise the colors and uyarildimi keep their previous state.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Single quotes are doubled so that typed apostrophes stay inside the SQL literals.
            ' Only rows with F='0' for this account and company code count as existing.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)='" & txtfaturano.Text.Replace("'", "''") & "' AND Cari_Kodu='" & txtcarikod.Text.Replace("'", "''") & "' AND F='0' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Fatura_No", "-1", faturano)

            ' Both the stored and the typed number are right-trimmed before comparing.
            If RTrim(txtfaturano.Text) = faturano Then
                ' A duplicate turns the field red and sets uyarildimi to True. A unique number
                ' clears the flag and restores the white background.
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
    ''' These handlers give the focused field a light yellow background and a blue label, and
    ''' restore white and black when focus leaves.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub
    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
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
    ''' <summary>
    ''' Leaving the account code or account name only resets its colors. The duplicate check is
    ''' triggered from the invoice number field alone.
    ''' </summary>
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
