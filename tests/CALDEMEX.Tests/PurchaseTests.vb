''' <summary>
''' The purchase side: the invoice list FrmFaturalar opened from MDIAna and the purchase
''' invoice, received return invoice and received service invoice it opens; the purchase and
''' received-return waybills listed in FrmIrsaliyeler, and a waybill made into a purchase invoice.
''' Each document is entered for a supplier picked from FrmCariListe with two lines picked from
''' the stock list, saved with the form's own button, then listed and reopened from the database.
''' </summary>
Public Class PurchaseTests

    ''' <summary>
    ''' Gives the tests the project's default form instances, the same ones the application's own
    ''' code opens. A default instance that has been closed is replaced by a new one on its next
    ''' access, so after a Close the tests read the form again through F.
    ''' </summary>
    Private Shared ReadOnly Property F As CALDEMEX.My.MyProject.MyForms
        Get
            Return CALDEMEX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A fresh database with a supplier, two stocks, the number series and these rights; the main window.</summary>
    Private Shared Function AnaPencere(ParamArray kodlar() As String) As MDIAna
        ' Each test starts from a fresh database and a new main window; main windows left by an
        ' earlier test are closed first.
        TestDb.AnaPencereleriKapat()
        TestDb.Ac()
        ' The rights codes are passed through exactly as each test gives them. Tests that reach
        ' waybills, saving or conversion pass more codes.
        TestDb.Yetkiler(kodlar)
        ' The purchase invoice number series and the transaction number series are prepared. In
        ' the first test below, each opened document takes its numbers from these.
        TestDb.Sayaclar("ALIM FATURA NO", "ISLEM NO")
        ' Supplier S001 is unlocked ('Pasif'). The lock tests switch it to 'Etkin', and one test
        ' clears its Cari_Tipi.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, TIG_Kodu, Kilit, Fiyat_Turu, TC_Kimlik_No, Vergi_Kimlik_No, Sirket_Kodu) VALUES ('S001', 'TEDARIKCI A.S.', 'Satıcı', 'T1', 'Pasif', '1-1.Fiyat', '', '1111111111', @p0)", TestDb.SirketKodu)
        ' invoice and waybill lines post stock movements, waybills post to the account (the company's settings)
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1, IrsKalemleriDahil=1, Ch_Irs_Degeri=1")
        ' the line columns the user shows (saved by the documents' column panel)
        TestDb.Deger("UPDATE TBLKLLNC SET FaturaAlanlari=@p0, IrsaliyeAlanlari=@p0", "Tur,Stok_Kodu,Stok_Adi,Miktar,Birim,Birim_Fiyat2,Kdv,Tutar")
        ' purchase prices are entered with VAT included (the company's VAT setting)
        TestDb.Deger("INSERT INTO TBLKDVPRM (AL_Kdv_D_H, ST_Kdv_D_H, Sirket_Kodu) VALUES ('Dahil', 'Dahil', @p0)", TestDb.SirketKodu)
        ' the documents open on the company's currencies and warehouses
        TestDb.Deger("INSERT INTO TBLDOVKUR (Sembol, Sirket_Kodu) VALUES ('TL', @p0)", TestDb.SirketKodu)
        ' The warehouse is D1 with the name ANA DEPO. The tests pick it by setting sbtdepoadi to
        ' "D1-ANA DEPO".
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Sirket_Kodu) VALUES ('D1', 'ANA DEPO', @p0)", TestDb.SirketKodu)
        ' The cash box K1 is the one the received return invoice is paid from when CBoxKasa
        ' selects it.
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Sirket_Kodu) VALUES ('K1', 'MERKEZ KASA', @p0)", TestDb.SirketKodu)
        ' The service HZ1 (NAKLIYE, 20 % VAT) is the only service row written here. The service
        ' invoice test picks the first row of the service list.
        TestDb.Deger("INSERT INTO TBLHZMT (Hizmet_Kodu, Hizmet_Adi, Birim, Kdv_Orani, Aciklama, F, Sirket_Kodu) VALUES ('HZ1', 'NAKLIYE', 'ADET', 20, '', 0, @p0)", TestDb.SirketKodu)
        ' Both stocks share the same card: purchase price 10, sale prices 15 and 20 % VAT. The
        ' expected totals below are built from these figures.
        For Each s In {"ST1", "ST2"}
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_adi, Barkod, Fiyat_Birimi, Birim1, Birim2, Birim3, Alis_Fiyati1, Satis_Fiyati1, Satis_Fiyati2, Satis_Fiyati3, Satis_Fiyati4, Kdv_Oran1, Sirket_Kodu) VALUES (@p0, @p1, '', 'ADET', 'ADET', '', '', 10, 15, 15, 15, 15, 20, @p2)", s, "URUN " & s, TestDb.SirketKodu)
            ' the stock list shows stocks with movements: an empty opening one, as the stock card writes
            TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, IslemNo, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, Sirket_Kodu, F) VALUES (@p0, @p1, @p2, 'Acılıs', 'ACILIS', 0, 0, '', '', @p3, 0)", s, "URUN " & s, Today.AddYears(-1), TestDb.SirketKodu)
        Next
        ' The main window is created only after all rows are written, so anything it or its forms
        ' read when they load already finds them.
        Dim ana As New MDIAna
        ana.Show()
        TestOrtam.Basla()
        Return ana
    End Function

    ''' <summary>
    ''' Reads a count or sum back as a Double so it compares directly with literals such as 2.0. A
    ''' Nothing result reads as 0.
    ''' </summary>
    Private Shared Function Sayi(sql As String, ParamArray degerler() As Object) As Double
        Return CDbl(If(TestDb.Deger(sql, degerler), 0))
    End Function

    ''' <summary>Picks supplier S001 in the account list that the form's supplier button opened.</summary>
    Private Shared Sub CariSec(dugme As Button)
        ' The button opens FrmCariListe. Typing the code and calling Gonder sends the supplier
        ' back to the form that opened the list.
        dugme.PerformClick()
        F.FrmCariListe.TextBox1.Text = "S001"
        F.FrmCariListe.Gonder()
    End Sub

    ''' <summary>
    ''' Enters two lines (ST1 x 2, ST2 x 3) as a pick from the stock list does (FrmStokListesi.Gonder:
    ''' the warehouse (set by the caller), the code into the current line, then the form's StokKoduAra; the list itself
    ''' fails to load under Mono until its column case is mended), then types the quantity.
    ''' </summary>
    Private Shared Sub Kalemler(g As DataGridView, stokKoduAra As Action)
        ' With i = 0 the line is ST1 with quantity 2; with i = 1 it is ST2 with quantity 3. That
        ' is 5 units in all, which the stock and account sums below rely on.
        For i = 0 To 1
            ' A line is inserted when row i is missing or is only the grid's new-row placeholder.
            ' This way the real lines always sit above the placeholder.
            If g.Rows.Count <= i OrElse g.Rows(i).IsNewRow Then g.Rows.Insert(i, 1)
            ' The current cell is moved to row i before the code is written, because the stock
            ' lookup works on the current line.
            g.CurrentCell = g.Item("Miktar", i)
            g.Item("Stok_Kodu", i).Value = "ST" & (i + 1)
            stokKoduAra()
            ' The quantity is typed through the editing control rather than set through Value, so
            ' the form's end-of-edit handling runs as it does for a user.
            g.BeginEdit(True)
            g.EditingControl.Text = CStr(i + 2)
            g.EndEdit()
        Next
    End Sub

    <Fact>
    Public Sub Fatura_listesi_MDIAnadan_acilir_ve_her_alis_turunu_acar()
        ' The document forms' own content is not saved in this test, so only the codes for the
        ' list and adding are given.
        Dim ana = AnaPencere("314", "315")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        Assert.True(liste.Visible)
        Assert.Same(ana, liste.MdiParent)
        ' Forms already open are recorded here, so that only the forms opened by the loop are
        ' counted afterwards.
        Dim onceki = Application.OpenForms.Cast(Of Form)().ToList()
        ' the purchase-side types: [01] [03] [04] [05] [08] [13]
        Dim turler = liste.ComboBox1.Items.Cast(Of String)().Where(Function(t) t.Contains(" ALIM ") OrElse t.Contains(" ALINAN ")).ToList()
        ' The list's types are filtered by the words " ALIM " and " ALINAN ". Exactly six of the
        ' combo's entries must match.
        Assert.Equal(6, turler.Count)
        For Each tur In turler
            liste.ComboBox1.Text = tur
            liste.EkleToolStripMenuItem1.PerformClick()
        Next
        ' each type opens its own document form in the main window
        Dim acilanlar = Application.OpenForms.Cast(Of Form)().Except(onceki).Where(Function(x) x.MdiParent Is ana).Select(Function(x) x.Name).Distinct()
        ' Forms are counted by distinct Name and only if parented to the main window. Two types
        ' opening the same form would give fewer than six.
        Assert.Equal(6, acilanlar.Count())
        ' the purchase types take the next numbers of the purchase series and their own transaction numbers
        Dim nolar = {F.FrmAlimFaturasi.txtfaturano.Text, F.FrmAlinanIadeFaturasi.txtfaturano.Text, F.FrmAlinanHizmetFaturasi.TxtFaturaNo.Text}
        ' Blank numbers are dropped before counting, so each of the three forms must have a
        ' non-empty invoice number different from the others.
        Assert.Equal(3, nolar.Where(Function(n) n <> "").Distinct().Count())
        Assert.Equal(3, {F.FrmAlimFaturasi.TxtIslemNo.Text, F.FrmAlinanIadeFaturasi.TxtIslemNo.Text, F.FrmAlinanHizmetFaturasi.TxtIslemNo.Text}.Distinct().Count())
    End Sub

    <Fact>
    Public Sub Alim_faturasi_iki_kalemle_kaydedilir_listelenir_ve_yeniden_acilir()
        Dim ana = AnaPencere("314", "315", "316")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        liste.ComboBox1.Text = "[01] ALIM FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlimFaturasi
        ' The transaction number is read before saving. Every later query finds this document's
        ' rows by it.
        Dim islemNo = fat.TxtIslemNo.Text
        Dim faturaNo = fat.txtfaturano.Text
        CariSec(fat.Button1)
        ' The supplier's name is filled from TBLCARI by the pick.
        Assert.Equal("TEDARIKCI A.S.", fat.txtcariadi.Text)
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridKalemler, AddressOf fat.StokKoduAra)
        fat.SfBtnKaydet.PerformClick()

        ' F=0 selects live rows. A re-saved invoice keeps its earlier header with F=1, as the
        ' re-save test further down shows.
        Assert.Equal(faturaNo, TestDb.Deger("SELECT Fatura_No FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='01' AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        ' 60 over 5 units is 12 each, which matches the card's purchase price 10 raised by its 20
        ' % VAT.
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))

        fat.Close()
        ' The list's first tab is selected before Yenile so that DataGridAlimFaturalari is the
        ' grid refreshed and read.
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        Assert.Equal(1, liste.DataGridAlimFaturalari.Rows.Count)
        ' Setting the current cell chooses the row that the inspect item opens.
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        ' The form closed above is replaced by the one the inspect item opened, so it is read
        ' again through F.
        fat = F.FrmAlimFaturasi
        Assert.Equal(faturaNo, fat.txtfaturano.Text)
        Assert.Equal("S001", fat.txtcarikod.Text)
        ' The reopened form must carry the lines back in their saved order, with ST2 as the second
        ' line.
        Assert.Equal("ST2", fat.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        fat.DataGridKalemler.Item("Kdv", 1).Value = ""
        ' Any exception counts. What matters is that afterwards the database still holds exactly
        ' one header and two lines.
        Assert.ThrowsAny(Of Exception)(Sub() fat.SfBtnKaydet.PerformClick())
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Alinan_vade_farki_faturasi_her_satiri_kaydeder()
        Dim ana = AnaPencere("314", "315", "316")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        liste.ComboBox1.Text = "[08] ALINAN VADE FARKI FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlinanVadeFarkiFaturasi
        Dim islemNo = fat.TxtIslemNo.Text
        CariSec(fat.Button1)
        Dim g = fat.DataGridkalemler
        For i = 0 To 1
            ' Rows are inserted directly with no stock code. These are term-difference lines, not
            ' stock lines.
            g.Rows.Insert(i, 1)
            g.Item("Tur", i).Value = "Vade Farkı"
            g.Item("Tutar", i).Value = CStr(40 + 20 * i)
            g.Item("Kdv", i).Value = "20"
            ' A Vergi_Orani of 0 keeps extra tax out of the totals asserted below.
            g.Item("Vergi_Orani", i).Value = "0"
        Next
        ' The cells were set through Value rather than through an edit, so the line totals are
        ' recomputed by this explicit call before saving.
        fat.Satirtoplamial()
        ' On this form the save is Button9.
        fat.Button9.PerformClick()
        ' lines of 40 and 60 at 20 % VAT: the header's net is 120, the lines hold both
        Assert.Equal(120.0, Sayi("SELECT Net_Tutar FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='08' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(100.0, Sayi("SELECT SUM(Tutar) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(20.0, Sayi("SELECT SUM(Kdv_Tutari) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        ' reopened from the list, a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        ' Only one purchase-side invoice exists, so row 0 is the one just saved.
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        fat = F.FrmAlinanVadeFarkiFaturasi
        fat.DataGridkalemler.Item("Kdv", 1).Value = ""
        ' The failed re-save must leave the header count at 1 and the line count at 2, the same as
        ' after the first save.
        Assert.ThrowsAny(Of Exception)(Sub() fat.Button9.PerformClick())
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Alinan_fiyat_farki_faturasi_kalemleriyle_kaydedilir()
        Dim ana = AnaPencere("314", "315")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        F.FrmFaturalar.ComboBox1.Text = "[13] ALINAN FIYAT FARKI FATURASI"
        F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlinanFiyatFarkiFaturasi
        Dim islemNo = fat.TxtIslemNo.Text
        CariSec(fat.Button1)
        ' The warehouse is set before the lines are entered, because the stock lookup uses it for
        ' each line.
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridkalemler, AddressOf fat.StokKoduAra)
        fat.BtnKaydet.PerformClick()
        ' Only counts are asserted for the price difference invoice, not amounts or stock
        ' movements.
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Barkod_okutulan_urun_alis_belgelerine_kalem_olarak_eklenir()
        Dim ana = AnaPencere("311", "314", "315")
        ' Only ST1 gets a barcode. The scan must therefore resolve to ST1 on every document.
        TestDb.Deger("UPDATE TBLSTOK SET Barkod='8690001', Stok_Turu='Ticari Mal' WHERE Stok_Kodu='ST1'")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        ' Each of these types opens its own form from the list. The forms stay open, and the loop
        ' below uses them.
        For Each tur In {"[01] ALIM FATURASI", "[03] ALINAN IADE FATURASI", "[05] ALINAN PROFORMA FATURA", "[13] ALINAN FIYAT FARKI FATURASI"}
            F.FrmFaturalar.ComboBox1.Text = tur
            F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        Next
        ' Both waybill types are added from the same list instance. IrsaliyeListesi reuses the
        ' default FrmIrsaliyeler each time.
        IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        IrsaliyeListesi(ana, "[22] ALINAN IADE IRSALIYESI")
        ' Each entry pairs a document form with its barcode box and its line grid.
        Dim belgeler As New List(Of Tuple(Of Form, TextBox, DataGridView)) From {
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FrmAlimFaturasi, F.FrmAlimFaturasi.TextBox62, F.FrmAlimFaturasi.DataGridKalemler),
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FrmAlinanIadeFaturasi, F.FrmAlinanIadeFaturasi.TextBox62, F.FrmAlinanIadeFaturasi.DataGridKalemler),
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FormAlinanProformaFatura, F.FormAlinanProformaFatura.TextBox62, F.FormAlinanProformaFatura.DataGridKalemler),
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FrmAlinanFiyatFarkiFaturasi, F.FrmAlinanFiyatFarkiFaturasi.TextBox62, F.FrmAlinanFiyatFarkiFaturasi.DataGridkalemler),
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FrmAlimIrsaliyesi, F.FrmAlimIrsaliyesi.TextBox62, F.FrmAlimIrsaliyesi.DataGridKalemler),
            Tuple.Create(Of Form, TextBox, DataGridView)(F.FrmAlinanIadeIrsaliyesi, F.FrmAlinanIadeIrsaliyesi.TextBox62, F.FrmAlinanIadeIrsaliyesi.DataGridKalemler)}
        For Each b In belgeler
            ' the barcode box takes the scanned code; the scanner ends it with Enter
            b.Item2.Text = "8690001"
            ' The key handler is private, so it is found by reflection on the form's runtime type
            ' and called with an Enter key, as the scanner ends a code.
            b.Item1.GetType().GetMethod("TextBox62_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b.Item1, {b.Item2, New KeyEventArgs(Keys.Enter)})
            ' The scanned stock must land in the first line, with its card name filled in beside
            ' the code.
            Assert.Equal("ST1", b.Item3.Item("Stok_Kodu", 0).Value)
            Assert.Equal("URUN ST1", b.Item3.Item("Stok_Adi", 0).Value)
        Next
    End Sub

    <Fact>
    Public Sub Birimi_degisip_fiyat_birimine_donen_satir_kartin_fiyatini_alir()
        Dim ana = AnaPencere("311", "314", "315")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        F.FrmFaturalar.ComboBox1.Text = "[03] ALINAN IADE FATURASI"
        F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        IrsaliyeListesi(ana, "[22] ALINAN IADE IRSALIYESI")
        SalesTests.Birim_gidip_doner(F.FrmAlinanIadeFaturasi.DataGridKalemler, AddressOf F.FrmAlinanIadeFaturasi.BirimHesapla)
        ' The last argument compares to two decimal places.
        Assert.Equal(60.0, CDbl(F.FrmAlinanIadeFaturasi.DataGridKalemler.Item("Birim_Fiyat", 0).Value), 2)
        ' the return invoice counts the points per KOLI again: 12 x 2
        Assert.Equal(24.0, CDbl(F.FrmAlinanIadeFaturasi.DataGridKalemler.Item("Puan", 0).Value), 2)
        SalesTests.Birim_gidip_doner(F.FrmAlimIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlimIrsaliyesi.BirimHesapla)
        Assert.Equal(60.0, CDbl(F.FrmAlimIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", 0).Value), 2)
        SalesTests.Birim_gidip_doner(F.FrmAlinanIadeIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlinanIadeIrsaliyesi.BirimHesapla)
        Assert.Equal(60.0, CDbl(F.FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Birim_Fiyat", 0).Value), 2)
        SalesTests.Boyu_silinen_birime_gecer(F.FrmAlinanIadeFaturasi.DataGridKalemler, AddressOf F.FrmAlinanIadeFaturasi.BirimHesapla)
        SalesTests.Boyu_silinen_birime_gecer(F.FrmAlimIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlimIrsaliyesi.BirimHesapla)
        SalesTests.Boyu_silinen_birime_gecer(F.FrmAlinanIadeIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlinanIadeIrsaliyesi.BirimHesapla)
    End Sub

    ''' <summary>The waybill list in the main window (as FrmSatisFaturasi opens it), adding a waybill of this type.</summary>
    Private Shared Function IrsaliyeListesi(ana As MDIAna, tur As String) As FrmIrsaliyeler
        ' The default FrmIrsaliyeler is reused on every call. It is parented to the main window
        ' before Show, so it opens inside it.
        Dim liste = F.FrmIrsaliyeler
        liste.MdiParent = ana
        liste.Show()
        liste.ComboBox1.Text = tur
        ' The combo text chooses which waybill form the add item opens.
        liste.EkleMenuItem.PerformClick()
        Return liste
    End Function

    <Fact>
    Public Sub Alinan_iade_faturasi_kasadan_kaydedilir_listelenir_ve_yeniden_acilir()
        Dim ana = AnaPencere("314", "315", "316")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        liste.ComboBox1.Text = "[03] ALINAN IADE FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlinanIadeFaturasi
        Dim islemNo = fat.TxtIslemNo.Text
        CariSec(fat.Button1)
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridKalemler, AddressOf fat.StokKoduAra)
        ' Selecting K1 makes the return a cash one. The cash box movement and the account's debit
        ' are asserted below.
        fat.CBoxKasa.SelectedValue = "K1"
        fat.SfBtnKaydet.PerformClick()

        Assert.Equal("03", TestDb.Deger("SELECT Fatura_Turu FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        ' the returned goods come back in; the supplier is credited and paid from the cash box
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The account gets both a credit and a debit of 60 (5 units at 12). The debit matches the
        ' cash box's 60, leaving the supplier square for this document.
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))
        Assert.Equal(60.0, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))
        ' The cash box table names its column Islem_No, unlike IslemNo in the other tables.
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak) FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K1' AND F=0", islemNo))

        fat.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        ' The reopened form is read through F, because the one closed above has been replaced.
        Assert.Equal("S001", F.FrmAlinanIadeFaturasi.txtcarikod.Text)
        Assert.Equal("ST1", F.FrmAlinanIadeFaturasi.DataGridKalemler.Item("Stok_Kodu", 0).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        F.FrmAlinanIadeFaturasi.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() F.FrmAlinanIadeFaturasi.SfBtnKaydet.PerformClick())
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Alinan_iade_faturasinda_listeden_secilen_ek_vergi_toplama_ve_cariye_girer()
        Dim ana = AnaPencere("314", "315", "316")
        ' Tax 0071 is written with rate 10; this rate gives the 2 asserted below.
        TestDb.Deger("INSERT INTO TBLVERGILER (Vergi_Kodu, Vergi_Aciklamasi, Vergi_Orani, Istisna_Zorunlulugu) VALUES ('0071', 'OTV 1', 10, 0)")
        ' The invoice columns are redefined to include Vergi_Kodu, so the line grid has the tax
        ' cell the pick needs.
        TestDb.Deger("UPDATE TBLKLLNC SET FaturaAlanlari=@p0", "Tur,Stok_Kodu,Stok_Adi,Miktar,Birim,Birim_Fiyat2,Kdv,Vergi_Kodu,Tutar")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        F.FrmFaturalar.ComboBox1.Text = "[03] ALINAN IADE FATURASI"
        F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlinanIadeFaturasi
        Dim islemNo = fat.TxtIslemNo.Text
        CariSec(fat.Button1)
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridKalemler, AddressOf fat.StokKoduAra)
        ' entering the first line's empty tax cell opens the tax list; its pick recalculates the totals
        fat.DataGridKalemler.CurrentCell = fat.DataGridKalemler.Item("Vergi_Kodu", 0)
        Dim vergi = F.FrmVergiListesi
        ' The first row of the tax list is picked and sent back to the line it was opened for.
        vergi.DataGridView1.CurrentCell = vergi.DataGridView1.Item("Vergi_Kodu", 0)
        vergi.Gonder()
        ' 10 % of the first line's net 20
        Assert.Equal(2.0, CDbl(fat.TxtToplamEkVergiler.Text))
        fat.SfBtnKaydet.PerformClick()
        ' The 60 for the goods plus the 2 of extra tax gives 62 on the account.
        Assert.Equal(62.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Alinan_hizmet_faturasi_hizmet_listesinden_kaydedilir_listelenir_ve_yeniden_acilir()
        Dim ana = AnaPencere("314", "315", "316")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        liste.ComboBox1.Text = "[04] ALINAN HIZMET FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlinanHizmetFaturasi
        Dim islemNo = fat.TxtIslemNo.Text
        CariSec(fat.Button1)
        Dim g = fat.DataGridKalemler
        For i = 0 To 1
            ' The same guard as in Kalemler keeps the lines above the grid's new-row placeholder.
            If g.Rows.Count <= i OrElse g.Rows(i).IsNewRow Then g.Rows.Insert(i, 1)
            ' entering an empty line's code cell opens the service list, which sends the service back
            g.CurrentCell = g.Item("Stok_Kodu", i)
            ' The service list must already be visible after only the cell change, which shows
            ' that entering the cell opened it.
            Dim hizmetler = F.FrmHizmetListesi
            Assert.True(hizmetler.Visible)
            hizmetler.DataGridView1.CurrentCell = hizmetler.DataGridView1.Item("Hizmet_Kodu", 0)
            hizmetler.Gonder()
            g.CurrentCell = g.Item("Miktar", i)
            g.BeginEdit(True)
            g.EditingControl.Text = CStr(i + 2)
            g.EndEdit()
            ' The price column is Birim_Fiyat2, the one named in the columns set up in AnaPencere.
            g.CurrentCell = g.Item("Birim_Fiyat2", i)
            g.BeginEdit(True)
            g.EditingControl.Text = "10"
            g.EndEdit()
        Next
        fat.BtnKaydet.PerformClick()

        Assert.Equal("04", TestDb.Deger("SELECT Fatura_Turu FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Cari_Kodu='S001' AND F=0", islemNo))
        ' HAVING COUNT(*)=2 returns no row unless there are exactly two lines. MIN then yields
        ' NAKLIYE only if that service is on them.
        Assert.Equal("NAKLIYE", TestDb.Deger("SELECT MIN(Stok_Adi) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0 HAVING COUNT(*)=2", islemNo))
        ' typed prices include VAT
        Assert.Equal(50.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))

        fat.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        Assert.Equal("S001", F.FrmAlinanHizmetFaturasi.txtcarikod.Text)
        ' Both lines carry HZ1, and the second is read to show the lines came back.
        Assert.Equal("HZ1", F.FrmAlinanHizmetFaturasi.DataGridKalemler.Item("Stok_Kodu", 1).Value)
    End Sub

    <Fact>
    Public Sub Alim_irsaliyesi_kaydedilir_listelenir_yeniden_acilir_ve_alim_faturasina_donusur()
        Dim ana = AnaPencere("311", "312", "313")
        Dim liste = IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        Dim irs = F.FrmAlimIrsaliyesi
        Assert.True(irs.Visible)
        Dim islemNo = irs.TxtIslemNo.Text
        ' The waybill number is typed in; it is not taken from a number series.
        irs.txtirsaliyeno.Text = "A-0001"
        CariSec(irs.Button1)
        irs.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(irs.DataGridKalemler, AddressOf irs.StokKoduAra)
        irs.BtnKaydet.PerformClick()

        ' The waybill type is '17'; the received return waybill below is '22'.
        Assert.Equal("A-0001", TestDb.Deger("SELECT Irsaliye_No FROM TBL_AGIRSALIYE WHERE IslemNo=@p0 AND Irsaliye_Turu='17' AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))

        irs.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        ' The waybill list is refreshed with YeniLoad, not with Yenile as the invoice list is.
        liste.YeniLoad()
        Dim satirlar = liste.DataGridAlimIrsaliyeler
        Assert.Equal(1, satirlar.Rows.Count)
        satirlar.CurrentCell = satirlar.Rows(0).Cells("Irsaliye_No")
        liste.InceleMenuItem.PerformClick()
        Assert.Equal("A-0001", F.FrmAlimIrsaliyesi.txtirsaliyeno.Text)
        Assert.Equal("ST2", F.FrmAlimIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        F.FrmAlimIrsaliyesi.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() F.FrmAlimIrsaliyesi.BtnKaydet.PerformClick())
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The reopened waybill is closed so the conversion below opens a fresh purchase invoice.
        F.FrmAlimIrsaliyesi.Close()

        ' the ticked waybill becomes a purchase invoice of its supplier and lines
        satirlar.Item("AlIrsSec", 0).Value = True
        liste.SatısFaturasıToolStripMenuItem.PerformClick()
        Dim fat = F.FrmAlimFaturasi
        Assert.Equal("S001", fat.txtcarikod.Text)
        ' TextBox32 carries the supplier's type, 'Satıcı' as written into TBLCARI.
        Assert.Equal("Satıcı", fat.TextBox32.Text)
        Assert.Equal("ST2", fat.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' A number is typed so the saved invoice can be found by Fatura_No.
        fat.txtfaturano.Text = "F-1"
        fat.SfBtnKaydet.PerformClick()
        ' The header and lines are joined on IslemNo, because the new invoice's transaction number
        ' was not captured.
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA a JOIN TBL_AGFATURA g ON g.IslemNo=a.IslemNo WHERE g.Fatura_No='F-1' AND g.Cari_Kodu='S001' AND a.F=0"))
    End Sub

    <Fact>
    Public Sub Yeniden_acilan_alim_irsaliyesi_kilitli_cariye_kaydedilmez_ve_eski_kaydi_kalir()
        Dim ana = AnaPencere("311", "312")
        Dim liste = IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        Dim irs = F.FrmAlimIrsaliyesi
        Dim islemNo = irs.TxtIslemNo.Text
        irs.txtirsaliyeno.Text = "A-0001"
        CariSec(irs.Button1)
        irs.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(irs.DataGridKalemler, AddressOf irs.StokKoduAra)
        irs.BtnKaydet.PerformClick()
        irs.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.YeniLoad()
        liste.DataGridAlimIrsaliyeler.CurrentCell = liste.DataGridAlimIrsaliyeler.Rows(0).Cells("Irsaliye_No")
        liste.InceleMenuItem.PerformClick()
        ' the supplier is locked before the reopened waybill is saved again: nothing changes
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='S001'")
        F.FrmAlimIrsaliyesi.BtnKaydet.PerformClick()
        ' Messages are matched by substring against what TestOrtam collected.
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The 5 units from the first save are still in stock, so the refused save removed nothing.
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Alinan_iade_irsaliyesi_kaydedilir_listelenir_ve_yeniden_acilir()
        Dim ana = AnaPencere("311", "312")
        Dim liste = IrsaliyeListesi(ana, "[22] ALINAN IADE IRSALIYESI")
        Dim irs = F.FrmAlinanIadeIrsaliyesi
        Assert.True(irs.Visible)
        Dim islemNo = irs.TxtIslemNo.Text
        irs.txtirsaliyeno.Text = "R-0001"
        CariSec(irs.Button1)
        irs.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(irs.DataGridKalemler, AddressOf irs.StokKoduAra)
        irs.BtnKaydet.PerformClick()

        Assert.Equal("R-0001", TestDb.Deger("SELECT Irsaliye_No FROM TBL_AGIRSALIYE WHERE IslemNo=@p0 AND Irsaliye_Turu='22' AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        ' the goods a customer returns come in, credited to the account at the sale price with VAT
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The lines are credited at the sale price, not the purchase price: 5 × (15 + 20 %) = 5 ×
        ' 18 = 90.
        Assert.Equal(90.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))

        irs.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.YeniLoad()
        liste.DataGridAlimIrsaliyeler.CurrentCell = liste.DataGridAlimIrsaliyeler.Rows(0).Cells("Irsaliye_No")
        liste.InceleMenuItem.PerformClick()
        Assert.Equal("R-0001", F.FrmAlinanIadeIrsaliyesi.txtirsaliyeno.Text)
        Assert.Equal("ST1", F.FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Stok_Kodu", 0).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        F.FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() F.FrmAlinanIadeIrsaliyesi.BtnKaydet.PerformClick())
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    ''' <summary>Picks a unit in a line's unit cell as the user does; the form reprices the line when the edit ends.</summary>
    Friend Shared Sub BirimSec(g As DataGridView, satir As Integer, birim As String)
        ' Entering the unit cell puts the grid in edit with a ComboBox editor, which the cast
        ' below requires.
        g.CurrentCell = g.Item("Birim", satir)
        g.BeginEdit(True)
        Dim liste = CType(g.EditingControl, ComboBox)
        ' An unknown unit gives -1 from FindStringExact. That clears the combo's selection instead
        ' of throwing.
        liste.SelectedIndex = liste.FindStringExact(birim)
        g.EndEdit()
    End Sub

    <Fact>
    Public Sub Alis_irsaliyelerinde_birim_yeniden_secilince_puan_bir_kez_secilmis_gibi_kalir()
        Dim ana = AnaPencere("311", "312")
        For Each b In {"ADET", "KOLI"}
            ' Both units are written so the unit combo offers ADET and KOLI.
            TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES (@p0, @p0, '', @p1)", b, TestDb.SirketKodu)
        Next
        ' a box of ST1 holds 12; each piece earns 2 points worth 0.5 each
        TestDb.Deger("UPDATE TBLSTOK SET Barkod='8690001', Stok_Turu='Ticari Mal', Birim2='KOLI', Birim2_Miktar=12, Birim_Puan=2, Puan_Degeri=0.5 WHERE Stok_Kodu='ST1'")
        IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        Dim irs = F.FrmAlimIrsaliyesi
        ' three pieces scanned: 6 points
        irs.TextBox63.Text = "3"
        irs.TextBox62.Text = "8690001"
        irs.GetType().GetMethod("TextBox62_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(irs, {irs.TextBox62, New KeyEventArgs(Keys.Enter)})
        Dim g = irs.DataGridKalemler
        ' Three pieces at 2 points each give 6.
        Assert.Equal(6.0, CDbl(g.Item("Puan", 0).Value))
        ' three boxes are 36 pieces, 72 points worth 36, however often the unit is picked
        For Each birim In {"KOLI", "ADET", "KOLI"}
            BirimSec(g, 0, birim)
            ' KOLI means 3 × 12 = 36 pieces × 2 = 72 points; ADET means 3 × 2 = 6 points. Their
            ' values at 0.5 each are 36 and 3, which is puan / 2.
            Dim puan = If(birim = "KOLI", 72.0, 6.0)
            Assert.Equal(puan, CDbl(g.Item("Puan", 0).Value))
            Assert.Equal(puan / 2, CDbl(g.Item("Puan_Degeri", 0).Value))
        Next

        ' on the received-return waybill a line with points ends with the points one pick of the box gives
        TestDb.Deger("UPDATE TBLSTOK SET Birim2='KOLI', Birim2_Miktar=12")
        IrsaliyeListesi(ana, "[22] ALINAN IADE IRSALIYESI")
        Dim iade = F.FrmAlinanIadeIrsaliyesi
        iade.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(iade.DataGridKalemler, AddressOf iade.StokKoduAra)
        g = iade.DataGridKalemler
        ' The points are set by hand to 4 before any unit pick.
        g.Item("Puan", 0).Value = 4
        BirimSec(g, 0, "KOLI")
        ' This value after one box pick is the reference. The ADET and KOLI round trip that
        ' follows must end on it again.
        Dim birKez = CDbl(g.Item("Puan", 0).Value)
        BirimSec(g, 0, "ADET")
        BirimSec(g, 0, "KOLI")
        Assert.Equal(birKez, CDbl(g.Item("Puan", 0).Value))
    End Sub

    ''' <summary>
    ''' The size is spliced into the SQL text, so "NULL" becomes a SQL NULL rather than the string
    ''' NULL.
    ''' </summary>
    <Theory, InlineData("0"), InlineData("NULL")>
    Public Sub Birim_katsayisi_sifir_olan_kalem_sonraki_kalemlerin_stok_hareketini_kesmez(boy As String)
        Dim ana = AnaPencere("311", "312", "314", "315")
        For Each b In {"ADET", "KOLI"}
            TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES (@p0, @p0, '', @p1)", b, TestDb.SirketKodu)
        Next
        ' ST1's box has no size entered on its card (0 or none at all); each document takes ST1 in boxes, then ST2
        TestDb.Deger("UPDATE TBLSTOK SET Birim2='KOLI', Birim2_Miktar=" & boy & " WHERE Stok_Kodu='ST1'")
        IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
        IrsaliyeListesi(ana, "[22] ALINAN IADE IRSALIYESI")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        F.FrmFaturalar.ComboBox1.Text = "[03] ALINAN IADE FATURASI"
        F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        ' Both waybill numbers are typed in up front, because the loop below only picks the
        ' supplier and the lines.
        F.FrmAlimIrsaliyesi.txtirsaliyeno.Text = "A-0001"
        F.FrmAlinanIadeIrsaliyesi.txtirsaliyeno.Text = "R-0001"
        F.FrmAlimIrsaliyesi.sbtdepoadi = "D1-ANA DEPO"
        F.FrmAlinanIadeIrsaliyesi.sbtdepoadi = "D1-ANA DEPO"
        F.FrmAlinanIadeFaturasi.sbtdepoadi = "D1-ANA DEPO"
        ' Each entry holds a document's transaction number box, its supplier button, its line
        ' grid, its stock lookup and its save button.
        Dim belgeler As New List(Of Tuple(Of TextBox, Button, DataGridView, Action, Button)) From {
            Tuple.Create(Of TextBox, Button, DataGridView, Action, Button)(F.FrmAlimIrsaliyesi.TxtIslemNo, F.FrmAlimIrsaliyesi.Button1, F.FrmAlimIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlimIrsaliyesi.StokKoduAra, F.FrmAlimIrsaliyesi.BtnKaydet),
            Tuple.Create(Of TextBox, Button, DataGridView, Action, Button)(F.FrmAlinanIadeIrsaliyesi.TxtIslemNo, F.FrmAlinanIadeIrsaliyesi.Button1, F.FrmAlinanIadeIrsaliyesi.DataGridKalemler, AddressOf F.FrmAlinanIadeIrsaliyesi.StokKoduAra, F.FrmAlinanIadeIrsaliyesi.BtnKaydet),
            Tuple.Create(Of TextBox, Button, DataGridView, Action, Button)(F.FrmAlinanIadeFaturasi.TxtIslemNo, F.FrmAlinanIadeFaturasi.Button1, F.FrmAlinanIadeFaturasi.DataGridKalemler, AddressOf F.FrmAlinanIadeFaturasi.StokKoduAra, F.FrmAlinanIadeFaturasi.SfBtnKaydet)}
        For Each b In belgeler
            Dim islemNo = b.Item1.Text
            CariSec(b.Item2)
            Kalemler(b.Item3, b.Item4)
            ' ST1, on the first line, is switched to KOLI, the box with no size.
            BirimSec(b.Item3, 0, "KOLI")
            ' Old messages are cleared, so the assert sees only what this save reported.
            TestOrtam.Mesajlar.Clear()
            b.Item5.PerformClick()
            ' the boxed line is refused with a message; the line after it still comes into stock
            Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Birim Bilgilerini Guncelleyiniz"))
            ' The boxed ST1 line posts no stock movement at all.
            Assert.Equal(0.0, Sayi("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo=@p0 AND Stok_Kodu='ST1' AND F=0", islemNo))
            ' ST2's 3 units still post, so the refused line did not stop the lines after it.
            Assert.Equal(3.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND Stok_Kodu='ST2' AND F=0", islemNo))
        Next
    End Sub

    ''' <summary>Opens a new purchase invoice from the list, for supplier S001 with the two lines.</summary>
    Private Shared Function YeniAlimFaturasi(ana As MDIAna) As FrmAlimFaturasi
        ana.FaturalarToolStripMenuItem1.PerformClick()
        F.FrmFaturalar.ComboBox1.Text = "[01] ALIM FATURASI"
        F.FrmFaturalar.EkleToolStripMenuItem1.PerformClick()
        Dim fat = F.FrmAlimFaturasi
        CariSec(fat.Button1)
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridKalemler, AddressOf fat.StokKoduAra)
        Return fat
    End Function

    <Fact>
    Public Sub Alim_faturasi_kilitli_cariye_kaydedilmez_ve_ayar_kapaliyken_stoga_islenmez()
        Dim ana = AnaPencere("314", "315")
        Dim fat = YeniAlimFaturasi(ana)
        Dim islemNo = fat.TxtIslemNo.Text
        ' The lock is set after the supplier was picked, so only the save sees it.
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='S001'")
        fat.SfBtnKaydet.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
        ' The refused save clears the supplier code on the form.
        Assert.Equal("", fat.txtcarikod.Text)
        ' No header exists for this transaction number, with or without the F filter.
        Assert.Equal(0.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0", islemNo))

        ' unlocked, with the company's "invoice lines to stock" setting off: account yes, stock no
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Pasif' WHERE Cari_Kod='S001'")
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=0")
        ' The supplier is picked again, because the refused save cleared it.
        CariSec(fat.Button1)
        fat.SfBtnKaydet.PerformClick()
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", islemNo))
        ' With FatKalemleriDahil off, the lines and the 60 on the account are written but no stock
        ' row is.
        Assert.Equal(0.0, Sayi("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo=@p0", islemNo))
    End Sub

    <Fact>
    Public Sub Tipi_bos_tedarikciye_alim_faturasi_cari_hesaba_islenir()
        Dim ana = AnaPencere("314", "315")
        ' A NULL type must not keep the invoice off the account; the asserted 60 is the same as
        ' for a typed supplier.
        TestDb.Deger("UPDATE TBLCARI SET Cari_Tipi=NULL WHERE Cari_Kod='S001'")
        Dim fat = YeniAlimFaturasi(ana)
        fat.SfBtnKaydet.PerformClick()
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", fat.TxtIslemNo.Text))
    End Sub

    <Fact>
    Public Sub Yeniden_acilip_kaydedilen_alim_faturasi_eski_kayitlarini_iptal_eder()
        Dim ana = AnaPencere("314", "315", "316")
        Dim fat = YeniAlimFaturasi(ana)
        Dim islemNo = fat.TxtIslemNo.Text
        fat.SfBtnKaydet.PerformClick()
        Dim liste = F.FrmFaturalar
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        fat = F.FrmAlimFaturasi
        ' the second line goes from 3 to 5 and the invoice is saved again
        Dim g = fat.DataGridKalemler
        g.CurrentCell = g.Item("Miktar", 1)
        g.BeginEdit(True)
        g.EditingControl.Text = "5"
        g.EndEdit()
        fat.SfBtnKaydet.PerformClick()

        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The earlier header is kept with F=1, while the new one is live.
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=1", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        ' The quantities are ST1 2 plus ST2 now 5, which gives 7.
        Assert.Equal(7.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        ' At 12 a unit, 7 × 12 = 84. Only the new figures are live.
        Assert.Equal(84.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", islemNo))
        liste.Yenile()
        ' The list still shows one invoice, because the copy with F=1 is not listed.
        Assert.Equal(1, liste.DataGridAlimFaturalari.Rows.Count)

        ' a locked supplier stops the next save and leaves the invoice live
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='S001'")
        ' The save is refused because the supplier is locked. The live header count stays at 1.
        F.FrmAlimFaturasi.SfBtnKaydet.PerformClick()
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBL_AGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
    End Sub

    <Fact>
    Public Sub Iki_alim_irsaliyesi_tek_faturada_ayni_kalemleri_toplar()
        Dim ana = AnaPencere("311", "313")
        ' The list is assigned inside the loop; both iterations return the same default instance.
        Dim liste As FrmIrsaliyeler = Nothing
        For Each no In {"A-1", "A-2"}
            liste = IrsaliyeListesi(ana, "[17] ALIM IRSALIYESI")
            Dim irs = F.FrmAlimIrsaliyesi
            irs.txtirsaliyeno.Text = no
            CariSec(irs.Button1)
            irs.sbtdepoadi = "D1-ANA DEPO"
            Kalemler(irs.DataGridKalemler, AddressOf irs.StokKoduAra)
            irs.BtnKaydet.PerformClick()
        Next
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.YeniLoad()
        Dim satirlar = liste.DataGridAlimIrsaliyeler
        ' Both waybills are listed as separate rows before they are ticked together.
        Assert.Equal(2, satirlar.Rows.Count)
        satirlar.Item("AlIrsSec", 0).Value = True
        satirlar.Item("AlIrsSec", 1).Value = True
        satirlar.CurrentCell = satirlar.Rows(0).Cells("Irsaliye_No")
        liste.SatısFaturasıToolStripMenuItem.PerformClick()
        Dim g = F.FrmAlimFaturasi.DataGridKalemler
        ' ToDictionary throws on a repeated stock code. The assertion therefore also proves that
        ' each stock appears on one line only.
        Dim miktarlar = Enumerable.Range(0, g.Rows.Count).Where(Function(i) Not g.Rows(i).IsNewRow).
            ToDictionary(Function(i) CStr(g.Item("Stok_Kodu", i).Value), Function(i) CDbl(g.Item("Miktar", i).Value))
        ' Each waybill holds ST1 × 2 and ST3 × 3… correction: ST2 × 3. Merged, ST1 is 2 + 2 = 4
        ' and ST2 is 3 + 3 = 6.
        Assert.Equal(New Dictionary(Of String, Double) From {{"ST1", 4}, {"ST2", 6}}, miktarlar)
    End Sub

End Class
