''' <summary>
''' Pick lists: the account list (FrmCariListe) writing into invoices and vouchers,
''' the cash box list (FrmKasalar) with its cash box card, and the account voucher list's save
''' showing in the account statement (FrmCariHesapHareketleri).
''' </summary>
Public Class PickListTests

    ''' <summary>
    ''' Returns the project's default-instance form collection; each F.FrmX call gives back the same
    ''' form until it is disposed or set to Nothing, so what one helper sets on a form is what the
    ''' next step reads.
    ''' </summary>
    Private Shared Function F() As CALDEMEX.My.MyProject.MyForms
        Return CALDEMEX.My.MyProject.Forms
    End Function

    Private Shared Sub Hesap(kod As String, adi As String, Optional kilit As String = "Pasif")
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, TIG_Kodu, Kilit, Fiyat_Turu, Ad, Soyad, TC_Kimlik_No, Vergi_Kimlik_No, Sirket_Kodu) VALUES (@p0, @p1, 'Alıcı', 'TIG1', @p2, '1-1.Fiyat', 'Ali', 'Veli', '', '1234567890', @p3)", kod, adi, kilit, TestDb.SirketKodu)
    End Sub

    ''' <summary>Opens the account list the way the callers do, searches and picks.</summary>
    Private Shared Sub Sec(etiket As String, aranan As String)
        ' The label in TextBox6 chooses which caller's fields receive the pick; the tests below
        ' show "Satıs Faturası" filling FrmSatisFaturasi and "Alım Faturası Sevkiyat" filling the
        ' purchase invoice's shipment fields.
        F.FrmCariListe.TextBox6.Text = etiket
        ' Temizle runs before Show so the list opens without a search or selection left over from
        ' an earlier pick on the same default instance.
        F.FrmCariListe.Temizle()
        F.FrmCariListe.Show()
        ' The search text must leave the wanted account as the row Gonder sends; each term used
        ' here, such as "ALICI" or "C001", matches one account only.
        F.FrmCariListe.TextBox1.Text = aranan
        F.FrmCariListe.Gonder()
    End Sub

    ''' <summary>
    ''' Double-clicks the cell of the grid's column holding this value as Mono runs a double-click: the
    ''' pointer over the cell, and the grid's own messages (down, up, double-click, up), then the forms work.
    ''' </summary>
    Friend Shared Sub CiftTikla(g As DataGridView, kolon As String, deger As String)
        ' Takes the first row whose cell in column kolon, read as a string, equals deger; First
        ' throws when no row matches, which fails the test before any click is sent.
        CiftTikla(g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(kolon).Value) = deger).Cells(kolon))
    End Sub

    Private Shared Sub CiftTikla(hucre As DataGridViewCell)
        Dim g = hucre.DataGridView
        ' With cutOverflow False the whole cell rectangle comes back in grid client coordinates; a
        ' cell scrolled out of view gives an empty rectangle, and the click then lands at the
        ' grid's corner.
        Dim alan = g.GetCellDisplayRectangle(hucre.ColumnIndex, hucre.RowIndex, False)
        ' The centre of the cell by integer division: a cell at X=100 with Width=50 gives x=125.
        Dim p As New Drawing.Point(alan.X + alan.Width \ 2, alan.Y + alan.Height \ 2)
        ' The real pointer is put over the cell as well, in addition to the coordinates carried in
        ' the messages.
        Cursor.Position = g.PointToScreen(p)
        ' WndProc is protected, so it is fetched from Control by reflection; invoking it on the
        ' grid still dispatches to the DataGridView override, which runs the grid's own mouse
        ' handling.
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Left button down (&H201), up (&H202), double-click (&H203), up (&H202): the order in
        ' which Windows reports a double click, the second press arriving as the double-click
        ' message.
        For Each m In {&H201, &H202, &H203, &H202}
            ' wParam is 1, left button held, for down and double-click, and 0 for up; lParam packs
            ' Y in the high 16 bits and X in the low, so the point (125, 30) is sent as 30 << 16
            ' Or 125 = 1966205.
            wndProc.Invoke(g, {Message.Create(g.Handle, m, New IntPtr(If(m = &H202, 0, 1)), New IntPtr(p.Y << 16 Or p.X))})
        Next
        ' Lets the forms finish the work the double-click started before the caller asserts on
        ' them.
        TestOrtam.Bekle(100)
    End Sub

    ''' <summary>A fresh company with the permissions and number series these jobs use.</summary>
    Private Shared Sub Baslat()
        ' Each test starts from a new company, so the counts and codes asserted below start from
        ' nothing.
        TestDb.Ac()
        ' Grants only these permission codes; the jobs below run under them.
        TestDb.Yetkiler("201", "213", "214", "215")
        ' The TL currency row at rate 1 for the forms that read currency.
        TestDb.Deger("INSERT INTO TBLDOVKUR (Sembol, Para_Adi, Tur_1, Sirket_Kodu) VALUES ('TL', 'TURK LIRASI', 1, @p0)", TestDb.SirketKodu)
        ' New cash boxes draw their codes from the "KASA KODU" series with prefix K, which the
        ' cash box test expects as K1-001 and K1-002.
        TestDb.NoSerisi("KASA KODU", "K")
        TestDb.NoSerisi("KASA ISLEM NO", "KI")
        TestDb.NoSerisi("CARI FIS NO", "CF")
        TestDb.NoSerisi("ISLEM NO", "I")
        ' Both accounts get type 'Alıcı' from Hesap; only their codes and names differ, and the
        ' search terms "ALICI" and "SATICI" each find one of them.
        Hesap("C001", "ALICI TICARET")
        Hesap("C002", "SATICI SANAYI")
    End Sub

    <Fact>
    Public Sub Hesap_satis_faturasina_secilir()
        Baslat()
        ' A pick labelled for the sales invoice writes code, name and the account's TIG_Kodu into
        ' that invoice.
        Sec("Satıs Faturası", "ALICI")
        Assert.Equal("C001", F.FrmSatisFaturasi.txtcarikod.Text)
        Assert.Equal("ALICI TICARET", F.FrmSatisFaturasi.txtcariadi.Text)
        Assert.Equal("TIG1", F.FrmSatisFaturasi.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub Hesap_alim_faturasina_ve_sevkiyatina_secilir()
        Baslat()
        ' Two picks into the same purchase invoice: the first fills the account fields, the
        ' second, labelled for the shipment, fills TextBox27 and TextBox28 and leaves the first
        ' pick in place.
        Sec("Alım Faturası", "SATICI")
        ' Searching by "C001" finds an account by its code, not only by its name.
        Sec("Alım Faturası Sevkiyat", "C001")
        Assert.Equal("C002", F.FrmAlimFaturasi.txtcarikod.Text)
        Assert.Equal("SATICI SANAYI", F.FrmAlimFaturasi.txtcariadi.Text)
        Assert.Equal("C001", F.FrmAlimFaturasi.TextBox27.Text)
        Assert.Equal("ALICI TICARET", F.FrmAlimFaturasi.TextBox28.Text)
    End Sub

    <Fact>
    Public Sub Kilitli_hesap_faturanin_kontrolunde_geri_alinir()
        Baslat()
        ' C003 is added with Kilit "Etkin", which the invoice's check refuses.
        Hesap("C003", "KILITLI LTD", "Etkin")
        Sec("Alım Faturası", "KILITLI")
        ' The refused pick leaves the code field empty, and the refusal message is the only trace
        ' of it.
        Assert.Equal("", F.FrmAlimFaturasi.txtcarikod.Text)
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
    End Sub

    <Fact>
    Public Sub Hesap_hizli_islem_fisine_secilir_ve_kaydedilir()
        Baslat()
        Dim fis = F.FrmHizliIslemFisi
        fis.Show()
        fis.TxtIslemNo.Text = "HIF-1"
        ' The quick voucher's grid is filled by hand: a new row, its type, currency and amount,
        ' before the account is picked.
        Dim g = fis.DataGridListe
        Dim satir = g.Rows.Add()
        g.Item("Fis_Turu", satir).Value = "NAKIT TAHSILAT"
        g.Item("Doviz_Turu", satir).Value = "TL"
        g.Item("Tutar", satir).Value = 150
        ' Making the Cari_Kodu cell current opens an account list by itself, labelled "Hızlı Islem
        ' Fisi", without Sec.
        g.CurrentCell = g.Item("Cari_Kodu", satir)
        ' The list opened by the grid is taken as the latest FrmCariListe in
        ' Application.OpenForms, since it is not looked up through F.
        Dim liste = Application.OpenForms.OfType(Of CALDEMEX.FrmCariListe)().Last()
        Assert.Equal("Hızlı Islem Fisi", liste.TextBox6.Text)
        liste.TextBox1.Text = "ALICI"
        liste.Gonder()
        ' Gonder writes the picked code into the row's Cari_Kodu cell.
        Assert.Equal("C001", g.Item("Cari_Kodu", satir).Value)
        fis.BtnKaydet.PerformClick()
        ' The saved cash row carries the account's name taken from the pick; F=0 selects rows not
        ' marked cancelled, the flag the cancellation test sets to 1.
        Assert.Equal("ALICI TICARET", TestDb.Deger("SELECT Cari_Adi FROM TBLNAKIT WHERE IslemNo='HIF-1' AND Cari_Kodu='C001' AND F=0"))
    End Sub

    <Fact>
    Public Sub Kasalardan_yapilan_kasa_kasa_fisine_secilir()
        Baslat()
        Dim kasalar = F.FrmKasalar
        kasalar.Show()
        ' BtnYeni opens the cash box card with the next code already in TextBox1, which is read
        ' before Button1 saves it.
        kasalar.BtnYeni.PerformClick()
        Dim kodA = F.FrmKasaKarti.TextBox1.Text
        F.FrmKasaKarti.TextBox2.Text = "MERKEZ KASA"
        F.FrmKasaKarti.Button1.PerformClick()
        kasalar.BtnYeni.PerformClick()
        Dim kodB = F.FrmKasaKarti.TextBox1.Text
        F.FrmKasaKarti.TextBox2.Text = "SUBE KASA"
        F.FrmKasaKarti.Button1.PerformClick()
        ' The second box takes the next box code, not one from the cash transaction series.
        Assert.Equal("K1-001", kodA)
        Assert.Equal("K1-002", kodB)
        Assert.Equal("SUBE KASA", TestDb.Deger("SELECT Kasa_Adi FROM TBLKASA WHERE Kasa_Kodu=@p0", kodB))
        ' The list shows both new boxes after the saves, without a manual reload.
        Assert.Equal(2, kasalar.DataGridView1.RowCount)

        Dim fis = F.FrmKasaFisi
        ' The form's caption is set before Show; the voucher is a transfer between boxes.
        fis.Text = "Virman (Borc)"
        fis.txtIslemNo.Text = "KF-1"
        fis.txtkaynakkasakodu.Text = kodA
        fis.txtkaynakkasaadi.Text = "MERKEZ KASA"
        fis.txttutar.Text = "100"
        fis.Show()
        ' Button1 brings up the cash box list for the target box.
        fis.Button1.PerformClick()
        ' Row 1 of the list is the second box, SUBE KASA; Gonder then writes its code as the
        ' target.
        kasalar.DataGridView1.CurrentCell = kasalar.DataGridView1.Item("Kasa_Adi", 1)
        kasalar.Gonder()
        Assert.Equal(kodB, fis.txthedefkasakodu.Text)
        fis.BtnKaydet.PerformClick()
        ' The 100 transferred appears as Borc on the target box's live row.
        Assert.Equal(100D, CDec(TestDb.Deger("SELECT Borc FROM TBLKASAISL WHERE Islem_No='KF-1' AND Kasa_Kodu=@p0 AND F=0", kodB)))
    End Sub

    <Fact>
    Public Sub Fis_listesinden_kaydedilen_cari_fis_ekstrede_gorunur()
        Baslat()
        F.FrmCariHesaplar.Show()
        ' The voucher list is opened from the account list's button, then a new "BORC DEKONTU"
        ' voucher from its menu.
        F.FrmCariHesaplar.BtnFisler.PerformClick()
        Dim liste = F.FrmCariHesapFisleri
        liste.ComboBox1.Text = "BORC DEKONTU"
        liste.EkleToolStripMenuItem.PerformClick()
        Dim fis = F.FrmCariHesapFisi
        Assert.True(fis.Visible)
        Dim g = fis.DataGridView3
        ' The first row's Cari_Kodu cell is made current so the pick labelled "Cari Hesap Fisleri"
        ' writes into it.
        g.CurrentCell = g.Item("Cari_Kodu", 0)
        Sec("Cari Hesap Fisleri", "SATICI")
        g.Item("Borc", 0).Value = 250
        fis.Button1.PerformClick()

        ' Yenile reloads the account list so the saved voucher shows in the balance; row 1 is
        ' C002.
        F.FrmCariHesaplar.Yenile()
        F.FrmCariHesaplar.DataGridView1.CurrentCell = F.FrmCariHesaplar.DataGridView1.Item("Cari_Kod", 1)
        Assert.Equal(250D, CDec(F.FrmCariHesaplar.DataGridView1.Item("Bakiye", 1).Value))
        ' The statement opens for the current row's account, C002, with the one movement of 250.
        F.FrmCariHesaplar.BtnEkstre.PerformClick()
        Dim ekstre = F.FrmCariHesapHareketleri
        Assert.Equal("C002", ekstre.TxtCariKodu.Text)
        Assert.Equal(1, ekstre.DataGridView1.RowCount)
        Assert.Equal(250D, CDec(ekstre.DataGridView1.Item("Borc_Bakiye", 0).Value))
        Assert.Contains("250", ekstre.Label3.Text)
    End Sub

    ''' <summary>
    ''' A double-click, as Mono runs it, picks the customer into a sales and a purchase invoice and, from a
    ''' double-click on the line's stock code, the product from the stock list; each invoice saves its stock row.
    ''' </summary>
    <Fact>
    Public Sub Cift_tiklamayla_secilen_cari_ve_urun_faturaya_yazilir_ve_stoguyla_kaydedilir()
        ' The number series and permissions this job needs come from the sales tests' setup; the
        ' purchase invoice series is added next.
        SalesTests.Hazirla("315", "316")
        TestDb.NoSerisi("ALIM FATURA NO", "A", 0)
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1")
        ' Empty barcodes, an 18 % VAT rate and a price of 20 on every stock row.
        TestDb.Deger("UPDATE TBLSTOK SET Barkod='', Kdv_Oran1=18, Satis_Fiyati1=20")
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Sirket_Kodu) VALUES ('D1', 'MERKEZ DEPO', @p0)", TestDb.SirketKodu)
        ' An opening movement of 7 ST2 in warehouse D1, so the stock list has ST2 to show.
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, Birim, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, F, Sirket_Kodu) VALUES ('ST2', 'URUN ST2', @p0, 'Acılıs', 'ADET', 7, 0, 'D1', 'MERKEZ DEPO', 0, @p1)", Now, TestDb.SirketKodu)
        Dim liste = SalesTests.ListeAc()
        ' The same steps run for a sales and then a purchase invoice; each is added from the list
        ' with its type chosen in ComboBox1.
        For Each tur In {"[02] SATIS FATURASI", "[01] ALIM FATURASI"}
            liste.ComboBox1.Text = tur
            liste.EkleToolStripMenuItem1.PerformClick()
            Dim fat As Form = If(tur.Contains("SATIS"), CType(F.FrmSatisFaturasi, Form), F.FrmAlimFaturasi)
            ' The transaction number is read before saving, to find this invoice's stock rows
            ' afterwards.
            Dim islemNo = fat.Controls.Find("TxtIslemNo", True)(0).Text
            ' Button1 opens the account list, where M001 is then double-clicked.
            CType(fat.Controls.Find("Button1", True)(0), Button).PerformClick()
            CiftTikla(F.FrmCariListe.DataGridView1, "Cari_Kod", "M001")
            Assert.Equal("M001", fat.Controls.Find("txtcarikod", True)(0).Text)
            Dim g = CType(fat.Controls.Find("DataGridKalemler", True)(0), DataGridView)
            ' When row 0 is only the grid's placeholder for new rows, a real row is inserted so
            ' its cells can take values.
            If g.Rows(0).IsNewRow Then g.Rows.Insert(0, 1)
            g.Item("Tur", 0).Value = "Malzeme"
            ' A double-click on the line's stock code cell opens the stock list; the second
            ' double-click picks ST2 from it.
            CiftTikla(g.Item("Stok_Kodu", 0))
            CiftTikla(F.FrmStokListesi.DataGridStoklar, "Stok_Kodu", "ST2")
            g.CurrentCell = g.Item("Miktar", 0)
            ' The quantity is typed through the editing control between BeginEdit and EndEdit, so
            ' the grid's edit events run as for a user.
            g.BeginEdit(True)
            g.EditingControl.Text = "2"
            g.EndEdit()
            CType(fat.Controls.Find("SfBtnKaydet", True)(0), Button).PerformClick()
            ' Adding in and out quantities covers both invoices with one query: the sale writes 2
            ' out and the purchase 2 in, each summing to 2.
            Assert.Equal(2.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari + Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND Stok_Kodu='ST2' AND F=0", islemNo)))
        Next
    End Sub

End Class
