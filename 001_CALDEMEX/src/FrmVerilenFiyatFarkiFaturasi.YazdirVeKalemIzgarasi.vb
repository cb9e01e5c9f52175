' Turns a fee-difference invoice into a printout and keeps its line-item grid consistent while it
' is edited. Fatura_YAZDIR runs one SQL batch that copies the invoice's item rows into tblftkalem
' with discounted and VAT-applied amounts, then shows the print dialogs and deletes those rows
' again. PrintPage renders RichTextBox1 page by page, using the charPosition field to carry the
' read position from one page to the next. The DataGridKalemler handlers fill empty cells with
' defaults, derive Birim_Fiyat from Birim_Fiyat2, check the unit against TBLSTOK and open the
' stock, tax, exemption and withholding picker forms.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math
Imports System.Char
Imports Tulpep.NotificationWindow
Imports System.Drawing.Printing
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stages, prints and unstages one invoice: a single batch runs through ExecuteNonQuery, then
    ''' the printer and preview dialogs are shown, and the Finally block removes the staged rows.
    ''' FrmFaturalar.Yenile follows the Try block, so it is skipped when an exception leaves this
    ''' method.
    ''' </summary>
    Sub Fatura_YAZDIR()
        Dim kopyaal As String
        ' The batch opens with one T-SQL variable per fetched column plus the derived amounts.
        ' @kdv is tinyint, so a VAT rate must fit 0 to 255.
        kopyaal = " declare @primary as varchar(50)" &
" declare @kdv as tinyint" &
" declare @StokKodu as varchar(50)" &
" declare @StokAdi as varchar(150)" &
" declare @Miktar as real" &
" declare @Birim as varchar(50)" &
" declare @BirimFiyat as money" &
" declare @NetBirimFiyat as money" &
" declare @BirimFiyatIndirimliKdvHaric as money" &
" declare @Tutar as money" &
" declare @NetTutar as money" &
" declare @TutarIndirimliKdvHaric as money" &
" declare @vergikodu as varchar(50)" &
" declare @vergiorani as int" &
" declare @TevkifatTutari as money" &
" declare @iskontoorani as varchar(50)" &
" declare @islemno as varchar(50)" &
" declare @reasoncode as varchar(50) " &
" declare @sirketkodu as varchar(50)"

        ' The cursor walks the rows that are not discounts (Tur<>'Indirim') with F='0' for this
        ' transaction and company. Discount rows are tied to an item by sharing its ID, so they
        ' are summed with ID=@primary. Example: Tutar 1000, discounts 100, Miktar 10, Kdv 20 gives
        ' TutarIndirimliKdvHaric 900, unit price 90, NetBirimFiyat 108 and NetTutar 1080. With
        ' Vergi_Kodu 9015 and Vergi_Orani 50, TevkifatTutari = 180*50/100 = 90 and NetTutar
        ' becomes 990. Miktar 0 yields a unit price of 0 through NULLIF/ISNULL. IskontoOrani joins
        ' the discount rows' Indirim values and is empty when there are none.
        kopyaal = kopyaal & " DECLARE _kalemler CURSOR FOR " &
      "SELECT [ID],[IslemNo] ,[Kdv] , [Stok_Kodu] ,[Stok_Adi],[Miktar],[Birim] ,[Birim_Fiyat],[Tutar],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Sirket_Kodu]  " &
       " FROM [dbo].[TBL_SDFATURA]  " &
       " where Tur<>'Indirim' And IslemNo=@prmIslemNo AND Sirket_Kodu=@prmSirketKodu AND F='0'  " &
       " OPEN _kalemler      " &
       " FETCH NEXT FROM _kalemler INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu " &
    "   WHILE @@FETCH_STATUS <> -1    " &
    "       begin " &
" set @iskontoorani=REPLACE(ISNULL((SELECT  Indirim as [data()] FROM TBL_SDFATURA where Tur='Indirim' AND ID=@primary FOR XML PATH('')),''),' ',' ' ) " &
" set @BirimFiyatIndirimliKdvHaric =ISNULL((@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))/NULLIF(@miktar,0),0)" &
" set @NetBirimFiyat=@BirimFiyatIndirimliKdvHaric+((@BirimFiyatIndirimliKdvHaric*@kdv)/100)" &
" set @TutarIndirimliKdvHaric=(@tutar-ISNULL((SELECT SUM(Tutar) FROM TBL_SDFATURA WHERE Tur='Indirim' AND ID=@primary ),0))" &
" set @NetTutar=@TutarIndirimliKdvHaric+((@TutarIndirimliKdvHaric*@kdv)/100)" &
" if (@vergikodu='9015') " &
  "   begin " &
  "   set @TevkifatTutari=(((@TutarIndirimliKdvHaric*@kdv)/100)*@vergiorani)/100 " &
  "   set @NetTutar=@NetTutar-@TevkifatTutari " &
  "   end" &
" else" &
" begin " &
  "   set @TevkifatTutari=0" &
" end" &
" " & vbTab & "insert into tblftkalem ([IslemNo],[Kdv],[StokKodu],[StokAdi],[Miktar],[Birim],[BirimFiyat],[Tutar],[IskontoOrani],[NetBirimFiyat],[BirimFiyatIndirimliKdvHaric],[NetTutar] " & vbCr &
"                           ,[TutarIndirimliKdvHaric],[ReasonCode],[TevkifatOrani],[TevkifatTutari],[SirketKodu])" & vbCr &
"    values (@islemno,@kdv,@StokKodu,@StokAdi,@Miktar,@Birim,@BirimFiyat,@Tutar,@iskontoorani,@NetBirimFiyat," & vbTab & "@BirimFiyatIndirimliKdvHaric,@NetTutar,@TutarIndirimliKdvHaric,@reasoncode,@vergiorani ,@TevkifatTutari ,@sirketkodu)" &
" FETCH NEXT FROM _kalemler  INTO  @primary,@islemno,@kdv, @StokKodu ,@StokAdi ,@Miktar ,@Birim,@BirimFiyat,@Tutar,@vergikodu,@vergiorani,@reasoncode,@sirketkodu " &
"           end " &
"           CLOSE _kalemler " &
"      DEALLOCATE _kalemler  "

        ' Both parameters take their values from TxtIslemNo and the logged-in company text box.
        ' The cursor filters on them, so every inserted row carries the same IslemNo/SirketKodu
        ' pair that the delete in Finally matches. The adapter is never filled here; the command
        ' runs through ExecuteNonQuery.
        Dim kopytab1 As New SqlCommand(kopyaal, baglanti)
        Dim kopayadap1 As New SqlDataAdapter(kopytab1)
        kopytab1.Parameters.AddWithValue("@prmIslemNo", TxtIslemNo.Text)
        kopytab1.Parameters.AddWithValue("@prmSirketKodu", FrmGiris.txtsubekodu.Text)
        Try
        ' The staged rows are inserted before any dialog opens, so they already exist while the
        ' user chooses a printer and views the preview.
        kopytab1.ExecuteNonQuery()
        ' The preview opens maximized at 100% zoom and shows PrintDocument1, whose pages come from
        ' pdoc_PrintPage.
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.Document = PrintDocument1
        ' The printer chosen here is copied into PrintDocument1 before the preview opens, so the
        ' preview and the print use the same printer. Cancel skips the preview.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
        PrintDocument1.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
        PrintPreviewDialog1.ShowDialog()
        End If
        Finally
        ' Runs after the dialogs close, or when staging or printing fails, so the rows written
        ' above exist only while this invoice is being printed. The delete filters on IslemNo
        ' and company.
        Dim sil As String
        ' The delete matches on IslemNo and company only, so it also removes TBLFTKALEM rows for
        ' this pair that were there before this call.
        sil = "DELETE  FROM TBLFTKALEM WHERE IslemNo=@prmIslemNo AND SirketKodu=@prmSirketKodu "
        Dim silkmt As New SqlCommand(sil, baglanti)
        Dim silad As New SqlDataAdapter(silkmt)
        silkmt.Parameters.AddWithValue("@prmIslemNo", TxtIslemNo.Text)
        silkmt.Parameters.AddWithValue("@prmSirketKodu", FrmGiris.txtsubekodu.Text)
        silkmt.ExecuteNonQuery()
        End Try
        FrmFaturalar.Yenile()
    End Sub
    ''' <summary>
    ''' Offset into RichTextBox1.Text of the first character that has not been printed yet. It
    ''' survives between PrintPage calls so each page resumes where the previous one stopped. It is
    ''' reset to 0 after the last page so the next preview or print starts from the beginning.
    ''' </summary>
    Private charPosition As Integer
    ''' <summary>
    ''' Called once per page. It draws as much of the remaining text as fits the printable area and
    ''' sets HasMorePages while text remains.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage 'Printing temel nesnesi 
        Dim printFont As New Font("Microsoft Sans Serif", 8)
        Dim printAreaHeight, printAreaWidth, marginLeft, marginTop As Integer
        With PrintDocument1.DefaultPageSettings
            ' The top and left margins are fixed at 0 (the locals are still 0 when read here),
            ' while the bottom and right margins come from the page settings. Values are in
            ' hundredths of an inch.
            printAreaHeight = .PaperSize.Height - marginTop - .Margins.Bottom 'sayfa margin üst ve alt değer yüksekliği
            printAreaWidth = (.PaperSize.Width - marginLeft - .Margins.Right) 'sayfa margin sağ ve sol değer genişliği
            marginLeft = 0  'sayfa bazında 
            marginTop = 0
        End With
        ' PaperSize is given in portrait orientation, so landscape swaps the two extents. Example:
        ' 850x1100 paper with 100 right and bottom margins gives a width of 750 and a height of
        ' 1000, which become 1000 wide by 750 high.
        If PrintDocument1.DefaultPageSettings.Landscape Then 'landscape ise yan yazdırma seçiliyse 
            Dim i As Integer = printAreaHeight
            printAreaHeight = printAreaWidth
            printAreaWidth = i
        End If
        Dim noOfLines As Integer = CInt(printAreaHeight / printFont.Height)
        Dim rectPrintingArea As New RectangleF(marginLeft, marginTop, printAreaWidth, printAreaHeight)
        ' LineLimit lays out whole lines only, so charsFitted stops before a line that would be
        ' cut off and that line starts the next page.
        Dim fmt As New StringFormat(StringFormatFlags.LineLimit)
        Dim linesFilled, charsFitted As Integer
        ' Mid is 1-based, hence charPosition + 1. Example: with 3000 characters and 1200 fitting
        ' on page one, page two measures and draws from character 1201.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, charPosition + 1), printFont, New SizeF(printAreaWidth, printAreaHeight), fmt, charsFitted, linesFilled)
        e.Graphics.DrawString(Mid(RichTextBox1.Text, charPosition + 1), printFont, Brushes.Black, rectPrintingArea, fmt)
        charPosition += charsFitted
        ' In this single-line If, both the HasMorePages = False and the charPosition reset belong
        ' to the Else branch. The reset therefore happens only after the final page.
        If charPosition < RichTextBox1.Text.Length Then e.HasMorePages = True Else e.HasMorePages = False : charPosition = 0
        'CharPosition sayfalar arasi gecis faytornu sabit degisken yapmak  
    End Sub
    ''' <summary>
    ''' This button is the only caller of Fatura_YAZDIR shown here.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click

        Fatura_YAZDIR()

    End Sub
    ''' <summary>
    ''' Gives a row the default type Malzeme. Under late-bound comparison, an empty (Nothing) cell
    ''' also equals "", so brand-new rows get the default too.
    ''' </summary>
    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"

    End Sub
    ''' <summary>
    ''' Runs after every cell edit. It resets the row by type, converts the price, fills empty cells
    ''' with defaults, recalculates and checks the unit.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        ' A discount row carries only its Indirim value: quantity, prices, VAT and currency
        ' amounts are zeroed, and only this row type unlocks its Indirim cell. Sorting is also
        ' switched off on every column.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            For I As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' This default is applied before the price conversion below, so a row with no Kdv_D_H yet
        ' is converted according to the default.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

        ' Birim_Fiyat2 holds the price as entered and Birim_Fiyat is rebuilt from it on every
        ' edit. For VAT-inclusive rows the VAT is taken out, for example 118 with Kdv 18 gives 118
        ' / 1.18 = 100.0000. Otherwise the entered price is copied, rounded to 4 decimals.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = (Math.Round((DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)), 4))
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If
        ' Empty numeric cells are given zeros, and prices and VAT amounts are formatted as strings
        ' with 4 or 2 decimals, before BirimHesapla and Satirtoplamlarial read the row.
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0


        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)

        BirimHesapla()
        Satirtoplamlarial()
        Dim sayi As Integer
        ' Once unit, stock name and stock code are all filled in, TBLSTOK is counted for rows
        ' matching that name, code, price unit and company. Single quotes are doubled so the
        ' values stay inside the SQL literals. A count below 1 only shows a warning; the chosen
        ' unit stays in the cell.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                anadeger_al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi='" & Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND Stok_Kodu='" & Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND  Fiyat_Birimi='" & Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value).Replace("'", "''") & "' AND Sirket_Kodu='" & Convert.ToString(FrmGiris.txtsubekodu.Text).Replace("'", "''") & "'", "Sayi", 0, sayi)

                If sayi < 1 Then
                    Dim i As Integer = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Contoso")
                Else

                End If
            Else


            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Opens a picker when the user enters certain cells. Each picker gets this invoice type's
    ''' label in a text box before it is shown.
    ''' </summary>
    Private Sub DataGridView11_CellEnter1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' On a row that already has stock and type, entering an empty Vergi_Kodu cell opens
            ' the tax list, so a filled code is never overwritten by this path.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then

                    FrmVergiListesi.TextBox1.Text = "Verilen Fiyat Farkı Faturası"
                    FrmVergiListesi.Show()
                End If
            End If
        End If
        ' An empty row that is not a discount opens the stock list when the user enters Stok_Kodu;
        ' discount rows never reach the stock picker from here.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then

                    FrmStokListesi.TextBox6.Text = "Verilen Fiyat Farkı Faturası"
                    FrmStokListesi.Refresh()
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Applies the same empty-cell defaults as CellEndEdit, plus Indirim = 0, every time the user
    ''' leaves a cell.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then

        End If


        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = System.Math.Round(0, 2)
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        ' A complete row without a ReasonCode is stopped at each cell exit until one is chosen.
        ' Codes 0071 and 0073 to 0077 open the exemption list for a line-level OTV exemption.
        ' 9015, the code that the print batch uses to compute withholding, opens the VAT
        ' withholding list.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.Item("ReasonCode", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Select Case DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Istısna Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmMuafiyetler.TextBox3.Text = "Verilen Fiyat Farkı Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        MsgBox(DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & " Vergi koduna ait Tevkifat Bilgisi Seçilmelidir.", MsgBoxStyle.OkOnly, "Istısna Zorunlulugu")
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Fiyat Farkı Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
        End If

        ' Totals are recalculated on every cell exit, after the defaults above are in place.
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Double-clicking Stok_Kodu on a row that is not a discount opens the stock list inside the
    ''' same MDI parent as this form, with focus on its grid.
    ''' </summary>
    Private Sub DataGridView11_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDoubleClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                FrmStokListesi.TextBox6.Text = "Verilen Fiyat Farkı Faturası"

                FrmStokListesi.MdiParent = Me.MdiParent

                FrmStokListesi.Refresh()
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmStokListesi.Show()
                FrmStokListesi.DataGridStoklar.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws 1-based row numbers in the row headers, for example index 0 shows "1". Each number is
    ''' right-aligned and vertically centred. The last grid row gets no number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        If e.ColumnIndex = -1 Then
            If e.RowIndex > -1 AndAlso e.RowIndex < DataGridKalemler.Rows.Count - 1 Then
                Dim rowIDX As String = (e.RowIndex + 1).ToString()
                ' Measure string.
                Dim textSize As SizeF = e.Graphics.MeasureString(rowIDX, DataGridKalemler.Font)
                ' Calculate position to draw string.
                Dim locationF As PointF = New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (textSize.Height / 2)))
                ' Draw the text onto the DataGridView.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                ' The default header is painted first and the number is drawn over it; Handled =
                ' True then stops the grid from painting the cell again over the number.
                e.Graphics.DrawString(rowIDX, DataGridKalemler.Font, Brushes.Black, locationF)
                ' Set Handled to true.
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any click on the item grid calls Hareketleri_Goster.
    ''' </summary>
    Private Sub DataGridView11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridKalemler.Click
        Hareketleri_Goster()
    End Sub
End Class
