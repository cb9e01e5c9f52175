' Builds the print lines for the current dispatch note, prints them, and then deletes them again.
' It also checks whether a typed note number is already in use and colours fields on focus.
' Irsaliye_YAZDIR runs a server-side cursor batch that copies the note's lines from TBL_SDIRSALIYE
' into TBLIRSKALEM with computed prices. It then shows the print dialog and preview, removes those
' rows in a Finally block and calls FrmIrsaliyeler.YeniLoad. The field ab carries the text offset
' between PrintPage calls. The number check sets the shared flag uyarildimi.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports FastReport.Table
Imports System.Math
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Character offset into RichTextBox1.Text where the next page starts. It persists across
    ''' PrintPage events and is set back to 0 after the last page.
    ''' </summary>
    Dim ab As Integer

    ''' <summary>
    ''' The batch runs through ExecuteNonQuery on baglanti as it is, and that call throws on a
    ''' closed connection, so baglanti must already be open.
    ''' </summary>
    Sub Irsaliye_YAZDIR()


        Dim satir As String
        ' Each cursor row is a non-discount line of this note and company. Its discounts are rows
        ' with Tur='Indirim' and the same ID. Their Indirim texts are joined into IskontoOrani and
        ' their Tutar sum is subtracted before KDV. Example: Tutar 1000, discounts 100, Miktar 10,
        ' Kdv 20, Vergi_Orani 50 gives a unit price of 90 before KDV and 108 after. The discounted
        ' total is 900, KDV is 180 and withholding is 90, so NetTutar is 990 for tax code 9015.
        ' Withholding is recorded and subtracted only for 9015, otherwise 0 and NetTutar is 1080.
        ' A Miktar of 0 gives a unit price of 0.
        satir = " declare @primary as varchar(50) declare @kdv as tinyint declare @StokKodu as varchar(50) declare @StokAdi as varchar(150) declare @Miktar as real declare @Birim as varchar(50) declare @BirimFiyat as money declare @NetBirimFiyat as money declare @BirimFiyatIndirimliKdvHaric as money declare @Tutar as money declare @NetTutar as money declare @TutarIndirimliKdvHaric as money declare @vergikodu as varchar(50) declare @vergiorani as int declare @TevkifatTutari as money declare @iskontoorani as varchar(50) declare @islemno as varchar(50) declare @reasoncode as varchar(50)  declare @sirketkodu as varchar(50) DECLARE _kalemler CURSOR FOR SELECT [ID],[IslemNo] ,[Kdv] , [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]   FROM [dbo].[TBL_SDIRSALIYE]   where Tur<>'Indirim' And IslemNo=@pIslemNo AND Sirket_Kodu=@pSirketKodu AND F='0'   OPEN _kalemler       FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu    WHILE @@FETCH_STATUS <> -1           begin  set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDIRSALIYE where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' )  set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDIRSALIYE WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0) set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100) set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDIRSALIYE WHERE Tur='Indirim' AND ID=@primary ),0)) set @NetTutar=@TutarIndirimliKdvHaric+((@TutarIndirimliKdvHaric*@kdv)/100) if (@vergikodu='9015')    begin    set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100    set @NetTutar=@NetTutar-@TevkifatTutari    end else begin    set @TevkifatTutari=0 end " & vbTab & "insert into TBLIRSKALEM ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat]," & vbCr & "           [BirimFiyatIndirimliKdvHaric],[NetTutar],[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu]) " & vbCr & "   values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat," & vbTab & "@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu) FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu            end            CLOSE _kalemler       DEALLOCATE _kalemler  "


        Dim mykomut As New SqlCommand(satir, baglanti)
        ' The insert and the later delete use the same two values as keys. The delete therefore
        ' removes every TBLIRSKALEM row with this note number and company code, including rows
        ' that were there before this call.
        mykomut.Parameters.AddWithValue("@pIslemNo", TxtIslemNo.Text)
        mykomut.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adp3 As New SqlDataAdapter(mykomut)
        Try
        mykomut.ExecuteNonQuery()


        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Document = PrintDocument1
        ' If the print dialog is cancelled, no preview is shown, but the Finally block still
        ' deletes the rows.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        ' Copies the chosen printer into PrintDocument1, so the preview and any print started from
        ' it use that printer.
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName

        ' The preview drives PrintDocument1, which raises PrintPage once per page. Each page is
        ' drawn by pdoc_PrintPage from RichTextBox1.Text.
        PrintPreviewDialog1.ShowDialog()
        End If
        Finally
        ' Also runs when filling or printing fails, so the rows inserted above are always removed.
        Dim satir2 As String
        satir2 = "DELETE  FROM TBLIRSKALEM WHERE IslemNo=@pIslemNo AND SirketKodu=@pSirketKodu "
        Dim mykomut2 As New SqlCommand(satir2, baglanti)
        mykomut2.Parameters.AddWithValue("@pIslemNo", TxtIslemNo.Text)
        mykomut2.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adp2 As New SqlDataAdapter(mykomut2)
        mykomut2.ExecuteNonQuery()
        End Try
        ' Reached only if the Finally delete succeeds, because an exception there propagates past
        ' this call.
        FrmIrsaliyeler.YeniLoad()
    End Sub
    ''' <summary>
    ''' Each call draws as much of the remaining text as fits on one page, then advances ab by the
    ''' number of characters drawn.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim pfont As Font = New Font("Microsoft Sans Serif", 8)
        ' RICHTEXTBOXDAN Gönderilecek Kısım-------------------------------------------------------

        Dim pageSettings As Printing.PageSettings = PrintDocument1.DefaultPageSettings
        ' Only the right and bottom margins are subtracted, and drawing starts at 0,0. For
        ' example, a 827 by 1169 paper size with 100 margins gives 727 wide and 1069 high.
        Dim printableHeight As Integer = pageSettings.PaperSize.Height - 0 - pageSettings.Margins.Bottom
        Dim printableWidth As Integer = pageSettings.PaperSize.Width - 0 - pageSettings.Margins.Right
        Dim leftMargin As Integer = 0
        Dim topMargin As Integer = 0
        Dim LinesPerPage As Integer

        ' In landscape the two printable sizes are swapped before the page rectangle is built.
        If PrintDocument1.DefaultPageSettings.Landscape = True Then
            Dim printableHeight1 As Integer = printableHeight
            printableHeight = printableWidth
            printableWidth = printableHeight1
        End If

        LinesPerPage = printableHeight / pfont.Height
        Dim noPageRectangle As RectangleF = New RectangleF(leftMargin, topMargin, printableWidth, printableHeight)
        ' LineLimit stops a partial line from being drawn at the bottom edge. charactersOnPage
        ' then counts only whole lines, so the next page starts on a fresh line.
        Dim printFormat As New StringFormat(StringFormatFlags.LineLimit)
        Dim charactersOnPage As Integer, linesFilled As Integer
        ' Mid is 1-based, so ab + 1 starts just after the text already printed. Example: with 5000
        ' characters and 2000 fitting per page, ab goes 0, 2000, 4000, 5000, giving three pages.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, ab + 1), pfont, New SizeF(printableWidth, printableHeight), printFormat, charactersOnPage, linesFilled)
        e.Graphics.DrawString(Mid(RichTextBox1.Text, ab + 1), pfont, Brushes.Black, noPageRectangle, printFormat)

        ab += charactersOnPage
        If ab < RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else

            e.HasMorePages = False
            ' Resetting lets a later preview or print from the preview start again at the first
            ' character.
            ab = 0

        End If
        ' The font is created on each call, so it is disposed on each call.
        pfont.Dispose()
    End Sub
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label24.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtirsaliyeno.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only Enter is handled here; other keys are left to the text box.
            Irsaliye_Bul_Goster()
        End If
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus
        ' Unlike the other leave handlers, this one does not reset the yellow highlight itself.
        ' Only irsaliyenokontrol sets the colour, and it does so only when all three fields are
        ' filled.
        irsaliyenokontrol()
    End Sub

    ''' <summary>
    ''' If the note number, account code or account name is empty, nothing is checked and uyarildimi
    ''' keeps its previous value.
    ''' </summary>
    Sub irsaliyenokontrol()

        Dim vmusteridurum As String
        If Len(txtirsaliyeno.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Looks for the trimmed number under this account and company with F='0'. The values
            ' are embedded as SQL string literals with single quotes doubled, and the looked-up
            ' value is written into vmusteridurum.
            strdeger_al("Select RTRIM(Irsaliye_No) AS Irsaliye_No From TBL_SGIRSALIYE where RTRIM(Irsaliye_No)='" & Replace(txtirsaliyeno.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Irsaliye_No", "-1", vmusteridurum)

            ' RTrim here matches the RTRIM in the query, so trailing spaces are ignored and
            ' leading spaces are not. A match turns the box red and sets uyarildimi to True.
            ' Otherwise the flag is cleared and the box goes back to white.
            If RTrim(txtirsaliyeno.Text) = vmusteridurum Then
                MsgBox(txtirsaliyeno.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtirsaliyeno.BackColor = Color.Red
                txtirsaliyeno.ForeColor = Color.Black
                uyarildimi = True
                Exit Sub
            Else
                uyarildimi = False
                txtirsaliyeno.BackColor = Color.White
                txtirsaliyeno.ForeColor = Color.Black
                Exit Sub
            End If


        End If




    End Sub
    ''' <summary>
    ''' Every focus pair follows one pattern: a light yellow box and blue label on entry, and a
    ''' white box and black label on leaving.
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
    ''' <summary>
    ''' The account code and account name boxes have only leave handlers in this code.
    ''' </summary>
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
