Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox1 to TextBox5 are filled by SelectionChanged from the columns Kullanici_kodu,
    ''' Kullanici_Adi, Parola, E_Posta and Aciklama, in that order, and TextBox6 takes Adi_Soyadi
    ''' the same way. When the grid has no rows, the boxes keep whatever the last current row put
    ''' there.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' This handler only closes the form. It writes no tick from DataGridYetkiler and no text box
    ''' value anywhere before doing so.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click

    End Sub

    ''' <summary>
    ''' Fills the detail boxes from the current row whenever the selection moves, including moves
    ''' made by code. The current row is CurrentCell.RowIndex, not SelectedRows.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' SelectionChanged also fires when the list is emptied. With no rows there is no current
        ' row to read, so the boxes keep their previous text.
        ' Under Mono rebinding raises it before CurrentCell is set, which is skipped the same way.
        If DataGridView1.RowCount > 0 AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            ' Cell values are Object and go into Text through implicit conversion. Each column
            ' name must match exactly, or the lookup throws.
            TextBox1.Text = DataGridView1.Item("Kullanici_kodu", DataGridView1.CurrentCell.RowIndex).Value
            ' CurrentCell.RowIndex is read again on each line. It cannot change between these
            ' reads because the handler runs on the UI thread without yielding, so all six boxes
            ' come from one row.
            TextBox2.Text = DataGridView1.Item("Kullanici_Adi", DataGridView1.CurrentCell.RowIndex).Value
            TextBox3.Text = DataGridView1.Item("Parola", DataGridView1.CurrentCell.RowIndex).Value
            TextBox4.Text = DataGridView1.Item("E_Posta", DataGridView1.CurrentCell.RowIndex).Value
            TextBox5.Text = DataGridView1.Item("Aciklama", DataGridView1.CurrentCell.RowIndex).Value
            TextBox6.Text = DataGridView1.Item("Adi_Soyadi", DataGridView1.CurrentCell.RowIndex).Value

            ' Runs after the text boxes are filled and receives the raw Kullanici_Kodu cell value
            ' of the same current row.
            Yetkileri_Getir(DataGridView1.Item("Kullanici_kodu", DataGridView1.CurrentCell.RowIndex).Value)
        End If
    End Sub
    ''' <summary>
    ''' Ticks the rights grid (built by Button9 or Button1) from the selected user's TBLYETKI rows.
    ''' </summary>
    Public Sub Yetkileri_Getir(ByVal KullaniciKodu As String)
        ' Without an Onay column there is nowhere to put the result, so the method returns before
        ' touching the database. Only the columns are checked, not the rows, so a grid with
        ' columns but no rows still runs the query, and the loop below then does nothing.
        If Not DataGridYetkiler.Columns.Contains("Onay") Then Exit Sub
        ' One query reads every right stored for the user on the shared connection baglanti. Only
        ' Kod and KodV are needed for matching, and the user code goes in as a parameter, so its
        ' text is never part of the SQL.
        Dim komut As New SqlClient.SqlCommand("SELECT Kod, KodV FROM TBLYETKI WHERE Kullanici_Kodu=@Kullanici_Kodu", baglanti)
        ' A Nothing code is sent as an empty string rather than as NULL. The query then matches
        ' only rows whose Kullanici_Kodu is an empty string, and every grid row whose Kod is not
        ' among them ends up unticked.
        komut.Parameters.AddWithValue("@Kullanici_Kodu", If(KullaniciKodu, ""))
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(komut)
        ' SqlDataAdapter.Fill opens baglanti if it is closed and closes it again afterwards, and
        ' leaves it open if it was already open. An exception from the query leaves the grid
        ' exactly as it was, because no row has been changed yet.
        da.Fill(dt)
        ' Every grid row is checked against every fetched record, with no index, so the work is
        ' grid rows times records. For example, the 85 rows from STOK plus Cari against 85 records
        ' means 7225 comparisons.
        For Each satir As DataGridViewRow In DataGridYetkiler.Rows
            ' Each row starts unticked, so a code the selected user has no record for is cleared
            ' even if the previous user had it ticked. This is what resets the grid between
            ' selections.
            Dim onay As Boolean = False
            For Each yetki As DataRow In dt.Rows
                ' Both sides are trimmed and compared as text, so a stored Kod of " 113" matches
                ' the grid's "113", and Convert.ToString turns an empty grid cell into an empty
                ' string instead of throwing. The loop does not stop at the first match, so when
                ' two records share a Kod, the later one in the result decides. KodV must trim to
                ' exactly "1" to tick; "0", any other text, or NULL (whose ToString is empty) all
                ' untick.
                If Trim(yetki("Kod").ToString) = Trim(Convert.ToString(satir.Cells("Kod").Value)) Then onay = (Trim(yetki("KodV").ToString) = "1")
            Next
            ' This is written for every row, header rows such as "Stok" (100) and "Cari" (200)
            ' included. Those rows are ticked too whenever the user has a KodV of "1" under that
            ' code.
            satir.Cells("Onay").Value = onay
        Next
    End Sub
    ''' <summary>
    ''' Adds the stock permission rows to DataGridYetkiler in brown, 100 to 153 with some numbers
    ''' skipped. Nothing here removes rows, so each call adds another full set. If Cari also runs,
    ''' whichever method runs later puts its block above the other.
    ''' </summary>
    Sub STOK()
        ' Each row goes in at index 0 and pushes earlier rows down, so rows show in the reverse of
        ' the order written here. The first block in this method (153) ends up at the bottom and
        ' the last one (100, "Stok") ends up on top.
        DataGridYetkiler.Rows.Insert(0, 1)
        ' Kod is stored as text, not as a number. Anything that matches against this column
        ' receives a String.
        DataGridYetkiler.Item("Kod", 0).Value = "153"
        ' Leading spaces in Aciklama give the hierarchy. No spaces marks a group header, two
        ' spaces a screen, and six spaces an action. Because the display is reversed, actions
        ' written above a screen here show below it. For example, 130–133 are written before "Stok
        ' Sayım Girişi" (129) and are shown under it as 129, 130, 131, 132, 133.
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ürün Etiketi Yazdırma"
        ' The colour is set per row through DefaultCellStyle, so it applies to every cell in that
        ' row. Brown marks stock rows and dark blue marks account rows.
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Every entry repeats the same four steps: insert one blank row at index 0, then write
        ' Kod, Aciklama and the colour at index 0. Index 0 is the row just inserted only because
        ' the insert comes first; writing before inserting would overwrite the previous entry's
        ' cells.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "152"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Raf Etiketi Yazdırma"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Insert(0, 1) is the index-and-count overload and adds one empty row at position 0. A
        ' DataGridView bound to a DataSource rejects Rows.Insert, so these methods need
        ' DataGridYetkiler to be unbound.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "151"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Stok Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' The text put into Kod here is what Yetkileri_Getir compares with TBLYETKI.Kod. Changing
        ' a code in this list changes which stored right ticks the row.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "150"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Grup Bazlı Stok Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Codes 149 down to 139 each have two leading spaces, the same level as "Raporlar" (138).
        ' The indentation therefore shows them as screens beside it rather than actions inside it,
        ' even though they display directly below it as 138, 139 … 149.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "149"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Terazi Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "148"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sevkiyat Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "147"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Satış Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "146"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Kar Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "145"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Maliyet Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "144"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  TETT - SKT Geçen Ürünler Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "143"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Kritik Seviye Stok Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "142"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Miktar Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "141"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Son Icmal Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "140"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Son Kullanma Tarihi Geçen Ürün Uyarısı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "139"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ürün Stok Kritik Seviye Uyarısı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "138"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Raporlar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Code 137 is never written, so a TBLYETKI record with Kod 137 has no grid row and
        ' Yetkileri_Getir passes over it. The same holds for 117, 122, 125, 127 and 128.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "136"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sayılmayan Stokların Sıfırlanması Islemi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "135"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sayım Iptal Islemi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Codes 134, 135 and 136 have two spaces, so they display after the "Stok Sayım Girişi"
        ' actions as separate screens, in the order 134, 135, 136.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "134"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sayım Hareketleri Isleme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "133"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "132"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "131"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "130"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "129"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Sayım Girişi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' 126 is written before 124, so it shows directly under "Stok Hareketleri" as its only
        ' action.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "126"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "124"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Hareketleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' No six-space row is written between 123 and 121, so 123 displays as a screen with
        ' nothing under it, sitting between 121 and 124.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "123"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Kartı Kopyalama"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "121"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "120"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "119"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "118"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' "Stok Kartı" (116) is written after 118 to 121, so those rows display below it as its
        ' actions. Because 117 is skipped, the run reads 116, 118, 119, 120, 121.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "116"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Stok Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "115"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "114"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "113"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "112"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown


        ' The same pattern applies here: 112 to 115 are written just before 111, so they show
        ' under "Depo Kartı" as 112, 113, 114, 115.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "111"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Depo Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown


        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "110"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "109"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "108"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "107"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Codes 107 to 110 are written just before this row, so they display under "Grup Kartı".
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "106"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Grup Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "105"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "104"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "103"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "102"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' Codes 102 to 105 display under "Birim Kartı", which is the first screen below the "Stok"
        ' header.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "101"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Birim Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown

        ' On an empty grid STOK adds 48 rows. After it returns, 100 is at index 0 and 153 at index
        ' 47.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "100"
        ' This row has no leading spaces and is added last, so it sits above every stock row as
        ' the group header. Displayed order runs 100, 101, 102 … 153.
        DataGridYetkiler.Item("Aciklama", 0).Value = "Stok"
        ' Unlike Cari, STOK sets no Font on its header, so "Stok" is drawn in the grid's default
        ' font rather than in bold.
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Brown
    End Sub

    ''' <summary>
    ''' Adds the account permission rows in dark blue, codes 200 to 236. It follows the same
    ''' insert-at-top pattern as STOK, so the display order is the reverse of the order written.
    ''' </summary>
    Sub Cari()
        ' This is inserted first, so 235 becomes the last account row shown. A row's place follows
        ' insertion order, not its Kod value.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "235"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı İşlem Fişi"
        ' DarkBlue is set per row, just as STOK sets Brown, so a row's colour depends on which
        ' method added it, not on its Kod.
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Codes 231, 232 and 235 have two spaces and are written before the reports block. They
        ' therefore display as the last three account screens, in the order 231, 232, 235.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "232"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Müşteriye Borç Bakiyesini SMS Gönderme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "231"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Toplu SMS Gönderme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "230"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      SMS Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' 236 is inserted between 230 and 229, so it shows in the reports group as 228, 229, 236,
        ' 230. New entries must be written where they should appear, not sorted by code.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "236"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Cari Hesap Ekstre Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "229"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yaslandırma Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "228"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Satıs Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' This "Raporlar" has a different code from the stock "Raporlar" (138). The two rows share
        ' a label and are told apart only by Kod and colour.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "227"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Raporlar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "226"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "225"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "224"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "223"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' "TIG Kartı" (222) gets 223 to 226 as its actions, because those rows are written just
        ' before it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "222"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  TIG Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "221"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "220"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "219"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "218"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Code 217 takes 218 to 221 as its actions, since those rows are written just before it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "217"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Il/Ilce Parametreleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' 233 and 234 are written here, above "Il/Ilce Parametreleri" (217). They display as 216,
        ' 234, 233, 217, which places them among the actions under "Cari Hesap Fisleri" (212).
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "233"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Müşteriye Borç Bakiyesini Mail Gönderme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Code 234 is written after 233, so it displays above it, and the Yazdır row comes before
        ' the mail row.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "234"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yazdır"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "216"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kredi Kartı Fisini İptal Et"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "215"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Incele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "214"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "213"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' The actions under 212 include 234 and 233 because they sit between 217 and 216 in this
        ' list. Moving a row's lines here moves the row under a different parent in the display.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "212"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Cari Hesap Fisleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "211"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "210"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "209"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "208"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "207"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Cari Hesap Hareketleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Nothing is written between 207 and 206, so "Cari Hesaplar" displays with no actions
        ' under it. It sits directly above "Cari Hesap Hareketleri", which has 208 to 211 beneath
        ' it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "206"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Cari Hesaplar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "205"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzelt"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "204"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "203"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "202"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yeni"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Codes 202 to 205 display under "Cari Kart".
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "201"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Cari Kart"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Inserted last so it becomes the header above all account rows.
        DataGridYetkiler.Rows.Insert(0, 1)
        ' Cari writes all 37 codes from 200 to 236 with no gaps, so on an empty grid it fills
        ' indices 0 to 36. If STOK ran first, its 48 rows move down to indices 37 to 84.
        DataGridYetkiler.Item("Kod", 0).Value = "200"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Cari"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkBlue
        ' The font is set on this row's DefaultCellStyle, so only this header is bold. The rows
        ' below keep the grid's default font.
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

End Class
