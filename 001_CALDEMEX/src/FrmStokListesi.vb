' Lets a user search the stock list and send the picked item back to the form that opened it. At
' load, one table of stock rows with quantities is filled once and bound through bin to the grid,
' and Hizala shapes the columns. Every search after that only rewrites the table's DefaultView
' RowFilter and Sort, so typing runs no query. Gonder reads the grid's current row and acts on the
' caller text held in TextBox6, writing fields into that caller's controls before closing. The
' column panel stores the visible grid columns per user and branch in TBLKLLNC, and Hizala applies
' that choice on load.
Imports System.Data.SqlClient

Public Class FrmStokListesi
    Dim ds As New DataSet
    ''' <summary>
    ''' Shared link between the table, the grid and BindingNavigator1. Up and Down in the search
    ''' boxes move its position, which moves the grid's current row, and that row is what Gonder
    ''' sends.
    ''' </summary>
    Dim bin As New BindingSource
    Dim bin2 As New BindingSource
    ''' <summary>
    ''' Assigned only in the load handler. Every search filters and sorts this table's DefaultView
    ''' in memory, so stock or quantity changes made elsewhere show only when the form is opened
    ''' again.
    ''' </summary>
    Private MiktarliStokListesi As DataTable
    ''' <summary>
    ''' Resets the search inputs. A box that held text raises TextChanged when cleared, which reruns
    ''' that box's search, so each cleared box replaces the RowFilter in turn. TextBox2 is only
    ''' selected here; ToolStripButton2 clears it after calling this.
    ''' </summary>
    Public Sub Temizle()
        TextBox1.Clear()
        TextBox2.SelectAll()
        TextBox3.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox6.Clear()
        ComboBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Text from the selected depot item, with *, %, _ and - put in brackets the way the searches
    ''' escape LIKE patterns. It stays empty when no depot exists.
    ''' </summary>
    Dim depokod As String
    ''' <summary>
    ''' Order matters here. The table is bound before Hizala because Hizala looks columns up by
    ''' name, and those columns exist only once the grid is bound. The depot box is filled last, and
    ''' its selection is the depot that Gonder passes on to the caller.
    ''' </summary>
    Private Sub FrmStokListesi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MiktarliStokListesi = HizliStoklariGetirGenel() 'TArajılı olarak tüm stokların miktarlarını veren komut satırı
        bin.DataSource = MiktarliStokListesi
        DataGridStoklar.DataSource = bin
        BindingNavigator1.BindingSource = bin
        Hizala()
        DataGridStoklar.Refresh()

        CBoxDepo.DataSource = Depolar()

        ' These are set after DataSource, so SelectedValue gives the Depo_Kodu and Text gives the
        ' Depo_Adi. Gonder joins the two as code-name, so a depot "01" named "Merkez" is sent as
        ' "01-Merkez".
        CBoxDepo.ValueMember = "Depo_Kodu"
        CBoxDepo.DisplayMember = "Depo_Adi"

        ' An empty depot source leaves nothing selected and SelectedValue Nothing. In that case
        ' the user is asked to define a depot and depokod is set to empty text.
        If CBoxDepo.SelectedValue = Nothing Then
            depokod = ""
            MsgBox("Lütfen Depo Tanımlayınız", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
        Else
            depokod = CBoxDepo.SelectedItem.ToString()
            depokod = depokod.Replace("*", "[*]")
            depokod = depokod.Replace("%", "[%]")
            depokod = depokod.Replace("_", "[_]")
            depokod = depokod.Replace("-", "[-]")
        End If
    End Sub
    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each apostrophe, so O'Neil
    ''' becomes O''Neil and the quote cannot end the literal early. CStr turns Nothing into empty
    ''' text.
    ''' </summary>
    Private Function SqlMetni(ByVal deger As Object) As String
        Return Replace(CStr(deger), "'", "''")
    End Function
    ''' <summary>
    ''' Shapes the bound grid: hides four internal columns, gives Turkish headers, widths and
    ''' formats, then restores the saved column choice. Every name used here must be a column of the
    ''' loaded table. A missing name makes the lookup return Nothing, and setting its property then
    ''' fails.
    ''' </summary>
    Public Sub Hizala()

        DataGridStoklar.Columns("Primary_Key").Visible = False
        DataGridStoklar.Columns("Sirket_Kodu").Visible = False
        DataGridStoklar.Columns("SKullanilan").Visible = False
        DataGridStoklar.Columns("Terazi").Visible = False

        DataGridStoklar.Columns("Stok_Turu").HeaderText = "Stok Türü"
        DataGridStoklar.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
        DataGridStoklar.Columns("Stok_Adi").HeaderText = "Stok Adı"
        DataGridStoklar.Columns("Zaman_Birimi").HeaderText = "Zaman Birimi"
        DataGridStoklar.Columns("Kdv_Oran1").HeaderText = "Kdv Oranı 1"
        DataGridStoklar.Columns("Fiyat_Birimi").HeaderText = "Fiyat Birimi"
        DataGridStoklar.Columns("Grup_Kodu").HeaderText = "Grup Kodu"
        DataGridStoklar.Columns("Azami_Miktar").HeaderText = "Azami Miktar"
        DataGridStoklar.Columns("Asgari_Miktar").HeaderText = "Asgari Miktar"
        DataGridStoklar.Columns("Alis_Fiyati1").HeaderText = "Alış Fiyatı 1"
        DataGridStoklar.Columns("Satis_Fiyati1").HeaderText = "Satış Fiyatı 1"
        DataGridStoklar.Columns("Satis_Fiyati2").HeaderText = "Satış Fiyatı 2"
        DataGridStoklar.Columns("Satis_Fiyati3").HeaderText = "Satış Fiyatı 3"
        DataGridStoklar.Columns("Satis_Fiyati4").HeaderText = "Satış Fiyatı 4"


        DataGridStoklar.Columns("Kullanici").Width = 100
        DataGridStoklar.Columns("Kullanici").HeaderText = "Kullanıcı"
        DataGridStoklar.Columns("KayitTarihi").Width = 150
        DataGridStoklar.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
        ' Day, month and four-digit year joined by dots, then 24-hour time. Each part is
        ' zero-padded to its width.
        DataGridStoklar.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
        DataGridStoklar.Columns("Stok_Turu").Width = 100
        DataGridStoklar.Columns("Stok_Kodu").Width = 100
        DataGridStoklar.Columns("Stok_Adi").Width = 400
        DataGridStoklar.Columns("Miktar").Width = 50
        ' N2 shows two decimals with group separators under the current culture, so 1234.5 shows
        ' as 1,234.50 with English settings.
        DataGridStoklar.Columns("Miktar").DefaultCellStyle.Format = "N2"


        Dim KolonList As String
        ' The saved column list is kept per user and per branch code. An empty result hides no
        ' column, as described below.
        strdeger_al("SELECT StokListesiAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & SqlMetni(FrmGiris.KullaniciKodu) & "' AND Sirket_Kodu='" & SqlMetni(FrmGiris.txtsubekodu.Text) & "'", "StokListesiAlanlari", "", KolonList)

        ' Rebuilt from the bound grid on each call, with every column name in grid order.
        ' BtnKolonKaydet later walks this same list to set visibility.
        cols.Items.Clear()
        Dim i As Integer
        For i = 0 To DataGridStoklar.Columns.Count - 1
            cols.Items.Add(DataGridStoklar.Columns(i).Name)
        Next
        Dim secilenKolonlar As Object
        ' Split on an empty or missing value gives one empty element; then no column is hidden
        ' below. Saved names are matched to column names by exact, case-sensitive string
        ' equality, so a name that differs only in case counts as not selected.
        secilenKolonlar = Split(KolonList, ",", -1, CompareMethod.Text)
        For i = 0 To UBound(secilenKolonlar)
            SecilenList.Items.Add(secilenKolonlar(i))
        Next
        ' When the saved list is not empty, each grid column whose name it lacks is hidden and
        ' goes into KaldirilanList, so the panel starts from the saved state.
        For Each item In cols.Items
            If KolonList <> "" AndAlso SecilenList.Items.Contains(item) = False Then
                KaldirilanList.Items.Add(item)
                DataGridStoklar.Columns(item.ToString).Visible = False
            End If
        Next
    End Sub
    Public Sub BarkodKoduAra()
        Dim Barkod As String = TextBox3.Text
        ' Escaping order matters. [ is bracketed first because the later steps insert [ characters
        ' of their own; if this ran last, the [ of [*] would become [[] and the pattern would
        ' change. For example, a*b becomes a[*]b. The apostrophe is doubled last, for the
        ' single-quoted literal of the filter expression.
        Barkod = Barkod.Replace("[", "[[]")
        Barkod = Barkod.Replace("*", "[*]")
        Barkod = Barkod.Replace("%", "[%]")
        Barkod = Barkod.Replace("_", "[_]")
        Barkod = Barkod.Replace("-", "[-]")
        Barkod = Barkod.Replace("'", "''")
        ' Barcode is an exact match (LIKE with no wildcard, which reads the bracketed characters
        ' as themselves), unlike the %-wrapped searches for code, name and group. Each search
        ' replaces the whole RowFilter, so two searches never combine.
        MiktarliStokListesi.DefaultView.RowFilter = "Barkod LIKE '" + Barkod + "'"
        ' Every search sorts by stock name ascending, so the first row shown is the alphabetically
        ' first match.
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        ' Binding a BindingSource to a DataTable binds it to the table's DefaultView. Reassigning
        ' the same table therefore keeps the grid on the filtered, sorted view, and the navigator
        ' and grid are rebound to it the same way.
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub StokKoduAra()
        Dim StokKodu As String = TextBox1.Text
        ' Bracketing makes [, * and % match themselves in the LIKE pattern below instead of
        ' opening a bracket or acting as wildcards.
        StokKodu = StokKodu.Replace("[", "[[]")
        StokKodu = StokKodu.Replace("*", "[*]")
        StokKodu = StokKodu.Replace("%", "[%]")
        StokKodu = StokKodu.Replace("_", "[_]")
        StokKodu = StokKodu.Replace("-", "[-]")
        StokKodu = StokKodu.Replace("'", "''")
        ' Contains match: the escaped text is wrapped in %, so 12 finds both A12B and 12. Empty
        ' text gives LIKE '%%', which matches any code value.
        MiktarliStokListesi.DefaultView.RowFilter = "Stok_Kodu LIKE '%" + StokKodu + "%'"
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub StokAdiAra()
        ' Same contains match as the code search, applied to Stok_Adi. Whether letter case counts
        ' follows the table's CaseSensitive setting.
        Dim StokAdi As String = TextBox2.Text
        StokAdi = StokAdi.Replace("[", "[[]")
        StokAdi = StokAdi.Replace("*", "[*]")
        StokAdi = StokAdi.Replace("%", "[%]")
        StokAdi = StokAdi.Replace("_", "[_]")
        StokAdi = StokAdi.Replace("-", "[-]")
        StokAdi = StokAdi.Replace("'", "''")
        MiktarliStokListesi.DefaultView.RowFilter = "Stok_Adi LIKE '%" + StokAdi + "%'"
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub Uretici_Kodu()
        ' Runs on every keystroke in TextBox4 through its TextChanged handler.
        Dim Uretici_Kodu As String = TextBox4.Text
        Uretici_Kodu = Uretici_Kodu.Replace("[", "[[]")
        Uretici_Kodu = Uretici_Kodu.Replace("*", "[*]")
        Uretici_Kodu = Uretici_Kodu.Replace("%", "[%]")
        Uretici_Kodu = Uretici_Kodu.Replace("_", "[_]")
        Uretici_Kodu = Uretici_Kodu.Replace("-", "[-]")
        Uretici_Kodu = Uretici_Kodu.Replace("'", "''")
        ' Maker code is an exact match, and TextBox4 has no F10 pattern key. LIKE with no
        ' wildcard compares like =, and reads the bracketed characters as themselves.
        MiktarliStokListesi.DefaultView.RowFilter = "Uretici_Kodu LIKE '" & Uretici_Kodu & "'"
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub Stok_TuruAra()
        ' Exact equality on the combo text, without the LIKE escaping the other searches use. It
        ' runs each time the combo's selected value changes.
        MiktarliStokListesi.DefaultView.RowFilter = "Stok_Turu = '" + ComboBox1.Text + "'"
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub Grup_KoduAra()
        ' Contains match on Grup_Kodu from TextBox8, built the same way as the code search.
        Dim Grup As String = TextBox8.Text
        Grup = Grup.Replace("[", "[[]")
        Grup = Grup.Replace("*", "[*]")
        Grup = Grup.Replace("%", "[%]")
        Grup = Grup.Replace("_", "[_]")
        Grup = Grup.Replace("-", "[-]")
        Grup = Grup.Replace("'", "''")
        MiktarliStokListesi.DefaultView.RowFilter = "Grup_Kodu LIKE '%" + Grup + "%'"
        MiktarliStokListesi.DefaultView.Sort = " Stok_Adi ASC"
        bin.DataSource = MiktarliStokListesi
        BindingNavigator1.BindingSource = bin
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    Public Sub CariKod()
        ' TextBox5 feeds this search on each change. F10 in that box also calls it directly.
        Dim Cariusta As String = TextBox5.Text
        Cariusta = Cariusta.Replace("[", "[[]")
        Cariusta = Cariusta.Replace("*", "[*]")
        Cariusta = Cariusta.Replace("%", "[%]")
        Cariusta = Cariusta.Replace("_", "[_]")
        Cariusta = Cariusta.Replace("-", "[-]")
        Cariusta = Cariusta.Replace("'", "''")
        ' No sort is set here, so the rows keep the sort left by the previous search. The
        ' navigator is not rebound here either. LIKE with no wildcard is an exact match, as for
        ' the maker code.
        MiktarliStokListesi.DefaultView.RowFilter = "Cari_Kod LIKE '" & Cariusta & "'"
        bin.DataSource = MiktarliStokListesi
        DataGridStoklar.DataSource = bin
        DataGridStoklar.Refresh()
    End Sub
    ''' <summary>
    ''' Each search box turns light yellow while it has focus and white again when it loses focus.
    ''' The same pair of handlers repeats for every box.
    ''' </summary>
    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        Me.TextBox3.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' F10 wraps the text in % unless it already ends with one, then searches: abc becomes %abc%,
    ''' and abc% is left as it is. Setting Text raises TextChanged, which runs BarkodKoduAra with
    ''' the new text first, so the explicit call repeats the same filter. Enter sends the current
    ''' grid row, and Up and Down step through the rows while focus stays in the box.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox3.Text, 1) = "%" Then
                BarkodKoduAra()
            Else
                TextBox3.Text = "%" + TextBox3.Text + "%"
                BarkodKoduAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Me.TextBox3.BackColor = Color.White
    End Sub
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        Me.TextBox1.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same keys as the barcode box, acting on the stock code search.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox1.Text, 1) = "%" Then
                StokKoduAra()
            Else
                TextBox1.Text = "%" + TextBox1.Text + "%"
                StokKoduAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        Me.TextBox1.BackColor = Color.White
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        Me.TextBox2.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same keys again, acting on the stock name search.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox2.Text, 1) = "%" Then
                StokAdiAra()
            Else
                TextBox2.Text = "%" + TextBox2.Text + "%"
                StokAdiAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        Me.TextBox2.BackColor = Color.White
    End Sub
    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        Me.TextBox4.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Enter, Up and Down only; the maker code box has no F10 handling.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        Me.TextBox4.BackColor = Color.White
    End Sub
    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        Me.ComboBox1.BackColor = Color.LightYellow
    End Sub
    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus
        Me.ComboBox1.BackColor = Color.White
    End Sub
    Private Sub TextBox8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        Me.TextBox8.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same keys as the code box, acting on the group search.
    ''' </summary>
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox8.Text, 1) = "%" Then
                Grup_KoduAra()
            Else
                TextBox8.Text = "%" + TextBox8.Text + "%"
                Grup_KoduAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.LostFocus
        Me.TextBox8.BackColor = Color.White
    End Sub
    Private Sub TextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        Me.TextBox5.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same keys as the code box, acting on the account code search.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox5.Text, 1) = "%" Then
                CariKod()
            Else
                TextBox5.Text = "%" + TextBox5.Text + "%"
                CariKod()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
        If e.KeyCode = Keys.Down Then
            bin.MoveNext()
        End If
        If e.KeyCode = Keys.Up Then
            bin.MovePrevious()
        End If
    End Sub
    Private Sub TextBox5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.LostFocus
        Me.TextBox5.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Every keystroke reruns the matching search on the in-memory view; no database call happens
    ''' in these handlers.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        BarkodKoduAra()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        StokKoduAra()
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        StokAdiAra()
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Uretici_Kodu()
    End Sub
    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        Stok_TuruAra()
    End Sub
    Private Sub TextBox8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        Grup_KoduAra()
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        CariKod()
    End Sub
    ''' <summary>
    ''' Opens the group list as a child of the same MDI parent as this form. Its Label1 gets the
    ''' caller text after Show, once its load has run.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FrmGrupListesi.MdiParent = Me.MdiParent
        FrmGrupListesi.Show()
        FrmGrupListesi.Label1.Text = "Stok Listesi"
    End Sub
    ''' <summary>
    ''' Same for the depot list, with the text "Stok Listesi 2".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
        FrmDepoListesi.Label1.Text = "Stok Listesi 2"
    End Sub
    ''' <summary>
    ''' Dispatches on the hidden TextBox6, which the opening form sets to name itself. The text must
    ''' match one of the strings below exactly, Turkish letters included, or nothing is sent. Every
    ''' branch reads the grid's current cell, so with no current row (a search with no hits) nothing
    ''' is sent.
    ''' </summary>
    Public Sub Gonder()
        If DataGridStoklar.CurrentCell Is Nothing Then Exit Sub
        ' Each caller gets its own If rather than ElseIf. The texts all differ, so at most one
        ' branch runs, and every branch closes this form.
        If TextBox6.Text = "Coklu Raf Etiketi" Then
            ' A new row is inserted at index 0 of the label grid, so the latest pick is listed
            ' first.
            FrmCokluRafEtiketi.DataGridUrunler.Rows.Insert(0, 1)
            FrmCokluRafEtiketi.DataGridUrunler.Item("Barkod", 0).Value = DataGridStoklar.Item("Barkod", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmCokluRafEtiketi.DataGridUrunler.Item("StokKodu", 0).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmCokluRafEtiketi.DataGridUrunler.Item("StokAdi", 0).Value = DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            Me.Close()
        End If
        If TextBox6.Text = "Stok Hareket Giris/Cikis" Then
            ' Code, name and this form's depot go to the movement form. Its StokHareketAra runs
            ' after this form has been closed.
            FrmStokHareketleri.TxtStokKodu.Text = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmStokHareketleri.TxtStokAdi.Text = DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmStokHareketleri.CBoxKaynDepo.SelectedValue = CBoxDepo.SelectedValue
            Close()
            FrmStokHareketleri.StokHareketAra()
        End If
        If TextBox6.Text = "Stok Sayım" Then
            ' Reloads the picked item from TBLSTOK by branch and stock code, both passed as
            ' parameters. The result goes into DataGridView2, whose first row supplies the
            ' barcode, name and units.
            Dim ds As New DataSet
            Dim str As String
            Dim bin As New BindingSource
            Dim da As SqlDataAdapter
            str = "SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Birim1,Birim2,Birim3 FROM TBLSTOK A WHERE Sirket_Kodu=@SirketKodu AND Stok_Kodu = @StokKodu"
            Dim komut As New SqlCommand(str, baglanti)
            komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            komut.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value))
            da = New SqlDataAdapter(komut)
            da.Fill(ds, "TBLSABIT")
            bin.DataSource = ds.Tables("TBLSABIT")
            DataGridView2.DataSource = bin
            DataGridView2.Refresh()

            ' An empty barcode leaves the count form's barcode box as it was. Each non-empty unit
            ' among Birim1 to Birim3 becomes a choice in its combo, and Birim1 is set as the
            ' chosen unit.
            If DataGridView2.Item("Barkod", 0).Value <> "" Then
                FrmSayimGirisi.TextBox6.Text = DataGridView2.Item("Barkod", 0).Value
            End If
            FrmSayimGirisi.TextBox4.Text = DataGridView2.Item("Stok_Kodu", 0).Value
            FrmSayimGirisi.TextBox3.Text = DataGridView2.Item("Stok_Adi", 0).Value
            FrmSayimGirisi.ComboBox1.Items.Clear()

            If DataGridView2.Item("Birim1", 0).Value <> "" Then
                FrmSayimGirisi.ComboBox1.Items.Add(DataGridView2.Item("Birim1", 0).Value)
            End If
            If DataGridView2.Item("Birim2", 0).Value <> "" Then
                FrmSayimGirisi.ComboBox1.Items.Add(DataGridView2.Item("Birim2", 0).Value)
            End If
            If DataGridView2.Item("Birim3", 0).Value <> "" Then
                FrmSayimGirisi.ComboBox1.Items.Add(DataGridView2.Item("Birim3", 0).Value)
            End If

            FrmSayimGirisi.ComboBox1.Text = DataGridView2.Item("Birim1", 0).Value
            ' Focus goes to the count form's TextBox5, and its Fiili_Stok_goster is called before
            ' this form closes.
            FrmSayimGirisi.TextBox5.Focus()
            FrmSayimGirisi.Fiili_Stok_goster()
            Me.Close()
        End If

        If TextBox6.Text = "Kar Raporu" Then
            ' Report callers receive only the code and name; nothing else on them is called.
            FrmKarRaporu2.TextBox5.Text = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmKarRaporu2.TextBox3.Text = DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            Me.Close()
        End If
        If TextBox6.Text = "UrunBazliKarZararRaporu" Then
            UrunBazliKarZararRaporu.TextBox1.Text = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            UrunBazliKarZararRaporu.TextBox2.Text = DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            Me.Close()

        End If
        ' Invoice and dispatch callers get the code written into the current row of their item
        ' grid and the depot stored as code-name, then their own StokKoduAra runs. Focus then
        ' moves to the Miktar cell of their last row. This caller also has RadioButton2 checked
        ' and its Hareketleri_Goster called first.
        If TextBox6.Text = "Satıs Faturası" Then
            FrmSatisFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmSatisFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.StokKoduAra()
            FrmSatisFaturasi.RadioButton2.Checked = True
            FrmSatisFaturasi.Hareketleri_Goster()
            Me.Close()
            FrmSatisFaturasi.DataGridKalemler.Focus()
            FrmSatisFaturasi.DataGridKalemler.CurrentCell = FrmSatisFaturasi.DataGridKalemler.Item("Miktar", FrmSatisFaturasi.DataGridKalemler.RowCount - 1)
        End If
        If TextBox6.Text = "Satıs Irsaliyesi" Then
            FrmSatisIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmSatisIrsaliyesi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmSatisIrsaliyesi.StokKoduAra()

            ' If the lookup left a unit price of zero, the price is taken from the first row of
            ' DataGridView4, chosen by the price type in the first row of DataGridView7. 1-1.Fiyat
            ' picks Satis_Fiyati1, and so on up to 4-4.Fiyat for Satis_Fiyati4. Any other type
            ' leaves the price at zero.
            If FrmSatisIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = 0 Then
                ' When either grid has no row 0, reading it throws ArgumentOutOfRangeException.
                ' The exception is caught, so the pick still completes with the price unchanged.
                Try
                    If FrmSatisIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "1-1.Fiyat" Then
                        FrmSatisIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmSatisIrsaliyesi.DataGridView4.Item("Satis_Fiyati1", 0).Value
                    End If
                    If FrmSatisIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "2-2.Fiyat" Then
                        FrmSatisIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmSatisIrsaliyesi.DataGridView4.Item("Satis_Fiyati2", 0).Value
                    End If
                    If FrmSatisIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "3-3.Fiyat" Then
                        FrmSatisIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmSatisIrsaliyesi.DataGridView4.Item("Satis_Fiyati3", 0).Value
                    End If
                    If FrmSatisIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "4-4.Fiyat" Then
                        FrmSatisIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmSatisIrsaliyesi.DataGridView4.Item("Satis_Fiyati4", 0).Value
                    End If
                Catch ex As ArgumentOutOfRangeException

                End Try
            End If
            FrmSatisIrsaliyesi.DataGridKalemler.Focus()
            FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell = FrmSatisIrsaliyesi.DataGridKalemler.Item("Miktar", FrmSatisIrsaliyesi.DataGridKalemler.RowCount - 1)
            Me.Close()
        End If
        If TextBox6.Text = "Verilen Iade Irsaliyesi" Then
            FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmVerilenIadeIrsaliyesi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmVerilenIadeIrsaliyesi.StokKoduAra()

            ' Same zero-price fallback as the sales dispatch branch above, read from this caller's
            ' own grids.
            If FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = 0 Then
                Try
                    If FrmVerilenIadeIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "1-1.Fiyat" Then
                        FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmVerilenIadeIrsaliyesi.DataGridView4.Item("Satis_Fiyati1", 0).Value
                    End If
                    If FrmVerilenIadeIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "2-2.Fiyat" Then
                        FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmVerilenIadeIrsaliyesi.DataGridView4.Item("Satis_Fiyati2", 0).Value
                    End If
                    If FrmVerilenIadeIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "3-3.Fiyat" Then
                        FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmVerilenIadeIrsaliyesi.DataGridView4.Item("Satis_Fiyati3", 0).Value
                    End If
                    If FrmVerilenIadeIrsaliyesi.DataGridView7.Item("Fiyat_Turu", 0).Value = "4-4.Fiyat" Then
                        FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = FrmVerilenIadeIrsaliyesi.DataGridView4.Item("Satis_Fiyati4", 0).Value
                    End If
                Catch ex As ArgumentOutOfRangeException
                End Try
            End If
            FrmVerilenIadeIrsaliyesi.DataGridKalemler.Focus()
            FrmVerilenIadeIrsaliyesi.DataGridKalemler.CurrentCell = FrmVerilenIadeIrsaliyesi.DataGridKalemler.Item("Miktar", FrmVerilenIadeIrsaliyesi.DataGridKalemler.RowCount - 1)
            Me.Close()
        End If
        If TextBox6.Text = "Alım Irsaliyesi" Then
            ' Purchase dispatches and received returns have no price fallback. Focus moves to the
            ' Miktar cell before this form closes.
            FrmAlimIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", FrmAlimIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmAlimIrsaliyesi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmAlimIrsaliyesi.StokKoduAra()
            FrmAlimIrsaliyesi.DataGridKalemler.Focus()
            FrmAlimIrsaliyesi.DataGridKalemler.CurrentCell = FrmAlimIrsaliyesi.DataGridKalemler.Item("Miktar", FrmAlimIrsaliyesi.DataGridKalemler.RowCount - 1)
            Me.Close()
        End If
        If TextBox6.Text = "Alınan Iade Irsaliyesi" Then
            FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", FrmAlinanIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmAlinanIadeIrsaliyesi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmAlinanIadeIrsaliyesi.StokKoduAra()
            FrmAlinanIadeIrsaliyesi.DataGridKalemler.Focus()
            FrmAlinanIadeIrsaliyesi.DataGridKalemler.CurrentCell = FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Miktar", FrmAlinanIadeIrsaliyesi.DataGridKalemler.RowCount - 1)
            Me.Close()
        End If
        If TextBox6.Text = "Alınan Iade Faturası" Then
            ' From here on, each branch closes this form first and then focuses the caller's grid
            ' on its last Miktar cell.
            FrmAlinanIadeFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmAlinanIadeFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmAlinanIadeFaturasi.StokKoduAra()
            Me.Close()
            FrmAlinanIadeFaturasi.DataGridKalemler.Focus()
            FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell = FrmAlinanIadeFaturasi.DataGridKalemler.Item("Miktar", FrmAlinanIadeFaturasi.DataGridKalemler.RowCount - 1)
        End If
        If TextBox6.Text = "Verilen Fiyat Farkı Faturası" Then
            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmVerilenFiyatFarkiFaturasi.StokKoduAra()
            Me.Close()
            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.Focus()
            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell = FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.Item("Miktar", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.RowCount - 1)
        End If
        If TextBox6.Text = "Verilen Proforma Fatura" Then
            FrmVerilenProformaFatura.DataGridKalemler.Item("Stok_Kodu", FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmVerilenProformaFatura.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmVerilenProformaFatura.StokKoduAra()
            Me.Close()
            FrmVerilenProformaFatura.DataGridKalemler.Focus()
            FrmVerilenProformaFatura.DataGridKalemler.CurrentCell = FrmVerilenProformaFatura.DataGridKalemler.Item("Miktar", FrmVerilenProformaFatura.DataGridKalemler.RowCount - 1)
        End If
        If TextBox6.Text = "Alım Faturası" Then
            FrmAlimFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmAlimFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmAlimFaturasi.StokKoduAra()
            Me.Close()
            FrmAlimFaturasi.DataGridKalemler.Focus()
            FrmAlimFaturasi.DataGridKalemler.CurrentCell = FrmAlimFaturasi.DataGridKalemler.Item("Miktar", FrmAlimFaturasi.DataGridKalemler.RowCount - 1)
        End If
        If TextBox6.Text = "Alım Iade Faturası" Then
            FrmVerilenIadeFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmVerilenIadeFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmVerilenIadeFaturasi.StokKoduAra()
            Me.Close()
            FrmVerilenIadeFaturasi.DataGridKalemler.Focus()
            FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell = FrmVerilenIadeFaturasi.DataGridKalemler.Item("Miktar", FrmVerilenIadeFaturasi.DataGridKalemler.RowCount - 1)
        End If


        If TextBox6.Text = "Alınan Fiyat Farkı Faturası" Then
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.Item("Stok_Kodu", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmAlinanFiyatFarkiFaturasi.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FrmAlinanFiyatFarkiFaturasi.StokKoduAra()
            Me.Close()
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.Focus()
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell = FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.Item("Miktar", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.RowCount - 1)
        End If

        If TextBox6.Text = "Alınan Proforma Fatura" Then
            FormAlinanProformaFatura.DataGridKalemler.Item("Stok_Kodu", FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FormAlinanProformaFatura.sbtdepoadi = CBoxDepo.SelectedValue & "-" & CBoxDepo.Text
            FormAlinanProformaFatura.StokKoduAra()
            Me.Close()
            FormAlinanProformaFatura.DataGridKalemler.Focus()
            FormAlinanProformaFatura.DataGridKalemler.CurrentCell = FormAlinanProformaFatura.DataGridKalemler.Item("Miktar", FormAlinanProformaFatura.DataGridKalemler.RowCount - 1)
        End If
        ' Acts only when the sale screen's first tab is selected; on any other tab, this form just
        ' closes. Column2 holds the stock code and Column4 the quantity.
        If TextBox6.Text = "HızlıSatıs" Then
            If FrmSatisEkrani.TabControl1.SelectedIndex = 0 Then
                Dim tut As Integer = 0
                ' Rows 0 to Rows.Count - 7 are scanned, so a grid of 10 rows checks rows 0 to 3,
                ' and one with fewer than 7 rows checks none. The loop does not stop at a match,
                ' so each matching row is raised by one.
                For i As Integer = 0 To FrmSatisEkrani.DataGridSatis.Rows.Count - 7
                    If FrmSatisEkrani.DataGridSatis.Item("Column2", i).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value Then
                        ' Column4 is read as a number, so a cell holding 2 becomes 3. celleave and
                        ' Satirtoplamlarial then run on the sale screen.
                        FrmSatisEkrani.DataGridSatis.Item("Column4", i).Value = CDbl(FrmSatisEkrani.DataGridSatis.Item("Column4", i).Value) + 1
                        FrmSatisEkrani.celleave()
                        FrmSatisEkrani.Satirtoplamlarial()
                        tut = 1
                    End If
                Next
                ' No row matched, so one new row is inserted at index 0 with the code and a
                ' quantity of 1. StokKoduAra(False) on the sale screen then runs for it.
                If tut = 0 Then
                    FrmSatisEkrani.DataGridSatis.Rows.Insert(0, 1)
                    FrmSatisEkrani.DataGridSatis.Item("column2", 0).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
                    FrmSatisEkrani.DataGridSatis.Item("Column4", 0).Value = 1
                    FrmSatisEkrani.DataGridSatis.FirstDisplayedScrollingRowIndex = FrmSatisEkrani.DataGridSatis.RowCount - 1
                    FrmSatisEkrani.StokKoduAra(False)
                    FrmSatisEkrani.celleave()
                    FrmSatisEkrani.Satirtoplamlarial()
                End If
            End If
            Me.Close()
            FrmSatisEkrani.DataGridSatis.Focus()
        End If
        If TextBox6.Text = "Gelen Fatura" Then
            ' Writes the picked code and name into the KayitliStokKodu and KayitliStokAdi cells of
            ' the incoming invoice form's current row.
            FrmGelenFatura.DataGridKalemler.Item("KayitliStokKodu", FrmGelenFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            FrmGelenFatura.DataGridKalemler.Item("KayitliStokAdi", FrmGelenFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            Me.Close()
        End If
    End Sub
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStoklar.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub
    ''' <summary>
    ''' Enter in the grid sends the current row, the same as a double-click.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridStoklar.KeyDown
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub
    Dim i As Integer
    ''' <summary>
    ''' Draws each row number, one-based, in its row header: row index 4 shows 5. X is the header
    ''' width minus the text width. Y centres the text, so a header at Y 50 and height 22 with text
    ''' 14 high gives 50 + (11 - 7) = 54. The header is painted first and Handled is set, so the
    ''' default painting does not cover the number.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridStoklar.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridStoklar.Rows.Count Then
            Dim rownumber As String = (e.RowIndex + 1).ToString()
            Dim centerFormat As SizeF = e.Graphics.MeasureString(rownumber, DataGridStoklar.Font)
            Dim location As PointF = New PointF(e.CellBounds.Width - centerFormat.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - centerFormat.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rownumber, DataGridStoklar.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Opens the quick stock card as a child of the same MDI parent.
        FrmHizliStokKarti.MdiParent = Me.MdiParent
        FrmHizliStokKarti.Show()
        ' A card opened just now has no grid columns until its load (Yenile, which clears it) has run.
        If FrmHizliStokKarti.DataGridStoklar.ColumnCount > 0 Then FrmHizliStokKarti.Hizala_Temizle()
    End Sub
    ''' <summary>
    ''' Opens the account list under the same MDI parent with "Stok Listesi-Cari Kod" in its
    ''' TextBox6. This is the same kind of caller text that TextBox6 carries into this form's
    ''' Gonder. Its search box is then selected and focused.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Stok Listesi-Cari Kod"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Temizle only selects TextBox2, so it is cleared here afterwards. That clear reruns the name
    ''' search last.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Temizle()
        TextBox2.Clear()
    End Sub
    ''' <summary>
    ''' Moves the selected field from the removed list to the shown list. The text is added before
    ''' RemoveAt, so SelectedIndex still points at the same item.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' All items are copied first and the source is cleared after; the other order would leave
    ''' nothing to copy.
    ''' </summary>
    Private Sub LinkLblHepsiniEkle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Same copy-then-clear order, moving every shown field to the removed list.
    ''' </summary>
    Private Sub LinkLblHepsinicikart_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of LinkLblEkle: the selected shown field moves to the removed list.
    ''' </summary>
    Private Sub LinkLblCikart_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Applies the panel's choice and saves it. The saved text is the comma-joined names, passed
    ''' through SqlMetni, for this user and branch.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim KolonYazi As String
        If SecilenList.Items.Count > 0 Then
            Dim i As Integer
            For i = 0 To SecilenList.Items.Count - 1
                ' Each name goes after the text built so far, so the saved order is the order
                ' of the list. Items A, B, C give "A,B,C," before the trailing comma is cut.
                KolonYazi = KolonYazi + SecilenList.Items(i).ToString + ","
            Next
            KolonYazi = KolonYazi.Remove(Len(KolonYazi) - 1, 1)
        Else
            ' An empty text is saved when nothing is selected. On the next load it counts as no
            ' saved list, so no column of the grid starts hidden.
            KolonYazi = ""
        End If
        ' Visibility follows SecilenList for each name in cols, the list Hizala built from the
        ' grid. Each lookup by name therefore finds a grid column.
        For Each item In cols.Items
            If SecilenList.Items.Contains(item) = False Then
                DataGridStoklar.Columns(item.ToString).Visible = False
            Else
                DataGridStoklar.Columns(item.ToString).Visible = True
            End If
        Next
        ' The UPDATE changes only a TBLKLLNC row that already exists for this user and branch
        ' code.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [StokListesiAlanlari] = '" & SqlMetni(KolonYazi) & "' WHERE Kullanici_kodu='" & SqlMetni(FrmGiris.KullaniciKodu) & "' AND Sirket_Kodu='" & SqlMetni(FrmGiris.txtsubekodu.Text) & "'")
        PanelKolon.Visible = False
    End Sub
    ''' <summary>
    ''' Only hides the panel. Edits in the two lists stay until the next corner click rebuilds them
    ''' from the saved text.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        PanelKolon.Visible = False
    End Sub
    ''' <summary>
    ''' Filled by Hizala and read by BtnKolonKaydet. The corner-click handler builds its own local
    ''' list of the same name and leaves this field alone.
    ''' </summary>
    Dim cols As New ListBox
    Private Sub DataGridStoklar_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridStoklar.CellMouseDown
        ' A mouse-down on the top-left corner cell, where both indexes are -1, opens the column
        ' panel. The lists are rebuilt from the saved text, not from the grid's current
        ' visibility.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim KolonList As String
            strdeger_al("SELECT StokListesiAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & SqlMetni(FrmGiris.KullaniciKodu) & "' AND Sirket_Kodu='" & SqlMetni(FrmGiris.txtsubekodu.Text) & "'", "StokListesiAlanlari", "", KolonList)
            Dim cols As New ListBox
            Dim i As Integer
            For i = 0 To DataGridStoklar.Columns.Count - 1
                cols.Items.Add(DataGridStoklar.Columns(i).Name)
            Next
            Dim secilenKolonlar As Object
            secilenKolonlar = Split(KolonList, ",", -1, CompareMethod.Text)
            For i = 0 To UBound(secilenKolonlar)
                ' Unlike Hizala, empty names are skipped here. An empty saved text therefore puts
                ' every column in KaldirilanList, although the grid shows them all.
                If CStr(secilenKolonlar(i)) <> "" Then SecilenList.Items.Add(secilenKolonlar(i))
            Next
            For Each item In cols.Items
                If SecilenList.Items.Contains(item) = False Then
                    KaldirilanList.Items.Add(item)
                End If
            Next
            DataGridStoklar.ClearSelection()
            ' Centres the panel on the form: a form 1000 wide with a panel 400 wide gives X 300.
            ' The halves are converted to Integer with rounding to even, so 301 / 2 = 150.5
            ' becomes 150.
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' After each grid paint, a 16 by 16 information icon is drawn at (10, 5), near the top-left
    ''' corner whose mouse-down opens the column panel.
    ''' </summary>
    Private Sub DataGridStoklar_Paint(sender As Object, e As PaintEventArgs) Handles DataGridStoklar.Paint
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub
    ''' <summary>
    ''' InitializeComponent creates the controls that every handler here uses. The field
    ''' initializers above have already run by the time it is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
