' Builds and edits a user's permission grid, DataGridYetkiler. Button9 clears the grid, adds the
' Kod, Aciklama and Onay columns and the two base rows, then reads a decrypted licence string two
' characters at a time, calling one routine per module code to add that module's permission rows,
' such as HızlıSatıs for the quick-sale codes 800 to 841. HızlıSatıs and Button9 insert each row
' at index 0, and Button9 ends by sorting on Kod, so the order rows are added in does not decide
' how they are shown. Button6 and Button7 set or clear the Onay tick on every row, by the column
' name that Button9 creates. Button8 writes two fixed permission records for the user held on
' Form70, and Button10 passes this form's two text boxes to Form12 and shows it.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Class1 instance whose DecryptString128Bit turns the stored licence value into the
    ''' code string that Button9 reads; the same instance serves every click.
    ''' </summary>
    Dim sifre As New Class1

    ''' <summary>
    ''' Adds the 42 quick-sale permission rows, codes 800 to 841, all in dark olive green. Button9
    ''' calls it for licence code 72 and for package code 56. Each code is written as text. The
    ''' leading spaces in Aciklama show depth: none for the header 800, two for main entries, and
    ''' six for the deeper entries.
    ''' </summary>
    Sub HızlıSatıs()
        ' Rows.Insert(0, 1) adds one blank row at the top, so every following Item(..., 0) write
        ' lands on the row just added. Because each block pushes the earlier ones down, 841 ends
        ' at the bottom and 800 at the top until Button9 sorts the grid.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "841"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  İndirim"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "840"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Satış Fiş İptal"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "839"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Satış Parametreler"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "838"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Satış Fişleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "837"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Satış Ekranından Pratik Ürün Stok Ekleme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "836"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Iade Al"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "835"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Satış Bekletme Listesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "834"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Elektronik Terazi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "833"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Genel Satış Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "832"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Satış Fişi Şablon"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "831"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Grup Bazlı Kar/Zarar Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "830"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Vardiya Islemleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "829"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ürün Bazlı Kar/Zarar Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "828"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Kar Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "827"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Satılan Ürün Miktar Raporu (Yıl Bazlı)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "826"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Satılan Ürün Miktar Raporu (Ay Bazlı)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "825"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Satılan Ürün Miktar Raporu (Gün Bazlı)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "824"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Satış Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "823"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "822"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Silme - Döviz Listesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "821"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Düzeltme - Döviz Listesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "820"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      TCMB Güncelle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "819"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      ParaÜstü"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "818"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Miktar Belirleme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "817"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Fiyat Belirleme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "816"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Kredi Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "815"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Nakit"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "814"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Farklı Satış Fiyatlarını Kullan"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "813"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Satış Beklet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "812"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Yazdır"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "811"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Duzeltme - Satış"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "810"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Fatura Hazırla"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "809"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Ürün Ara"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "808"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "807"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Temizle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "806"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Parçalı Ödeme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "805"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Görsel Seçme - Satış"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "804"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Barkod Okuma - Iade"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "803"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Barkod Okuma - Satış"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "802"
        DataGridYetkiler.Item("Aciklama", 0).Value = "      Depo Seçebilme"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "801"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hızlı Satış Ekranı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen


        ' Added last, the group header sits above rows 801 to 841 before any sorting. It alone
        ' gets a bold Tahoma 8 font on top of the shared colour.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "800"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hızlı Satış"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOliveGreen
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Ticks the Onay cell of every grid row, from index 0 to Rows.Count - 1. The lookup by name
    ''' needs a column called Onay, which Button9 adds, and an empty grid makes the loop run zero
    ''' times.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        For a As Integer = 0 To DataGridYetkiler.Rows.Count - 1
            DataGridYetkiler.Item("Onay", a).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the Onay tick on every row, in the same way Button6 sets it. Nothing is written to
    ''' the database here.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        For a As Integer = 0 To DataGridYetkiler.Rows.Count - 1
            DataGridYetkiler.Item("Onay", a).Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes two TBLYETKI records for the user shown on Form70, one with Kod 2 and KodV 5 and one
    ''' with Kod 3 and KodV 1, whatever the grid's ticks are. The SQL is built as text, and each
    ''' single quote in the user code and name is doubled, so ab'c becomes ab''c and stays inside
    ''' its quoted literal. The byte values join the text as the digits 5 and 1.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Sorgu_Calistir("INSERT INTO [TBLYETKI]([Kullanici_Kodu],[Kullanici_Adi],[Kod],[KodV])  VALUES ('" & Replace(Form70.Kullanicikodu, "'", "''") & "','" & Replace(Form70.txtkullaniciadi.Text, "'", "''") & "','2','" & Convert.ToByte(5) & "')")
        Sorgu_Calistir("INSERT INTO [TBLYETKI]([Kullanici_Kodu],[Kullanici_Adi],[Kod],[KodV])  VALUES ('" & Replace(Form70.Kullanicikodu, "'", "''") & "','" & Replace(Form70.txtkullaniciadi.Text, "'", "''") & "','3','" & Convert.ToByte(1) & "')")
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from nothing: it clears columns and rows, then adds the Kod and Aciklama
    ''' text columns and the Onay checkbox column in that order, so later routines can address cells
    ''' by these names.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        DataGridYetkiler.Columns.Clear()
        DataGridYetkiler.Rows.Clear()

        Dim onay As New DataGridViewCheckBoxColumn
        onay.HeaderText = "Onay"
        onay.Name = "Onay"

        DataGridYetkiler.Columns.Add("Kod", "Kod")
        DataGridYetkiler.Columns.Add("Aciklama", "Açıklama")
        DataGridYetkiler.Columns.Add(onay)


        ' The base rows 0 and 1 are red to set them apart from module rows. Inserting 1 after 0 at
        ' index 0 leaves 1 above 0 until the final sort.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "0"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kullanıcı Girisi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Red

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Yönetici"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        ' Only the last row of Lisansdt counts, because each pass overwrites lisans with that
        ' row's decrypted Col1. With no rows, lisans stays empty, the loop below runs zero times
        ' and the grid keeps just the two base rows.
        Dim lisans As String = ""
        For Each row As DataRow In Lisansdt.Rows
            lisans = sifre.DecryptString128Bit(row("Col1"), "+")
        Next
        Dim uzunluk As Integer = Len(lisans)
        ' Reads lisans as two-character codes starting at positions 1, 3, 5 and so on. For
        ' example, "017256" yields "01", "72" and "56", which call STOK, then HızlıSatıs, then the
        ' package routines. A pair that matches no Case adds nothing, and with an odd length the
        ' last Mid returns a single character.
        For i As Integer = 1 To uzunluk Step 2
            ' Only the first Case is text; the others are numbers, so the two-character piece is
            ' compared with them as a number.
            Select Case Mid(lisans, i, 2)
                Case "01" 'stok
                   STOK()
                Case 11 'cari
                    Cari()
                Case 20 'fatura
                   Fatura()
                Case 34 'sipariş
                   Siparis()
                Case 45 ' cek/senet
                   Ceksenet()
                Case 59 'kasa
                    Kasa()
                Case 63 '' Banka
                   Banka()
                Case 81 'kobi
                   KobiYonetimi()
                Case 96 'rest
                   RestoranYonetimi()
                Case 14 'e fatura
                   E_Fatura()
                Case 26 'e arşiv
                   E_Arsiv()
                Case 77 'e irsaliye
                    E_Irsaliye()
                Case 23 'teklif
                  TEKLIF()
                Case 74 'servis
                   SERVIS()
                Case 70 ' uretim
                   URETIM()
                Case 27 'doviz
                   Doviz()
                Case 88 'paket servis
                   PaketServis()
                Case 72 'hızlı satıs
                  HızlıSatıs()
                Case 30 'otoservis
                   OTOSERVIS()
                Case 75 'medikal
                   MEDIKAL()
                Case 97 'rest borsa
                   REST_BORSA()
                Case 98 'Yediemin
                   YEDIEMIN()
                Case 90 'e smm
                   E_SMM()
                ' Package code 56 calls six routines, HızlıSatıs among them. A licence holding
                ' both 56 and 72 therefore runs HızlıSatıs twice, and the grid lists codes 800 to
                ' 841 twice.
                Case 56 ' stok-cari fatura kasa (paket) yıllık
                    STOK()
                    Cari()
                   Fatura()
                    Kasa()
                   HızlıSatıs()
                   KobiYonetimi()
                Case 18 ' gelen fatura
                    GELENFATURA()
                Case 32 'seri lot
                   SERILOT()
                Case 61 'okc
                   OKC()
            End Select
        Next
        ' Sorts on the Kod cells, which hold strings, so the order is text descending: "841" comes
        ' before "800", and "1" and "0" fall below both.
        DataGridYetkiler.Sort(DataGridYetkiler.Columns("Kod"), System.ComponentModel.ListSortDirection.Descending)
    End Sub

    ''' <summary>
    ''' Hands the current TextBox1 and TextBox2 text to the Form12 default instance, puts it under
    ''' the same MDI parent as this form and shows it. The values are copied before Show, so they
    ''' are in place when Form12 appears.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Form12.MdiParent = Me.MdiParent
        Form12.TextBox1.Text = TextBox1.Text
        Form12.TextBox2.Text = TextBox2.Text
        Form12.Show()
    End Sub

End Class
