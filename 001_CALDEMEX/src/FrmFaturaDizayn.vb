Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
''' <summary>
''' Form for editing where each printed field of a design type (FATURA, IRSALIYE or SIPARIS FISI)
''' goes on the page. It also prints a sample document laid out from those stored X/Y positions and
''' from settings in TBLDZYNTXTSABIT. Every query is scoped to ComboBox1.Text and the branch code in
''' FrmGiris.txtsubekodu.
''' </summary>
Public Class FrmFaturaDizayn

    ''' <summary>
    ''' Counts the extra pages requested by PrintDocument1_PrintPage. It grows by one whenever that
    ''' handler sets HasMorePages.
    ''' </summary>
    Dim pcount As Integer
    ''' <summary>
    ''' Running vertical offset carried between pages. PrintDocument1_PrintPage adds the page's
    ''' yValue here when it asks for another page, and copies it into iY at the start of each page.
    ''' </summary>
    Dim cons As Integer


    ''' <summary>
    ''' Reloads the grid with every TBLDZYNTXT row for the selected design type and company. It runs
    ''' on load, after each save and whenever the combo selection changes. The query is
    ''' parameterised, so the combo text and branch code need no escaping.
    ''' </summary>
    Sub Yenile()

        Dim verisnc As New BindingSource
        Dim dset As New DataSet
        Dim strsorgu As String = "SELECT * FROM TBLDZYNTXT WHERE Dizayn_Turu=@tur AND Sirket_Kodu=@sirket"
        Dim komut As New SqlCommand(strsorgu, baglanti)
        komut.Parameters.AddWithValue("@tur", ComboBox1.Text)
        komut.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim veri As New SqlDataAdapter(komut)


        ' The DataSet table name is only a local label; the same name must be used in the
        ' DataSource line below or the binding finds no table.
        veri.Fill(dset, "TBLSTOKBarkod")
        verisnc.DataSource = dset.Tables("TBLSTOKBarkod")
        DataGridView1.DataSource = verisnc
        DataGridView1.Refresh()
        ' Primary_Key and Sirket_Kodu are hidden but stay in the bound table, so Button1_Click can
        ' still read Sirket_Kodu from each row when it re-inserts.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Alan_Adi").Width = 250
        DataGridView1.Columns("X").Width = 150
        DataGridView1.Columns("Y").Width = 150
    End Sub

    Private Sub FrmFaturaDizayn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex raises the selection-change events, so Yenile also runs through
    ''' ComboBox1_SelectedValueChanged before the explicit call below.
    ''' </summary>
    Private Sub FrmFaturaDizayn_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ComboBox1.Items.Add("FATURA")
        ComboBox1.Items.Add("IRSALIYE")
        ComboBox1.Items.Add("SIPARIS FISI")
        ComboBox1.SelectedIndex = 0

        Yenile()


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the grid by replacing rather than updating. All stored rows for the design type and
    ''' company are deleted, then every grid row is inserted again, so rows removed from the grid
    ''' disappear and Primary_Key values are regenerated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim dset As New DataSet
        Dim verisnc As New BindingSource
        Dim strsorgu As String = "DELETE FROM TBLDZYNTXT WHERE Dizayn_Turu=@tur AND  Sirket_Kodu=@sirket"
        ' baglanti is not opened here, so it must already be open: BeginTransaction and
        ' ExecuteNonQuery both need an open connection.
        Dim komut As New SqlCommand(strsorgu, baglanti)
        komut.Parameters.AddWithValue("@tur", ComboBox1.Text)
        komut.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim veri As New SqlDataAdapter(komut)
        ' The delete and the inserts share one transaction, so a failing insert keeps the stored rows.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        ' The command must be enlisted in the transaction before it runs, because a command on a
        ' connection with a pending transaction cannot execute outside it.
        komut.Transaction = tran
        komut.ExecuteNonQuery()

        ' Each grid row becomes one INSERT on the same transaction. Every insert has to set
        ' Transaction too, for the same reason as the DELETE.
        For i = 0 To DataGridView1.Rows.Count - 1
            Dim verisncp As New BindingSource
            Dim dsetp As New DataSet

            Dim Sorgu As String

            Sorgu = "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES (@tur,@alan,@x ,@y ,@sirket)"
            Dim cmdp As New SqlCommand(Sorgu, baglanti)
            cmdp.Parameters.AddWithValue("@tur", ComboBox1.Text)
            ' Concatenating with "" turns a Nothing cell value into an empty string, so the
            ' parameter always receives a String.
            cmdp.Parameters.AddWithValue("@alan", DataGridView1.Item("Alan_Adi", i).Value & "")
            cmdp.Parameters.AddWithValue("@x", DataGridView1.Item("X", i).Value & "")
            cmdp.Parameters.AddWithValue("@y", DataGridView1.Item("Y", i).Value & "")
            ' The company code is taken from the row's own hidden Sirket_Kodu column, not from the
            ' login form as in the DELETE. Rows loaded by Yenile carry the same code the DELETE
            ' used.
            cmdp.Parameters.AddWithValue("@sirket", DataGridView1.Item("Sirket_Kodu", i).Value & "")
            Dim vers As New SqlDataAdapter(cmdp)
            cmdp.Transaction = tran
            cmdp.ExecuteNonQuery()

        Next
            tran.Commit()
        Catch
            ' Connection becomes Nothing once a transaction has completed, so Rollback is only
            ' attempted on a transaction that is still pending. Throw then rethrows the original
            ' error, which means the success message and the grid refresh run only after a commit.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try

        ' Chr(13) breaks the message into separate lines. The text reports success and shows the
        ' executable path.
        MsgBox("Bilgi : " & Chr(13) & "Bilgiler Basarıyla Kaydedilmistir." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Fatura Dizayn", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        ' Reloading shows the freshly inserted rows with their new keys.
        Yenile()
    End Sub



    ''' <summary>
    ''' Looks up the printer assigned to the current design type and company in TBLPRNTR, then opens
    ''' a maximised preview of PrintDocument1 on that printer. Printing from the preview raises the
    ''' PrintPage handlers below.
    ''' </summary>
    Sub Fatura_YAZDIR()

        Dim Yazıcı As String


        ' Single quotes are doubled because these values are pasted into SQL string literals. A
        ' quote inside a value then stays part of the literal instead of ending it.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        Dim DizaynTuru As String = Replace(ComboBox1.Text, "'", "''")
        ' The code then reads Yazıcı as the result, with "" as the fallback passed in. An empty
        ' result stops the method before any preview is shown.
        strdeger_al("SELECT Yazıcı FROM TBLPRNTR WHERE Tur='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Yazıcı", "", Yazıcı)
        If Yazıcı = "" Then MsgBox("Lütfen Yazıcı Belirtiniz", MsgBoxStyle.OkOnly, "Yazıcı Ayarları") : Exit Sub

        Me.PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.PrinterSettings.PrinterName = Yazıcı

        PrintPreviewDialog1.ShowDialog()

    End Sub


    ''' <summary>
    ''' Prints the text of RichTextBox1 across as many pages as it needs. Each call draws from the
    ''' first character not yet printed and records how many characters fitted.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage

        ' Static keeps the character position between PrintPage calls of one print job. It is
        ' reset to 0 after the last page, so the next job starts from the beginning.
        Static intCurrentChar As Integer

        Dim myFont As New Font("Microsoft Sans Serif", 8)

        Dim PrintAreaHeight, PrintAreaWidth, MarginLeft, _
            MarginTop As Integer

        With PrintDocument1.DefaultPageSettings

            ' The printable area is the paper size minus only the bottom and right margins, with
            ' drawing starting at 0,0. For A4 in hundredths of an inch (1169 high) with a 100
            ' bottom margin, the height is 1069.
            PrintAreaHeight = .PaperSize.Height - 0 - .Margins.Bottom

            PrintAreaWidth = .PaperSize.Width - 0 - .Margins.Right

            MarginLeft = 0

            MarginTop = 0

        End With

        ' In landscape the page's width and height are exchanged, so the two values are swapped.
        If PrintDocument1.DefaultPageSettings.Landscape Then

            Dim intTemp As Integer

            intTemp = PrintAreaHeight

            PrintAreaHeight = PrintAreaWidth

            PrintAreaWidth = intTemp

        End If

        Dim intLineCount As Integer = PrintAreaHeight / myFont.Height

        Dim rectPrintingArea As New RectangleF(MarginLeft, MarginTop, PrintAreaWidth, PrintAreaHeight)

        Dim fmt As New StringFormat(StringFormatFlags.LineLimit)

        Dim intLinesFilled As Integer

        Dim intCharsFitted As Integer

        ' MeasureString with the LineLimit format reports in intCharsFitted how many characters of
        ' the remaining text fit whole lines in the area. That count is what advances the position
        ' below.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, intCurrentChar + 1), myFont, _
           New SizeF(PrintAreaWidth, PrintAreaHeight), fmt, _
           intCharsFitted, intLinesFilled)

        ' Mid is 1-based, so intCurrentChar + 1 starts at the first unprinted character.
        e.Graphics.DrawString(Mid(RichTextBox1.Text, intCurrentChar + 1), myFont, _
           Brushes.Black, rectPrintingArea, fmt)

        intCurrentChar += intCharsFitted

        ' For example, with 5000 characters of which 3200 fit, the position becomes 3200 and
        ' another page is requested. The next page then prints from character 3201.
        If intCurrentChar < RichTextBox1.Text.Length Then

            e.HasMorePages = True

        Else

            e.HasMorePages = False

            intCurrentChar = 0

        End If
    End Sub

    ''' <summary>
    ''' Draws one sample document from stored positions. Header fields use the Ust font and take X
    ''' and Y from TBLDZYNTXT by Alan_Adi. Two sample item rows use the Alt font, with rows spaced
    ''' by values in TBLDZYNTXTSABIT. The totals block is offset below the last row. All text shown
    ''' is fixed sample data, not values from an actual document.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim x, y As Integer
        Dim count As Integer


        Dim Ustfontadı As String
        Dim Ustfontboyut As Integer
        Dim Ustfontstil As String
        Dim ustfontfamilydeger As System.Drawing.FontStyle

        ' Quotes are doubled for the same reason as in Fatura_YAZDIR, because each lookup below
        ' builds its SQL by concatenation.
        Dim SirketKodu As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        Dim DizaynTuru As String = Replace(ComboBox1.Text, "'", "''")
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Ustfontadı)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Ustfontboyut)
        ' A size of 0 means no usable stored value was found (the fallback is "0"), so the header
        ' font falls back to 10 points. The item font below falls back to 9.
        If Ustfontboyut = 0 Then Ustfontboyut = 10
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Stil' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Ustfontstil)
        ' Only these five Turkish style names are recognised. Any other value, including an empty
        ' one, leaves the FontStyle at its default of Regular.
        Select Case Ustfontstil
            Case "Kalın"
                ustfontfamilydeger = FontStyle.Bold
            Case "Italik"
                ustfontfamilydeger = FontStyle.Italic
            Case "Normal"
                ustfontfamilydeger = FontStyle.Regular
            Case "Ustu Cizili"
                ustfontfamilydeger = FontStyle.Strikeout
            Case "Altı Cizili"
                ustfontfamilydeger = FontStyle.Underline
        End Select

        Dim Ustfont As New Font(Ustfontadı, Ustfontboyut, ustfontfamilydeger)

        Dim Altfontadı As String
        Dim Altfontboyut As Integer
        Dim Altfontstil As String
        Dim altfontfamilydeger As System.Drawing.FontStyle

        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Altfontadı)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Boyut' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", Altfontboyut)
        If Altfontboyut = 0 Then Altfontboyut = 9
        strdeger_al("SELECT String_Deger FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Alt Font Stil' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "String_Deger", "", Altfontstil)
        Select Case Altfontstil
            Case "Kalın"
                altfontfamilydeger = FontStyle.Bold
            Case "Italik"
                altfontfamilydeger = FontStyle.Italic
            Case "Normal"
                altfontfamilydeger = FontStyle.Regular
            Case "Ustu Cizili"
                altfontfamilydeger = FontStyle.Strikeout
            Case "Altı Cizili"
                altfontfamilydeger = FontStyle.Underline
        End Select

        Dim Altfont As New Font(Altfontadı, Altfontboyut, altfontfamilydeger)
        Dim cariadikarakterlimit, adreskarakterlimit As Integer

        ' These limits decide when the customer name and the address are split onto a second line.
        ' A missing value gives 0.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Cari Adı Karakter Sınırı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", cariadikarakterlimit)
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Adres Karakter Sınırı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", "0", adreskarakterlimit)


        Dim pageCount As Integer = 1

        Dim result As String


        PrintDocument1.DocumentName = "Fatura"

        Dim iY As Integer
        Dim xYPos As Single = 0.0
        Dim xstartY As Integer = 0
        Dim yValue As Integer = 0

        Dim sayac As Integer = 0
        Dim string1 As String = Nothing
        Dim string2 As String = Nothing
        Dim string3 As String = Nothing



        ' iY starts from the offset carried in cons, but the For loop below reuses iY as its
        ' counter and overwrites it.
        iY = cons

        Dim doldur As Integer

        doldur = e.MarginBounds.Height / Ustfont.GetHeight(e.Graphics)
        doldur = doldur + 4

        PrintDocument1.DefaultPageSettings.Landscape = False
        Dim myPen As Pen = New Pen(Drawing.Color.Black)
        myPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid


        Dim cari1yazdir, cari2yazdir As String
        string1 = "ÖRNEK TURIZM TICARET IHRACAT ITHALAT INSAAT SANAYI LTD STI."

        ' Names longer than the limit are cut into two lines of at most the limit each, at the
        ' 'Cari Adı' and 'Cari Adı 2' positions. With this 59-character sample and a limit of 40,
        ' the first line gets characters 1–40 and the second 41–59. Text beyond twice the limit is
        ' not printed.
        If Len(string1) > cariadikarakterlimit Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(string1), 1, cariadikarakterlimit), Ustfont, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı 2' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(string1), cariadikarakterlimit + 1, cariadikarakterlimit), Ustfont, Brushes.Black, x, y, New StringFormat)

        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(UCase(string1), Ustfont, Brushes.Black, x, y, New StringFormat)
        End If
        ' The address sample is only used when the grid has rows; otherwise string1 still holds
        ' the customer name and that is printed as the address.
        If DataGridView1.RowCount > 0 Then string1 = "ÖRNEK MAH. DENEME SK. NO:1 "

        ' The address splits the same way as the name. The city line then moves to the 'Adres 2
        ' (Il/Ilce)' position, or stays at 'Adres (Il/Ilce)' when no split is needed.
        If Len(string1) > adreskarakterlimit Then
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(string1), 1, adreskarakterlimit), Ustfont, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(Mid(UCase(string1), adreskarakterlimit + 1, adreskarakterlimit), Ustfont, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres 2 (Il/Ilce)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString("ALANYA/ANTALYA", Ustfont, Brushes.Black, x, y, New StringFormat)
        Else
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString(UCase(string1), Ustfont, Brushes.Black, x, y, New StringFormat)
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Adres (Il/Ilce)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
            e.Graphics.DrawString("ALANYA/ANTALYA", Ustfont, Brushes.Black, x, y, New StringFormat)
        End If
        ' The tax office and tax number samples are set only when the grid has rows. Otherwise
        ' string2 and string3 stay Nothing.
        If DataGridView1.RowCount > 0 Then string2 = "ALANYA" : string3 = "12345678910"
        string1 = string2
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi Dairesi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Ustfont, Brushes.Black, x, y, New StringFormat)
        string1 = string3
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Vergi No' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Ustfont, Brushes.Black, x, y, New StringFormat)
        ' Assigning the date to a String formats it with the current culture's date format.
        string1 = Now.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Tarihi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Ustfont, Brushes.Black, x, y, New StringFormat)
        string1 = Now.Date
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Fiili Sevk Tarihi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Ustfont, Brushes.Black, x, y, New StringFormat)
        ' The parts are joined without zero padding, so 09:05:03 prints as 9:5:3.
        string1 = Now.Hour & ":" & Now.Minute & ":" & Now.Second
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Düzenleme Saati' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Ustfont, Brushes.Black, x, y, New StringFormat)


        ' Two sample item rows. Each row's X positions come from TBLDZYNTXT, but every field in a
        ' row shares the vertical position computed in xYPos.
        For iY = 0 To 1

            ' Row position = xstartY + yValue lines of the item font + the 'ypos' offset. With a
            ' 15-unit line height, 'count' 1 and 'ypos' 300, row one is at 300 and row two at 315.
            xYPos = xstartY + (yValue * Altfont.GetHeight(e.Graphics))


            ' count is reloaded from 'ypos' on every pass because the end of the loop overwrites
            ' it with the 'count' step.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='ypos' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, count)
            xYPos = xYPos + count

            string1 = "18"

            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)

            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)


            string1 = "ÜRÜN KODU"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Kodu' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "ÜRÜN ADI 1"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ürün Adı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(string1), Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "1"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Miktar' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(string1), Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "ADET"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(UCase(string1), Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "100,00"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Birim Fiyatı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "10"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Oranı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "106,20"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Birim Fiyat' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "90,00"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='BirimFiyatIndirimliKdvHaric' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "100,00"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tutar' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            string1 = "106,20"
            anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Net Tutar' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
            e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos, New StringFormat)

            ' yValue advances by the 'count' setting, measured in item-font lines, so that setting
            ' controls the spacing between rows.
            anadeger_al("SELECT Artis_Orani FROM TBLDZYNTXTSABIT WHERE Deger_Adi='count' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Artis_Orani", 0, count)
            yValue = yValue + count


            string1 = Nothing
        Next

        ' From here on, Y values from TBLDZYNTXT are added to xYPos. xYPos still holds the last
        ' row's position, so the totals block moves down with the item rows.
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Cizgi' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)

        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)
        string1 = Nothing
        ' The separator runs horizontally from x = 370 to the 'Cizgi' X position, at the 'Cizgi' Y
        ' below the last row.
        e.Graphics.DrawLine(myPen, 370, xYPos + y, x, xYPos + y)
        string1 = "BRÜT TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "100,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Brüt Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)

        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "ISKONTO TOPLAMI : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "10,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Iskonto Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "ARA TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "90,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Ara Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        ' The 'pix' setting is an extra vertical offset for the tax lines. It grows by 15 after
        ' each block, so the VAT, withholding and later lines step down.
        anadeger_al("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='pix' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Degeri", 0, count)
        xstartY = count

        string1 = "KDV %18 : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Oranı (Alt)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)

        string1 = "36,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Kdv Tutarı (Alt)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)

        xstartY = xstartY + 15

        string1 = "% 50 TEVKIFAT : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Oranı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)
        string1 = "-8,10"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Tutarı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)

        xstartY = xstartY + 15


        ' These three labels omit xstartY and sit at the plain stored Y below the last row. Their
        ' values are drawn 15 units lower through doldur.
        string1 = "KDV %"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv % (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "KDV TUTARI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)

        string1 = "KDV MATRAHI"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y, New StringFormat)
        ' doldur is reused here as a small vertical step: 15 for the value row under the labels,
        ' then 30 and 45 for the lines after it.
        doldur = 15
        string1 = "18"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv %' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + doldur, New StringFormat)
        string1 = "36,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Tutarı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + doldur, New StringFormat)
        string1 = "200,00"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Matrahlar Kdv Matrahı' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + doldur, New StringFormat)
        doldur = doldur + 15


        string1 = "Tevkifat Kodu : Acıklama"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Tevkifat Nedeni' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        ' This line uses xstartY, not doldur, so it shares the offset of the withholding block.
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)

        doldur = doldur + 15

        string1 = "YALNIZ : İKİYÜZOTUZALTI TL"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Yazıyla Tutar' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + doldur, New StringFormat)


        Try
            string1 = ""
        Catch ex As System.ArgumentOutOfRangeException

        End Try
        ' This draw is at a fixed position 40 units right of the left edge and 40 plus doldur
        ' below the last row. string1 is empty at this point.
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, 40, xYPos + 40 + doldur, New StringFormat)

        string1 = "GENEL TOPLAM : "
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam (Etiket)' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)

        string1 = "98,10"
        anadeger_al("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "X", 0, x)
        anadeger_al("SELECT Y FROM TBLDZYNTXT WHERE Alan_Adi='Genel Toplam' AND Dizayn_Turu='" & DizaynTuru & "' AND Sirket_Kodu='" & SirketKodu & "'", "Y", 0, y)
        e.Graphics.DrawString(string1, Altfont, Brushes.Black, x, xYPos + y + xstartY, New StringFormat)


        ' The For loop leaves iY at 2, and pageCount is 1, so the Else branch runs and this page
        ' ends the job. The Then branch would carry yValue into cons for the next page.
        If iY < pageCount Then
            'Has more pages: continue printing more pages
            e.HasMorePages = True
            pcount += 1
            cons += yValue
        Else
            ' No more pages: print job is finished
            e.HasMorePages = False

        End If


    End Sub


    ''' <summary>
    ''' Opens the print preview for the currently selected design type.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Fatura_YAZDIR()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any selection change reloads the grid, so the rows shown always match the selected design
    ''' type. Unsaved edits to the previous type are discarded.
    ''' </summary>
    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        Yenile()
    End Sub
End Class
