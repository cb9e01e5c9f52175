Imports System.Data.SqlClient

''' <summary>
''' The account card (FrmCariKart) and the quick-sale POS screen (FrmSatisEkrani), on the SQL
''' Server stand-in.
''' </summary>
Public Class PosTests

    ''' <summary>TestDb.Yetkiler on a rights grid that another test may have filled by hand (its own Kod/Onay columns).</summary>
    Private Shared Sub Yetkiler(ParamArray kodlar() As String)
        ' The rights grid is emptied of its data source and any columns added by hand before
        ' TestDb.Yetkiler fills it again.
        With CALDEMEX.My.MyProject.Forms.FrmGiris.DataGridView2 : .DataSource = Nothing : .Columns.Clear() : End With
        TestDb.Yetkiler(kodlar)
    End Sub

    ''' <summary>Raises Click on a control that has no PerformClick (the tab control).</summary>
    Private Shared Sub Tikla(c As Control)
        ' OnClick is protected, so it is called by reflection with EventArgs.Empty, raising the
        ' control's Click handlers.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A new FrmCariKart, not the default instance, so no state of an earlier card carries over.
    ''' </summary>
    Private Shared Function KartAc() As FrmCariKart
        Dim kart As New FrmCariKart
        kart.Show()
        TestOrtam.Bekle(300)
        Return kart
    End Function

    ''' <summary>
    ''' Fills the fields the card's save needs; RadioButton1 is the choice that shows "Alıcı" in
    ''' TextBox25.
    ''' </summary>
    Private Shared Sub KartDoldur(kart As FrmCariKart, adi As String)
        kart.TxtCariAdi.Text = adi
        kart.TxtVKN.Text = "1234567890"
        kart.TxtVergiDaresi.Text = "MERKEZ"
        kart.TxtAdres.Text = "ATATURK CAD. 1"
        kart.CBoxUlkeKodu.Text = "TR" : kart.CBoxUlke.Text = "TÜRKİYE"
        kart.CBoxIl.Text = "ANKARA" : kart.CBoxIlce.Text = "CANKAYA"
        kart.TxtTelefon1.Text = "03121234567"
        kart.RadioButton1.Checked = True
    End Sub

    <Fact>
    Public Sub Cari_kart_olusturulur_duzeltilir_kopyalanir_silinir_ve_hareketleri_gosterir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("201", "202", "203", "204", "205")
        ' A fresh "CARI KOD" counter, so the first new card gets CK1.00001.
        TestDb.Sayaclar("CARI KOD")
        Dim kart = KartAc()

        kart.BtnYeni.PerformClick()
        Assert.Equal("CK1.00001", kart.TxtCariKodu.Text)
        KartDoldur(kart, "MUSTERI A.S.")
        Assert.Equal("Alıcı", kart.TextBox25.Text)
        kart.BtnKaydet.PerformClick()
        TestOrtam.Bekle(300)
        Assert.Equal("MUSTERI A.S.", TestDb.Deger("SELECT Cari_Adi FROM TBLCARI WHERE Cari_Kod='CK1.00001'"))
        Assert.Equal("Alıcı", TestDb.Deger("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_Kod='CK1.00001'"))
        ' After the save the card's own list holds the one account.
        Assert.Equal(1, kart.DataGridCariListe.Rows.Count)

        ' A movement of the account, then a code change: the movement follows the new code.
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, Cari_Adi, Tarih, Borc_Bakiye, Alacak_Bakiye, F, Sirket_Kodu) VALUES ('CK1.00001', 'MUSTERI A.S.', @p0, 150, 0, '0', @p1)", Now, TestDb.SirketKodu)
        ' The code is changed on the card and saved with BtnDuzelt, not BtnKaydet.
        kart.TxtCariKodu.Text = "C-YENI"
        kart.BtnDuzelt.PerformClick()
        TestOrtam.Bekle(300)
        Assert.Equal("C-YENI", TestDb.Deger("SELECT Cari_Kod FROM TBLCARI WHERE Cari_Adi='MUSTERI A.S.'"))
        ' The movement added under the old code now carries the new one.
        Assert.Equal("C-YENI", TestDb.Deger("SELECT Cari_Kod FROM TBLCARIHAR WHERE Borc_Bakiye=150"))

        ' The movements tab sums the account's movements by month.
        kart.TabControl1.SelectedIndex = 5
        Tikla(kart.TabControl1)
        Assert.Equal(1, kart.DataGridView1.Rows.Count)
        ' The one movement of 150 is the month's debit total.
        Assert.Equal(150D, CDec(kart.DataGridView1.Item("ToplamBorc", 0).Value))

        ' Copy from the list's menu: a second account under the next code.
        kart.KopyalaToolStripMenuItem.PerformClick()
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Adi='MUSTERI A.S.'")))
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod='CK1.00002'")))

        ' BtnSil removes the account on the card, C-YENI, and leaves the copy as the list's one
        ' row.
        kart.BtnSil.PerformClick()
        TestOrtam.Bekle(200)
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod='C-YENI'")))
        Assert.Equal(1, kart.DataGridCariListe.Rows.Count)
        kart.Close()
    End Sub

    <Fact>
    Public Sub Iki_ilde_iki_cari_kaydedilir_listeden_acilir_ve_her_biri_kendi_bilgileriyle_duzeltilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("201", "202", "203", "204", "205")
        TestDb.Sayaclar("CARI KOD")
        ' Two provinces with two districts each, so choosing a province must narrow the district
        ' lists to two.
        For Each il In {"ANKARA|06|CANKAYA|0601", "ANKARA|06|KECIOREN|0602", "IZMIR|35|KONAK|3501", "IZMIR|35|BORNOVA|3502"}
            Dim p = il.Split("|"c)
            TestDb.Deger("INSERT INTO TBLIL (Il, Il_Kodu, Ilce, Ilce_Kodu) VALUES (@p0, @p1, @p2, @p3)", p(0), p(1), p(2), p(3))
        Next
        ' Setting the default instance to Nothing makes the next access create a new FrmCariKart,
        ' and that new card is the one the list's pick writes into.
        CALDEMEX.My.MyProject.Forms.FrmCariKart = Nothing ' the list's pick writes into the default card
        Dim kart = CALDEMEX.My.MyProject.Forms.FrmCariKart
        kart.Show()
        TestOrtam.Bekle(300)
        ' code|name|tax no|tax office|phone|province|district|district code|type
        Dim cariler = {"CK1.00001|ANKARA GIDA|1111111111|CANKAYA VD|03121111111|ANKARA|KECIOREN|0602|Alıcı",
                       "CK1.00002|IZMIR TEKSTIL|2222222222|KONAK VD|02322222222|IZMIR|BORNOVA|3502|Satıcı"}
        For Each c In cariler
            Dim p = c.Split("|"c)
            kart.BtnYeni.PerformClick()
            kart.TxtCariAdi.Text = p(1) : kart.TxtVKN.Text = p(2) : kart.TxtVergiDaresi.Text = p(3) : kart.TxtTelefon1.Text = p(4)
            kart.TxtAdres.Text = "CAD. 1" : kart.CBoxUlkeKodu.Text = "TR" : kart.CBoxUlke.Text = "TÜRKİYE"
            ' Choosing a province fills both district lists with its two districts; choosing a
            ' district then sets its code.
            kart.CBoxIl.SelectedItem = p(5)
            Assert.Equal({2, 2}, {kart.CBoxIlce.Items.Count, kart.CBoxIlceKodu.Items.Count})
            kart.CBoxIlce.SelectedItem = p(6)
            If p(8) = "Alıcı" Then kart.RadioButton1.Checked = True Else kart.RadioButton2.Checked = True
            ' Each save takes the next counter code, CK1.00001 and CK1.00002, in the order of
            ' cariler.
            kart.BtnKaydet.PerformClick()
            TestOrtam.Bekle(200)
        Next
        For Each c In cariler
            Dim p = c.Split("|"c)
            ' Button2 opens the account list, and Gonder loads the found account back into this
            ' card.
            kart.Button2.PerformClick()
            CALDEMEX.My.MyProject.Forms.FrmCariListe.TextBox1.Text = p(1)
            CALDEMEX.My.MyProject.Forms.FrmCariListe.Gonder()
            ' Each field shown must come from its own account, not from the one saved or loaded
            ' before it.
            Assert.Equal({p(0), p(2), p(3), p(4), p(5), p(6), p(7), p(8)},
                         {kart.TxtCariKodu.Text, kart.TxtVKN.Text, kart.TxtVergiDaresi.Text, kart.TxtTelefon1.Text, kart.CBoxIl.Text, kart.CBoxIlce.Text, kart.CBoxIlceKodu.Text, kart.TextBox25.Text})
            ' The mobile number is built from the tax number: for 1111111111 it is "0555" &
            ' "1111111" = "05551111111".
            kart.TextBox8.Text = "0555" & p(2).Substring(0, 7)
            kart.BtnDuzelt.PerformClick()
            TestOrtam.Bekle(200)
        Next
        For Each c In cariler
            Dim p = c.Split("|"c)
            ' Each column is read on its own; the column names come from the fixed list, so only
            ' the code is a parameter.
            Dim satir = {"Vergi_Kimlik_No", "Vergi_Dairesi", "Telefon1", "Il", "Ilce", "Ilce_Kodu", "Cari_Tipi", "Cep_Telefonu"}.Select(Function(k) CStr(TestDb.Deger("SELECT " & k & " FROM TBLCARI WHERE Cari_Kod=@p0", p(0))))
            Assert.Equal({p(2), p(3), p(4), p(5), p(6), p(7), p(8), "0555" & p(2).Substring(0, 7)}, satir.ToArray())
        Next
        kart.Close()
    End Sub

    ''' <summary>The POS parameters row (TBL_HSSABIT, no scale or display port), a cash box, the numbers and two products.</summary>
    Private Shared Sub SatisKayitlari()
        ' The quick-sale parameters with empty scale and display ports; P001 is the default
        ' customer, D1 the warehouse, K1 the cash box and K2 the card box, and of the panel flags
        ' only BekletmeListesiGoster is 1.
        TestDb.Deger("INSERT INTO TBL_HSSABIT (Cari_Kod, Cari_Adi, Depo_Kodu, Depo_Adi, Nakit_Kasa_Kodu, Nakit_Kasa_Adi, K_Karti_Kasa_Kodu, K_Karti_Kasa_Adi, PortAdi, Baudrate, Parity, Databits, Stopbits, LcdPortAdi, LcdBaudrate, TeraziGoster, SikkullanilanlarGoster, UrunAraGoster, BekletmeListesiGoster, UrunAraListeGoster, UrunBilgisiGoster, NotlarGoster, FisYazdir, Sirket_Kodu) VALUES ('P001', 'PERAKENDE', 'D1', 'MERKEZ DEPO', 'K1', 'NAKIT KASA', 'K2', 'POS KASA', '', '0', '0', '0', '0', '', '0', 0, 0, 0, 1, 0, 0, 0, 0, @p0)", TestDb.SirketKodu)
        ' P001 exists as an unlocked buyer, so a sale to the default customer is not refused.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, Kilit, Sirket_Kodu) VALUES ('P001', 'PERAKENDE', 'Alıcı', 'Pasif', @p0)", TestDb.SirketKodu)
        ' TL is marked for quick sale.
        TestDb.Deger("INSERT INTO TBLDOVKUR (Para_Adi, Sembol, Tur_1, Hizli_Satis, Sirket_Kodu) VALUES ('TÜRK LİRASI', 'TL', 1, 'True', @p0)", TestDb.SirketKodu)
        ' An invoicing limit of 5000, above any receipt here; one test lowers it to 40.
        TestDb.Deger("INSERT INTO TBLPRMTR (Parametre_Adi, Parametre_Degeri, Sirket_Kodu) VALUES ('Fatura Olusturma Limiti', '5000', @p0)", TestDb.SirketKodu)
        ' The shift start time the shift check reads.
        TestDb.Deger("INSERT INTO TBLVARDPRM (Parametre, Deger, Sirket_Kodu) VALUES ('Çalışma Saati Başlangıcı', '00:00', @p0)", TestDb.SirketKodu)
        ' Fresh counters for sales, transactions, shifts, account codes, invoices and account
        ' vouchers.
        TestDb.Sayaclar("HIZLI SATIS", "ISLEM NO", "VARDIYA", "CARI KOD", "SATIS FATURA NO", "CARI FIS NO")
        ' ELMA at 10 and ARMUT at 25, both at 20 % VAT: 12 and 30 with VAT, 42 for one of each,
        ' the total most tests assert.
        For Each st In {({"ST1", "ELMA", "8690001", "10"}), ({"ST2", "ARMUT", "8690002", "25"})}
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Barkod, Stok_Turu, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES (@p0, @p1, @p2, 'Ticari Mal', 'ADET', 5, @p3, 20, @p4)", st(0), st(1), st(2), CDec(st(3)), TestDb.SirketKodu)
        Next
    End Sub

    ''' <summary>MDIAna's "Hızlı Satış": the shift check makes a shift (answered Yes) and shows the POS screen.</summary>
    Private Shared Function SatisEkraniAc() As FrmSatisEkrani
        ' File.Delete does nothing when the file is absent, so this runs on a first test as well.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Ayarlar", "DtSatis.dat"))
        CALDEMEX.My.MyProject.Forms.FrmSatisEkrani = Nothing ' an earlier test's screen, still holding its cart
        Dim ana As New MDIAna
        ' The private menu handler is invoked by reflection with a null sender, as a menu click
        ' would.
        GetType(MDIAna).GetMethod("HızlToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ana, {Nothing, EventArgs.Empty})
        ' The shift check answers Yes and makes a shift before the screen shows.
        TestOrtam.Bekle(500)
        Return CALDEMEX.My.MyProject.Forms.FrmSatisEkrani
    End Function

    ''' <summary>Calls one of the screen's own (private) event handlers.</summary>
    Private Shared Sub Olay(se As FrmSatisEkrani, ad As String, sender As Object, e As EventArgs)
        ' Finds the private handler by name on FrmSatisEkrani and invokes it with the given sender
        ' and arguments; a wrong name fails here with a null reference.
        GetType(FrmSatisEkrani).GetMethod(ad, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(se, {sender, e})
        TestOrtam.Bekle(100)
    End Sub

    ''' <summary>Scans ELMA and ARMUT by their barcodes (TxtBarkod, Enter).</summary>
    Private Shared Sub IkiUrunSat(se As FrmSatisEkrani)
        ' Each barcode followed by Enter adds one line, ELMA then ARMUT.
        For Each barkod In {"8690001", "8690002"}
            se.TxtBarkod.Text = barkod
            Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
        Next
    End Sub

    <Fact>
    Public Sub Satis_ekrani_vardiya_kontrolunden_sonra_acilir_ve_barkod_ile_kodla_satar()
        TestDb.Ac()
        TestOrtam.Basla()
        ' Permission codes for this test only; later tests grant others.
        Yetkiler("801", "803", "805", "809")
        SatisKayitlari()
        TestDb.Deger("UPDATE TBL_HSSABIT SET UrunAraGoster=1")
        Dim se = SatisEkraniAc()
        Assert.True(se.Visible)
        ' Opening the screen wrote exactly one shift for the quick-sale module.
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLVARD WHERE Modul='HIZLI SATIS'")))
        ' a quantity that is no number (typed before F12, or an empty keypad) is not taken: the scan sells one
        se.TxtBarkod.Text = "ABC"
        Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.F12))
        Olay(se, "Button2_Click_1", se.Button2, EventArgs.Empty)
        ' The quantity panel's OK with no number in it.
        Olay(se, "MetroTile31_Click", se.BtnFiyatMiktarTamam, EventArgs.Empty)
        se.TxtBarkod.Text = "8690001"
        Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
        ' the name search's button carries the stock code
        se.TabControl1.SelectedTab = se.TabPage3
        se.TextBox14.Text = "ARM"
        Olay(se, "TextBox14_KeyDown", se.TextBox14, New KeyEventArgs(Keys.Enter))
        ' The first button the name search put in FlowLayoutPanel1 adds ARMUT.
        DirectCast(se.FlowLayoutPanel1.Controls(0), Button).PerformClick()
        Assert.Equal(2, se.DataGridSatis.Rows.Count)
        Assert.Equal("ST2", se.DataGridSatis.Item("StokKodu", 1).Value)
        Assert.Equal("8690002", se.DataGridSatis.Item("BarkodKodu", 1).Value)
        ' One ELMA at 12 and one ARMUT at 30: 42,00 with a comma decimal.
        Assert.Equal("42,00", se.Label11.Text)
    End Sub

    <Fact>
    Public Sub Stok_listesinde_adla_aranan_urun_cift_tiklaninca_satisa_eklenir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803")
        SatisKayitlari()
        ' Only the product search list panel is turned on.
        TestDb.Deger("UPDATE TBL_HSSABIT SET UrunAraListeGoster=1")
        ' the opening movement that the stock card writes: the list holds stock kept in a warehouse
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, Birim, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, F, Sirket_Kodu) VALUES ('ST2', 'ARMUT', @p0, 'Acılıs', 'ADET', 7, 0, 'D1', 'MERKEZ DEPO', 0, @p1)", Now, TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        se.TabControl1.SelectedTab = se.TabUrunAramaListe
        se.TxtUrunara.Text = "RMU"
        ' "RMU" matches ARMUT only, and the list shows the 7 in stock.
        Assert.Equal(1, se.DataGridUrunArama.Rows.Count)
        Assert.Equal(7D, CDec(se.DataGridUrunArama.Item("miktar", 0).Value))
        se.DataGridUrunArama.CurrentCell = se.DataGridUrunArama.Item("Stok_Adi", 0)
        Olay(se, "DataGridUrunArama_DoubleClick", se.DataGridUrunArama, EventArgs.Empty)
        Assert.Equal("ST2", se.DataGridSatis.Item("StokKodu", 0).Value)
        ' One ARMUT at 25 plus 20 % VAT is 30,00.
        Assert.Equal("30,00", se.Label11.Text)
        ' a search that finds nothing: a double-click on the empty list adds nothing
        se.TxtUrunara.Text = "KIRAZ"
        Olay(se, "DataGridUrunArama_DoubleClick", se.DataGridUrunArama, EventArgs.Empty)
        ' The empty search leaves the one line already on the receipt.
        Assert.Equal(1, se.DataGridSatis.Rows.Count)
    End Sub

    <Fact>
    Public Sub Nakit_ve_kartla_odenen_fis_kaydedilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806", "815")
        SatisKayitlari()
        ' Turning the parked list off checks that the sale still records stock.
        TestDb.Deger("UPDATE TBL_HSSABIT SET BekletmeListesiGoster=0") ' its tab leaves the screen; the stock lookups still work
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        ' the card's unit typed in lower case, which the screen's unit check takes: that line's stock leaves too
        se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("Birim", 0)
        se.DataGridSatis.BeginEdit(True)
        se.DataGridSatis.EditingControl.Text = "adet"
        se.DataGridSatis.EndEdit()
        ' BtnOdemeAl opens payment, and the cash button adds a payment row.
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        ' 30 of the 42 goes in cash; the event args name column 1 of row 0, the cell just edited.
        se.DataGridOdemeler.Item("Alacak", 0).Value = "30"
        Olay(se, "DataGridOdemeler_CellEndEdit", se.DataGridOdemeler, New DataGridViewCellEventArgs(1, 0))
        ' The card button takes the remaining 12.
        se.BtnOdemeAl_KK.PerformClick()
        ' Nothing is left to pay after 30 in cash and 12 by card.
        Assert.Equal("0,00", se.txtodenecektutar.Text)
        se.BtnFisSonlandir.PerformClick()
        TestOrtam.Bekle(200)
        ' Closing the receipt empties the grid for the next sale.
        Assert.Equal(0, se.DataGridSatis.Rows.Count)
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS")))
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSDFIS")))
        ' One receipt header, two lines, and two units of stock out, in minus out being -2.
        Assert.Equal(-2D, CDec(TestDb.Deger("SELECT SUM(Giris_Miktari - Cikis_Miktari) FROM TBLSTHARK")))
        ' The cash row goes to K1 and the card row to K2, as the parameters name them.
        Assert.Equal(30D, CDec(TestDb.Deger("SELECT Borc FROM TBLKASAISL WHERE Kasa_Kodu='K1'")))
        Assert.Equal(12D, CDec(TestDb.Deger("SELECT Borc FROM TBLKASAISL WHERE Kasa_Kodu='K2'")))
        ' The cash movements together hold the receipt's 42.
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT SUM(Alacak) FROM TBLNAKIT")))
    End Sub

    <Fact>
    Public Sub Fis_toplami_hesap_limitini_asinca_satis_kaydedilmez()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        ' an open balance of 20 and a limit of 50: the receipt of 42 goes past it, its last line alone would not
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=50")
        ' The earlier debit of 20 on P001 that the limit check adds to the receipt.
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, Borc_Bakiye, Alacak_Bakiye, F, Sirket_Kodu) VALUES ('P001', 20, 0, 0, @p0)", TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        ' The close is refused and nothing is written.
        se.BtnFisSonlandir.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Hesap Limiti"))
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS")))
        ' the refused sale leaves no live stock or cash rows, and its items stay on the screen
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE F=0")))
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLKASAISL WHERE F=0")))
        Assert.Equal(2, se.DataGridSatis.Rows.Count)
        ' The refused lines are cleared so the second run starts from an empty receipt.
        se.DataGridSatis.Rows.Clear()
        ' no open balance and a limit of 40: the receipt of 42 alone goes past it
        TestDb.Deger("DELETE FROM TBLCARIHAR")
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=40")
        ' Earlier messages are cleared so the next assert sees only the second refusal.
        TestOrtam.Mesajlar.Clear()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Hesap Limiti"))
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS")))
    End Sub

    <Fact>
    Public Sub Fis_bekletilir_ve_geri_cagrilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "813", "835")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        ' The receipt's transaction number is kept to find its parked row and to check that the
        ' recall restores it.
        Dim islemNo = se.toollblislemno.Text
        ' Parking empties the screen and stores the 42 under the receipt's number.
        se.BtnBeklet.PerformClick()
        Assert.Equal(0, se.DataGridSatis.Rows.Count)
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT Tutar FROM TBLHSBLIST WHERE F=0 AND IslemNo=@p0", islemNo)))
        ' The screen moves on to a new transaction number after parking.
        Assert.NotEqual(islemNo, se.toollblislemno.Text)

        se.BtnBListesi.PerformClick()
        ' The first button in FlowLayoutPanel3 is the parked receipt; clicking it brings back its
        ' number, lines and total.
        DirectCast(se.FlowLayoutPanel3.Controls(0), Button).PerformClick()
        TestOrtam.Bekle(100)
        Assert.Equal(islemNo, se.toollblislemno.Text)
        Assert.Equal(2, se.DataGridSatis.Rows.Count)
        ' Recalled lines come back as sale lines, Tip "S".
        Assert.Equal("S", se.DataGridSatis.Item("Tip", 0).Value)
        Assert.Equal("42,00", se.Label11.Text)
    End Sub

    <Fact>
    Public Sub Kilitli_musteriye_fis_bekletilemez_satirlar_ekranda_kalir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "813")
        SatisKayitlari()
        ' P001, the default customer, is locked.
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='P001'")
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnBeklet.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
        ' The refusal keeps both lines on screen and writes neither a parked row nor stock.
        Assert.Equal(2, se.DataGridSatis.Rows.Count)
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLHSBLIST WHERE F=0")))
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE F=0")))
    End Sub

    <Fact>
    Public Sub Musteriye_fatura_kesilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        ' the card's unit typed in lower case, which the screen's unit check takes: that line's stock leaves too
        se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("Birim", 0)
        se.DataGridSatis.BeginEdit(True)
        se.DataGridSatis.EditingControl.Text = "adet"
        se.DataGridSatis.EndEdit()
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        ' BtnFatura opens the invoice panel after the cash payment was chosen.
        se.BtnFatura.PerformClick()
        se.Fat_TxtVKNTCKN.Text = "1234567890"
        ' An unknown tax number gets the next account code from the counter, CK1.00001.
        se.Fat_Btn_Sorgula.PerformClick()
        Assert.Equal("CK1.00001", se.Fat_Txt_CariKod.Text)
        se.Fat_Txt_CariAdi.Text = "ALICI LTD." : se.Fat_Txt_VergiDairesi.Text = "MERKEZ" : se.Fat_Txt_Adres.Text = "CAD. 1"
        ' Saving the customer gives the invoice its number from the "SATIS FATURA NO" counter,
        ' SFN1.00001.
        se.BtnHizliCariKaydet.PerformClick()
        Assert.Equal("SFN1.00001", se.TxtE_FaturaNo.Text)
        se.BtnFisSonlandir.PerformClick()
        TestOrtam.Bekle(200)
        Assert.Equal("ALICI LTD.", TestDb.Deger("SELECT Cari_Adi FROM TBLCARI WHERE Vergi_Kimlik_No='1234567890'"))
        Assert.Equal("CK1.00001", TestDb.Deger("SELECT Cari_Kodu FROM TBL_SGFATURA WHERE Fatura_No='SFN1.00001'"))
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT Net_Tutar FROM TBL_SGFATURA WHERE Fatura_No='SFN1.00001'")))
        ' The invoice has two lines, one per product.
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA")))
        ' the invoice is owed and its cash payment pays it; the stock leaves once
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='CK1.00001'")))
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='CK1.00001'")))
        Assert.Equal(-2D, CDec(TestDb.Deger("SELECT SUM(Giris_Miktari - Cikis_Miktari) FROM TBLSTHARK")))
    End Sub

    ''' <summary>A registered customer C1 (tax number 1234567890) of the given type, two items paid in cash,
    ''' then the invoice panel's query by that tax number.</summary>
    Private Shared Function KayitliMusteriyeFatura(cariTipi As String) As FrmSatisEkrani
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        ' C1 is stored with tax number 1234567890 and the given type; Kilit 'Etkin Degil' leaves
        ' it unlocked.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Vergi_Kimlik_No, Cari_Tipi, Kilit, Sirket_Kodu) VALUES ('C1', 'ESKI LTD.', '1234567890', @p0, 'Etkin Degil', @p1)", cariTipi, TestDb.SirketKodu)
        ' An earlier debit of 10 on C1, which later asserts use to find or add to its movements.
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, Cari_Adi, Borc_Bakiye, F, Sirket_Kodu) VALUES ('C1', 'ESKI LTD.', 10, 0, @p0)", TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFatura.PerformClick()
        se.Fat_TxtVKNTCKN.Text = "1234567890"
        ' The query by C1's tax number loads the stored customer into the panel.
        se.Fat_Btn_Sorgula.PerformClick()
        Return se
    End Function

    <Fact>
    Public Sub Kayitli_musterinin_kodu_faturada_degisince_hareketleri_yeni_koda_gecer()
        Dim se = KayitliMusteriyeFatura("Alıcı")
        Assert.Equal("C1", se.Fat_Txt_CariKod.Text)
        ' Fields the panel does not show are set straight in the table before the panel saves.
        TestDb.Deger("UPDATE TBLCARI SET Telefon1='03121234567', E_Posta='eski@ltd.com', Hesap_Limiti=500, Cari_Grup='TOPTAN', E_Fatura=1 WHERE Cari_Kod='C1'")
        ' A new code and name typed on the loaded customer move C1 to C2 when saved.
        se.Fat_Txt_CariKod.Text = "C2" : se.Fat_Txt_CariAdi.Text = "YENI LTD."
        se.BtnHizliCariKaydet.PerformClick()
        Assert.Equal("YENI LTD.", TestDb.Deger("SELECT Cari_Adi FROM TBLCARI WHERE Cari_Kod='C2'"))
        ' The earlier debit of 10 follows the new code.
        Assert.Equal("C2", TestDb.Deger("SELECT Cari_Kod FROM TBLCARIHAR WHERE Borc_Bakiye=10"))
        ' what the invoice panel does not show stays as stored
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod='C2' AND Telefon1='03121234567' AND E_Posta='eski@ltd.com' AND Hesap_Limiti=500 AND Cari_Grup='TOPTAN' AND E_Fatura=1")))
    End Sub

    <Fact>
    Public Sub Tipi_bos_kayitli_musteriye_kesilen_fatura_cariye_borc_yazar()
        ' C1 is stored with an empty type.
        Dim se = KayitliMusteriyeFatura("")
        ' The loaded customer is saved unchanged before the receipt closes.
        se.BtnHizliCariKaydet.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        TestOrtam.Bekle(200)
        ' the earlier movement of 10 and this invoice's 42
        Assert.Equal(52D, CDec(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='C1'")))
    End Sub

    <Fact>
    Public Sub Yazarkasada_veresiye_satis_kart_satirini_denetler_ve_tamamlama_yetkisiyle_kaydedilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        ' The shared flag is set inside Try and cleared in Finally, so a failing assert does not
        ' leave it on for later tests.
        Module1.Yetki_Okc = True
        Try
            Dim se = SatisEkraniAc()
            IkiUrunSat(se)
            se.BtnOdemeAl.PerformClick()
            ' BtnVeresiye opens the customer panel for a sale on credit.
            se.BtnVeresiye.PerformClick()
            se.Fat_TxtVKNTCKN.Text = "1234567890"
            se.Fat_Btn_Sorgula.PerformClick()
            se.Fat_Txt_CariAdi.Text = "ALICI LTD." : se.Fat_Txt_VergiDairesi.Text = "MERKEZ" : se.Fat_Txt_Adres.Text = "CAD. 1"
            se.BtnHizliCariKaydet.PerformClick()
            ' 30 on credit, the rest by card
            se.DataGridOdemeler.Item("Alacak", 0).Value = "30"
            Olay(se, "DataGridOdemeler_CellEndEdit", se.DataGridOdemeler, New DataGridViewCellEventArgs(1, 0))
            se.BtnOdemeAl_KK.PerformClick()
            ' Earlier calls are cleared so the assert sees only what this completion sent.
            Okc_Inpos.Gonderilenler.Clear()
            se.BtnSatisiTamamla.PerformClick()
            ' Without the completion permission the sale is refused and no invoice is written.
            Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Yetkiniz Yoktur"))
            Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
            Assert.Contains("EtkinBankalar()", Okc_Inpos.Gonderilenler) ' the card row after the credit row is checked
            ' The rights grid is rebuilt with code 815 added, and the same screen completes the
            ' sale on the second try.
            Yetkiler("801", "803", "806", "815")
            se.BtnSatisiTamamla.PerformClick()
            Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        Finally
            Module1.Yetki_Okc = False
        End Try
    End Sub

    ' ---- rules and branches the jobs rest on ----

    <Fact>
    Public Sub Ayni_barkod_tek_satirda_toplanir_iade_modu_eksi_satir_acar()
        ' Codes 804 and 818 added to the usual two, for this test's keys.
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "804", "818")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        ' The same barcode three times with Enter and once with F8 between: the keys are Enter,
        ' Enter, F8, Enter.
        For Each tus In {Keys.Enter, Keys.Enter, Keys.F8, Keys.Enter}
            se.TxtBarkod.Text = "8690001"
            Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(tus))
        Next
        ' the second scan joins the first line; after F8 the same product is a return line
        Assert.Equal(2, se.DataGridSatis.Rows.Count)
        ' The second scan added to the first line's quantity instead of adding a line.
        Assert.Equal(2D, CDec(se.DataGridSatis.Item("Miktar", 0).Value))
        Assert.Equal("I", se.DataGridSatis.Item("Tip", 1).Value)
        ' The return line has the price negated, -10 before VAT.
        Assert.Equal(-10D, CDec(se.DataGridSatis.Item("BirimFiyat", 1).Value))
        ' Two ELMA at 12 less one returned at 12: 24 - 12 = 12,00.
        Assert.Equal("12,00", se.Label11.Text)
        ' After the return line the mode box is back to sale, "S".
        Assert.Equal("S", se.TextBox13.Text)
        ' the first line's quantity typed as 0 leaves that line at no charge
        se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("Miktar", 0)
        se.DataGridSatis.BeginEdit(True)
        se.DataGridSatis.EditingControl.Text = "0"
        se.DataGridSatis.EndEdit()
        ' With the first line at 0 only the return's -12 remains.
        Assert.Equal("-12,00", se.Label11.Text)
    End Sub

    <Fact>
    Public Sub Tartili_etiketin_miktari_barkoddan_okunur()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803")
        SatisKayitlari()
        ' Barcodes starting with 27 carry a weight that is divided by 1000.
        TestDb.Deger("INSERT INTO tblbrkdayr (Barkod_Oneki, Aciklama, Bolen, Sirket_Kodu) VALUES ('27', 'Gramaj', 1000, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Barkod, Stok_Turu, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES ('ST3', 'PEYNIR', '00123', 'Ticari Mal', 'KG', 50, 100, 0, @p0)", TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        ' "27", then the product's barcode "00123", then "01250" as the weight: 1250 / 1000 =
        ' 1.25; the last digit is not part of the weight.
        se.TxtBarkod.Text = "2700123012505"
        Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
        Assert.Equal("ST3", se.DataGridSatis.Item("StokKodu", 0).Value)
        Assert.Equal(1.25D, CDec(se.DataGridSatis.Item("Miktar", 0).Value))
        ' 1.25 kg at 100 with 0 % VAT is 125,00.
        Assert.Equal("125,00", se.Label11.Text)
    End Sub

    <Fact>
    Public Sub Terazi_urunlerinin_son_yarim_sayfasinin_da_dugmesi_olur()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803")
        SatisKayitlari()
        ' Two scale products a page.
        TestDb.Deger("UPDATE TBL_HSSABIT SET TListelemeSayisi=2")
        For k = 1 To 5
            ' Five scale products T1 to T5, each with a TBLSTMULT row.
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Satis_Fiyati1, Kdv_Oran1, Terazi, Sirket_Kodu) VALUES (@p0, @p0, 10, 0, 1, @p1)", "T" & k, TestDb.SirketKodu)
            TestDb.Deger("INSERT INTO TBLSTMULT (Stok_Kodu, Sirket_Kodu) VALUES (@p0, @p1)", "T" & k, TestDb.SirketKodu)
        Next
        Dim se = SatisEkraniAc()
        ' the page buttons come first; then page 1 stops here, as Mono's grid makes no column for the pictures (Byte())
        Record.Exception(Sub() Olay(se, "BtnTerazi_Click", se.BtnTerazi, EventArgs.Empty))
        ' five products at two a page: the third page holds the fifth
        Assert.Equal(3, se.FlowPanelTSayfalar.Controls.Count)
    End Sub

    <Fact>
    Public Sub Sik_kullanilan_ve_terazi_kutucuklari_yenilenince_eskileri_birakilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        ' Both products are made frequent and scale products after the screen has opened.
        TestDb.Deger("UPDATE TBLSTOK SET SKullanilan=1, Terazi=1")
        TestDb.Deger("UPDATE TBL_HSSABIT SET TListelemeSayisi=10, TUrun_Genislik=100, TUrun_Yukseklik=100")
        For Each k In {"ST1", "ST2"}
            ' Both products get the same picture file from the Dosya folder.
            TestDb.Deger("INSERT INTO TBLSTMULT (Stok_Kodu, Resim, Sirket_Kodu) VALUES (@p0, @p1, @p2)", k, IO.File.ReadAllBytes(IO.Path.Combine(Application.StartupPath, "Dosya", "Resim.jpg")), TestDb.SirketKodu)
        Next
        ' the picture column that .NET's grid makes for Byte() and Mono's does not
        se.DataGridView7.Columns.Add(New DataGridViewImageColumn With {.Name = "Resim", .DataPropertyName = "Resim"})
        ' The first tab is selected before the frequent-products panel is refilled by Tikla.
        se.TabControl1.SelectedIndex = 0
        ' each refill of a tile panel disposes the tiles it removes, with their pictures
        Dim yenile = Sub(panel As Control, doldur As Action)
                         ' A first fill, then the tiles and the first tile's picture are kept
                         ' before the second fill.
                         doldur()
                         Dim eskiler = panel.Controls.Cast(Of Control)().ToList()
                         Dim resim = DirectCast(eskiler(0), PictureBox).Image
                         doldur()
                         ' The second fill again makes four controls for the two products.
                         Assert.Equal(4, panel.Controls.Count)
                         Assert.All(eskiler, Sub(c) Assert.True(c.IsDisposed))
                         ' Reading Width on a disposed Image throws ArgumentException, which shows
                         ' the old picture was disposed with its tile.
                         Assert.ThrowsAny(Of ArgumentException)(Function() resim.Width)
                     End Sub
        ' The frequent-products panel is refilled through the tab control's Click, the scale panel
        ' through TeraziUrunleriniGetir(1).
        yenile(se.FLayoutSikKullanilanlar, Sub() Tikla(se.TabControl1))
        yenile(se.FLayoutTeraziUrunleri, Sub() se.TeraziUrunleriniGetir(1))
    End Sub

    <Fact>
    Public Sub Sik_kullanilan_ve_terazi_resmine_yeniden_tiklaninca_satir_tutari_yuvarli_kdvli_fiyattan_gelir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "805")
        SatisKayitlari()
        ' 9,99 with 8% VAT is 10,7892: a line is reckoned at 10,79
        TestDb.Deger("UPDATE TBLSTOK SET Satis_Fiyati1=9.99, Kdv_Oran1=8, PLU_Tipi=2")
        Dim se = SatisEkraniAc()
        For Each t In {({"urunresmi_Click", "ST1"}), ({"teraziurunresmi_Click", "ST2"})}
            ' The handler is called twice with a new PictureBox whose Tag is the stock code, as a
            ' second click on the same picture.
            Olay(se, t(0), New PictureBox With {.Tag = t(1)}, EventArgs.Empty)
            Olay(se, t(0), New PictureBox With {.Tag = t(1)}, EventArgs.Empty)
        Next
        ' Two clicks at the rounded 10,79 give 21,58 for each line, not 2 × 10,7892 rounded.
        Assert.Equal({21.58D, 21.58D}, {CDec(se.DataGridSatis.Item("kdvli_tutar", 0).Value), CDec(se.DataGridSatis.Item("kdvli_tutar", 1).Value)})
    End Sub

    <Fact>
    Public Sub Bulunamayan_barkoddan_acilan_stok_kaydi_gecersiz_kdvde_yarim_kalmaz()
        TestDb.Ac()
        TestOrtam.Basla()
        ' Code 837 is added for the quick stock entry.
        Yetkiler("801", "803", "837")
        SatisKayitlari()
        ' A fresh stock code counter for the new card.
        TestDb.Sayaclar("STOK KODU")
        Dim se = SatisEkraniAc()
        ' an unknown barcode, Yes to adding it: the quick stock panel
        TestOrtam.Cevaplar.Enqueue(DialogResult.Yes)
        se.TxtBarkod.Text = "8690099"
        Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
        se.txtstokadihk.Text = "KIRAZ" : se.txtsatisfiyatiHK.Text = "10" : se.ComboBox4.Text = "Kdv Hariç"
        ' a rate that is not whole fails the card and leaves nothing of it
        se.txtkdvoranhk.Text = "8,5"
        ' The rate 8,5 makes the save throw, and no TBLSTMULT row is left behind.
        Assert.ThrowsAny(Of Exception)(Sub() se.BtnHizliStokKaydet.PerformClick())
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLSTMULT")))
        ' The quick stock panel stays open for the rate to be corrected.
        Assert.True(se.Panel3.Visible)
        se.txtkdvoranhk.Text = "8"
        se.BtnHizliStokKaydet.PerformClick()
        ' The corrected save writes one row in each of four tables: the product's extra data, the
        ' card, a stock movement and a warehouse row.
        Assert.Equal({1L, 1L, 1L, 1L}, {"TBLSTMULT", "TBLSTOK WHERE Stok_Adi='KIRAZ'", "TBLSTHARK", "TBLSTDEPO"}.Select(Function(t) CLng(TestDb.Deger("SELECT COUNT(*) FROM " & t))).ToArray())
        Assert.False(se.Panel3.Visible)
    End Sub

    <Fact>
    Public Sub Odeme_fiyatsiz_satiri_sorar_eksik_tahsilati_kaydetmez_limitte_fatura_ister()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        ' POSET has no price.
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Barkod, Stok_Turu, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES ('ST9', 'POSET', '8690009', 'Ticari Mal', 'ADET', 0, 0, 20, @p0)", TestDb.SirketKodu)
        For k = 3 To 7
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Barkod, Stok_Turu, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES (@p0, @p0, @p1, 'Ticari Mal', 'ADET', 5, 10, 20, @p2)", "ST" & k, "869000" & k, TestDb.SirketKodu)
        Next
        Dim se = SatisEkraniAc()
        ' POSET first, then seven priced products after it.
        For Each barkod In {"8690009", "8690001", "8690002", "8690003", "8690004", "8690005", "8690006", "8690007"}
            se.TxtBarkod.Text = barkod
            Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
        Next
        ' a line with no price is asked about when seven lines follow it (the last seven are not checked); No keeps the cashier on the sale
        TestOrtam.Cevaplar.Enqueue(DialogResult.No)
        se.BtnOdemeAl.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Birim Fiyat Girilmemis"))
        ' The payment panel stays closed after No.
        Assert.False(se.PanelOdeme.Visible)

        se.DataGridSatis.Rows.Clear()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        ' Only 30 of the 42 is taken in cash, the payment being short.
        se.BtnOdemeAl_Nakit.PerformClick()
        se.DataGridOdemeler.Item("Alacak", 0).Value = "30"
        Olay(se, "DataGridOdemeler_CellEndEdit", se.DataGridOdemeler, New DataGridViewCellEventArgs(1, 0))
        se.BtnFisSonlandir.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Tahsilat Eksik"))
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS")))
        ' The short sale writes no receipt and keeps both lines.
        Assert.Equal(2, se.DataGridSatis.Rows.Count)

        ' at the invoicing limit the customer panel replaces the payments
        TestDb.Deger("UPDATE TBLPRMTR SET Parametre_Degeri='40'")
        ' The payment panel is closed and opened again so the new limit is read.
        se.BtnOdemeKapat.PerformClick()
        se.BtnOdemeAl.PerformClick()
        Assert.True(se.GrpBoxMusteriBilgileri.Visible)
        ' The customer panel shows in place of the payments panel.
        Assert.False(se.SplitContainer5.Visible)
    End Sub

    <Fact>
    Public Sub Geri_cagrilan_fis_satilinca_bekleyen_kaydi_kapanir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806", "813", "815", "835")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        Dim islemNo = se.toollblislemno.Text
        se.BtnBeklet.PerformClick()
        se.BtnBListesi.PerformClick()
        DirectCast(se.FlowLayoutPanel3.Controls(0), Button).PerformClick()
        ' F5: payment, cash, completion; the parked receipt is voided (Yes), then the sale is saved
        se.TxtBarkod.Text = "x"
        Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.F5))
        ' The recalled receipt is still parked, and the message about it is answered Yes.
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Bekletilen Fiş"))
        se.BtnFisSonlandir.PerformClick()
        TestOrtam.Bekle(200)
        ' Closing the sale leaves no live parked row, and the receipt is saved under its original
        ' number.
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLHSBLIST WHERE F=0")))
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS WHERE F=0 AND IslemNo=@p0", islemNo)))
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSDFIS WHERE F=0")))
        Assert.Equal(-2D, CDec(TestDb.Deger("SELECT SUM(Giris_Miktari - Cikis_Miktari) FROM TBLSTHARK WHERE F=0")))
        ' Cash of 42 recorded once, for the recalled receipt.
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT SUM(Borc) FROM TBLKASAISL WHERE F=0")))
    End Sub

    <Fact>
    Public Sub Fis_yazdirma_acikken_satis_fisi_toplamlariyla_basilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806")
        SatisKayitlari()
        ' Receipt printing is turned on.
        TestDb.Deger("UPDATE TBL_HSSABIT SET FisYazdir=1")
        ' The printed receipt is read back from this text file; deleting it first means an old
        ' file cannot pass the test.
        Dim cikti = IO.Path.Combine(Application.StartupPath, "raporlar", "HızlıSatısFisi.frx.print.txt")
        IO.File.Delete(cikti)
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        ' The file exists only if printing ran on closing the receipt.
        Dim metin = IO.File.ReadAllText(cikti)
        Assert.Contains("ARMUT", metin)
        Assert.Contains("42", metin)
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSGFIS")))
    End Sub

    <Fact>
    Public Sub Yuzde_indirim_satirin_altina_eklenir_ve_kaydedilen_fise_gecer()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806", "841")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        ' The discount applies to the current line, ELMA in row 0.
        se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("StokAdi", 0)
        se.Txtindirim.Text = "%10"
        se.BtnIndirim.PerformClick()
        ' ELMA 12 less 10 %, and ARMUT 30
        Assert.Equal("Indirim", se.DataGridSatis.Item("Tur", 1).Value)
        ' 10 % of ELMA's 12 is 1,20: 42 - 1,20 = 40,80.
        Assert.Equal("40,80", se.Label11.Text)
        TestOrtam.Mesajlar.Clear()
        se.BtnOdemeAl.PerformClick()
        Assert.Empty(TestOrtam.Mesajlar) ' the discount line is not asked about
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        Assert.Equal(40.8D, CDec(TestDb.Deger("SELECT Net_Tutar FROM TBL_HSGFIS")))
        ' The stored discount is 10 % of ELMA's 10 before VAT.
        Assert.Equal(1D, CDec(TestDb.Deger("SELECT T_Indirim FROM TBL_HSGFIS"))) ' before VAT
        ' Cash of 40,80 goes to the box.
        Assert.Equal(40.8D, CDec(TestDb.Deger("SELECT Borc FROM TBLKASAISL")))
    End Sub

    <Fact>
    Public Sub Yazarkasaya_yuzde_indirimli_satir_yuzdesiyle_fiyatsiz_satir_indirimsiz_gider()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "806", "815", "841")
        SatisKayitlari()
        ' POSET at no price is added after the discount.
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Barkod, Stok_Turu, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES ('ST9', 'POSET', '8690009', 'Ticari Mal', 'ADET', 0, 0, 20, @p0)", TestDb.SirketKodu)
        Module1.Yetki_Okc = True
        Try
            Dim se = SatisEkraniAc()
            IkiUrunSat(se)
            se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("StokAdi", 0)
            se.Txtindirim.Text = "%10"
            se.BtnIndirim.PerformClick()
            se.TxtBarkod.Text = "8690009"
            Olay(se, "TextBox1_KeyDown", se.TxtBarkod, New KeyEventArgs(Keys.Enter))
            se.BtnOdemeAl.PerformClick()
            se.BtnOdemeAl_Nakit.PerformClick()
            se.BtnSatisiTamamla.PerformClick()
            ' ELMA's 10 %, then ARMUT and POSET with none
            Assert.Equal({10, 0, 0}, Okc_Inpos.Kalemler.Select(Function(k) CInt(k(3))).ToArray())
        Finally
            Module1.Yetki_Okc = False
        End Try
    End Sub

    <Fact>
    Public Sub Vardiya_satis_raporu_guncellenmis_veritabaninda_vardiyanin_satisini_listeler()
        TestDb.Ac()
        ' The project's Updatedb script runs on the new database before the test's data is added.
        Module1.Sorgu_Calistir(CALDEMEX.My.Resources.Updatedb)
        TestOrtam.Basla()
        Yetkiler("801", "803", "806", "833")
        SatisKayitlari()
        ' A cash box card for K1, whose name the report shows.
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Doviz_Turu, Sirket_Kodu) VALUES ('K1', 'NAKIT KASA', 'TL', @p0)", TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        ' The forms open before the report, so the report's new form can be told apart.
        Dim once = Application.OpenForms.Cast(Of Form)().ToList()
        GetType(MDIAna).GetMethod("SatışRaporuToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New MDIAna, {Nothing, EventArgs.Empty})
        ' The report form is the one that has a TxtRapor control and was not open before.
        Dim rapor = Application.OpenForms.Cast(Of Form)().First(Function(x) Not once.Contains(x) AndAlso x.Controls.ContainsKey("TxtRapor"))
        ' Splitting on CRLF and dropping empty entries leaves only the report's text lines.
        Dim satirlar = rapor.Controls("TxtRapor").Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The cash box section starts at the header "[Kasa Toplamları]"; IndexOf returns -1 if the
        ' header is absent.
        Dim i = Array.IndexOf(satirlar, "[Kasa Toplamları]")
        ' Exactly two lines follow the header.
        Assert.Equal(i + 3, satirlar.Length)
        ' The second line after it holds the box's total, 42,0000, and name, between tabs.
        Assert.Contains(vbTab & "42,0000" & vbTab, satirlar(i + 2))
        Assert.Contains(vbTab & "NAKIT KASA" & vbTab, satirlar(i + 2))
        rapor.Close()
    End Sub

    <Fact>
    Public Sub EArsiv_modulunde_fatura_earsiv_serisinden_numara_alir()
        TestDb.Ac()
        TestOrtam.Basla()
        ' Codes 1100 and 1200 are added to the sale and payment codes.
        Yetkiler("801", "803", "806", "1100", "1200")
        SatisKayitlari()
        ' the company's integrator account (stubs/WebServices, as tests/run.sh starts it) and its e-archive series
        Dim adres = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("WEBSERVICES_PORT"), "8099")
        ' My.Settings is read by reflection; its indexer sets the service address.
        Dim ayarlar As Object = GetType(Module1).Assembly.GetType("CALDEMEX.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ayarlar("EFaturaServisAdresi") = adres & "/v1.0"
        ' A ten-digit tax number starting with 8: Mod 1000000000 keeps nine digits and D9 pads
        ' them with zeros.
        Dim vkn = "8" & (Math.Abs(Guid.NewGuid().GetHashCode()) Mod 1000000000).ToString("D9")
        ' The tax number's account line, fields separated by semicolons, is appended to
        ' mukellefler.txt in WEBSERVICES_DATA or the temp folder's webservices folder.
        IO.File.AppendAllText(IO.Path.Combine(If(Environment.GetEnvironmentVariable("WEBSERVICES_DATA"), IO.Path.Combine(IO.Path.GetTempPath(), "webservices")), "mukellefler.txt"),
                              String.Join(";", {vkn, "urn:mail:" & vkn & "@test", "BIZ", "u" & vkn, "p" & vkn}) & vbLf)
        Dim c As New Class1
        ' The credentials and sender label are stored as Class1.EncryptString128Bit gives them,
        ' with "-" as the second argument.
        TestDb.Deger("INSERT INTO TBLEFAT (Kullanici_Adi, Sifre, Gonderici_Etiket, Dev) VALUES (@p0, @p1, @p2, @p3)",
                     c.EncryptString128Bit("u" & vkn, "-"), c.EncryptString128Bit("p" & vkn, "-"), c.EncryptString128Bit("urn:mail:" & vkn & "@test", "-"), c.EncryptString128Bit("dev", "-"))
        ' Token_Al runs after the credentials are stored, so it reads the new row.
        Module1.Token_Al()
        ' The e-archive series starts at No 6 with yesterday's date, so the next invoice gets
        ' number 7.
        TestDb.Deger("INSERT INTO TBLEARSSERI (Seri, Yil, No, Karakter, Okc, Okcserino, Tarih) VALUES ('EAR', @p0, 6, 13, 1, @p1, @p2)", Now.Year, Okc_Inpos.serialNo, Today.AddDays(-1))

        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFatura.PerformClick()
        ' An eleven-digit number sets the scenario to EARSIVFATURA.
        se.Fat_TxtVKNTCKN.Text = "12345678901"
        se.Fat_Btn_Sorgula.PerformClick()
        Assert.Equal("EARSIVFATURA", se.CBoxSenaryo.Text)
        se.Fat_Txt_CariAdi.Text = "AHMET YILMAZ" : se.Fat_Txt_Ad.Text = "AHMET" : se.Fat_Txt_Soyad.Text = "YILMAZ"
        se.BtnHizliCariKaydet.PerformClick()
        ' "EAR", the year and 7 padded to nine digits.
        Dim no = "EAR" & Now.Year & "000000007"
        Assert.Equal(no, se.TxtE_FaturaNo.Text)
        se.BtnFisSonlandir.PerformClick()
        Assert.Equal("12345678901", TestDb.Deger("SELECT TC_Kimlik_No FROM TBLCARI WHERE Cari_Adi='AHMET YILMAZ'"))
        Assert.Equal(42D, CDec(TestDb.Deger("SELECT Net_Tutar FROM TBL_SGFATURA WHERE Fatura_No=@p0", no)))
        ' The series keeps the number used, 7.
        Assert.Equal(7, CInt(TestDb.Deger("SELECT No FROM TBLEARSSERI")))
    End Sub

    <Fact>
    Public Sub Sorma_parametresi_yokken_satir_silinir_ve_satis_temizlenir()
        TestDb.Ac()
        TestOrtam.Basla()
        ' The delete and clear codes 807 and 808.
        Yetkiler("801", "803", "807", "808")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        IkiUrunSat(se)
        se.DataGridSatis.CurrentCell = se.DataGridSatis.Item("StokAdi", 0)
        ' BtnSil removes the current line, ELMA, with no question asked.
        se.BtnSil.PerformClick()
        Assert.Equal(1, se.DataGridSatis.Rows.Count)
        Assert.Equal("ST2", se.DataGridSatis.Item("StokKodu", 0).Value)
        ' BtnTemizle empties the whole receipt.
        se.BtnTemizle.PerformClick()
        Assert.Equal(0, se.DataGridSatis.Rows.Count)
    End Sub

    <Fact>
    Public Sub Bekleyenler_dugmesi_bekleyen_fisler_sekmesini_acar()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "835")
        SatisKayitlari()
        ' All panels are turned on, so the parked tab is one of several.
        TestDb.Deger("UPDATE TBL_HSSABIT SET SikkullanilanlarGoster=1, UrunAraGoster=1, UrunBilgisiGoster=1, NotlarGoster=1")
        Dim se = SatisEkraniAc()
        se.BtnBListesi.PerformClick()
        Assert.Same(se.TabBekleyenler, se.TabControl1.SelectedTab)
    End Sub

    ''' <summary>The parcel-service window (MDIAna's "Paket Servis").</summary>
    Private Shared Function PaketServisAc() As PaketServis_SiparisListesi
        ' The default instance is reset so each call opens a new window.
        CALDEMEX.My.MyProject.Forms.PaketServis_SiparisListesi = Nothing
        Dim ps = CALDEMEX.My.MyProject.Forms.PaketServis_SiparisListesi
        ps.Show()
        Return ps
    End Function

    <Fact>
    Public Sub Paket_serviste_yeni_telefonla_kaydedilen_musteri_var_olani_degistirmez_ve_secilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803")
        SatisKayitlari()
        Dim se = SatisEkraniAc()
        Dim ps As PaketServis_SiparisListesi = Nothing
        ' Two new customers, each through its own new window.
        For Each m In {({"AHMET", "03121112233"}), ({"MEHMET", "05321112233"})}
            ps = PaketServisAc()
            ps.TextBox6.Text = m(0) : ps.TextBox7.Text = m(1)
            ps.Button1.PerformClick()
        Next
        ' The second save, with its new phone number, left the first customer's phone as it was.
        Assert.Equal("03121112233", TestDb.Deger("SELECT Telefon1 FROM TBLCARI WHERE Cari_Adi='AHMET'"))
        Assert.Equal("05321112233", TestDb.Deger("SELECT Telefon1 FROM TBLCARI WHERE Cari_Adi='MEHMET'"))
        ' Button2 writes the customer's name into the sales screen's TextBox3.
        ps.Button2.PerformClick() ' "Müşteri Seç" hands the new customer to the open sales screen
        Assert.Equal("MEHMET", se.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub Paket_serviste_musterinin_bekleyen_siparisi_satirlariyla_gorunur()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "813")
        SatisKayitlari()
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Telefon1, Telefon2, Cep_Telefonu, Fax, Sirket_Kodu) VALUES ('C1', 'AHMET', '05321112233', '', '', '', @p0)", TestDb.SirketKodu)
        Dim se = SatisEkraniAc()
        ' TextBox3 and TextBox4 take the customer's name and code.
        se.TextBox3.Text = "AHMET" : se.TextBox4.Text = "C1" ' as the parcel service's "Müşteri Seç" writes them
        IkiUrunSat(se)
        ' The parked receipt is stored for C1.
        se.BtnBeklet.PerformClick()
        Dim ps = PaketServisAc()
        ps.TextBox7.Text = "05321112233"
        ' SiparisiBul finds the customer by phone and shows the parked receipt's two lines.
        ps.SiparisiBul(ps.TextBox7.Text)
        Assert.Equal(2, ps.DataGridView1.Rows.Count)
        Assert.Equal("Durumu : Teslim Edilmedi", ps.MetroLabel2.Text)
        ps.Close()
    End Sub

    ''' <summary>A data source that MDIAna's last report was given (the FastReport stand-in keeps it).</summary>
    Private Shared Function RaporVerisi(ana As MDIAna, ad As String) As DataTable
        ' The report object is read from MDIAna's private field report1 by reflection.
        Dim rapor As Object = GetType(MDIAna).GetField("report1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ana)
        ' GetDataSource is a late-bound call on Object; the name passed chooses the report's data
        ' table.
        Return rapor.GetDataSource(ad).Table
    End Function

    <Fact>
    Public Sub X_Z_ve_grup_raporlari_iptal_fisini_ve_nakit_odenen_faturayi_saymaz()
        TestDb.Ac()
        TestOrtam.Basla()
        ' Code 1 is granted with the sale codes for the reports.
        Yetkiler("1", "801", "803", "806")
        SatisKayitlari()
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Sirket_Kodu) VALUES ('G1', 'MEYVE', @p0)", TestDb.SirketKodu)
        ' Both products go into group G1, so all sales fall in one group.
        TestDb.Deger("UPDATE TBLSTOK SET Grup_Kodu='G1'")
        Dim se = SatisEkraniAc()
        ' a cash receipt, cancelled below, and an invoice paid in cash
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        ' A second receipt of the same two lines, closed as an invoice paid in cash.
        IkiUrunSat(se)
        se.BtnOdemeAl.PerformClick()
        se.BtnOdemeAl_Nakit.PerformClick()
        se.BtnFatura.PerformClick()
        se.Fat_TxtVKNTCKN.Text = "1234567890"
        se.Fat_Btn_Sorgula.PerformClick()
        se.Fat_Txt_CariAdi.Text = "ALICI LTD." : se.Fat_Txt_VergiDairesi.Text = "MERKEZ" : se.Fat_Txt_Adres.Text = "CAD. 1"
        se.BtnHizliCariKaydet.PerformClick()
        se.BtnFisSonlandir.PerformClick()
        Dim iptal = CALDEMEX.My.MyProject.Forms.FrmIptal
        iptal.Show()
        iptal.RadioHizliSatisFisi.Checked = True
        ' The smaller receipt number is the first, cash, receipt.
        iptal.TxtNo.Text = CStr(TestDb.Deger("SELECT MIN(Fis_No) FROM TBL_HSGFIS"))
        iptal.BtnGoster.PerformClick()
        iptal.BtnIptalEt.PerformClick()
        iptal.Close()
        ' Cancelling it marks both its lines F=1.
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBL_HSDFIS WHERE F=1")))
        ' the group and VAT totals hold the invoice's lines alone
        Dim matrah = CDec(TestDb.Deger("SELECT SUM(Tutar) FROM TBL_HSDFIS WHERE F=0"))
        ' Each line's amount times (100 + VAT) / 100, summed and rounded to 2.
        Dim grup = CDec(TestDb.Deger("SELECT ROUND(SUM(Tutar * ((CONVERT(FLOAT,100) + CONVERT(FLOAT,Kdv)) / 100)),2) FROM TBL_HSDFIS WHERE F=0"))

        Dim ana As New MDIAna
        ana.Show()
        ' The Z report for the one shift in TBLVARD.
        ana.ZRaporu_Hazırla("show", CStr(TestDb.Deger("SELECT Vardiya_No FROM TBLVARD")))
        ' One ELMA sold; the cancelled receipt's ELMA is not counted.
        Assert.Equal(1D, CDec(RaporVerisi(ana, "Urun Bilgileri").Select("Stok_Adi='ELMA'")(0)("SatilanMiktar")))
        Assert.Equal(matrah, CDec(RaporVerisi(ana, "Kdv Matrah Bilgileri").Compute("SUM(Matrah)", "")))
        Assert.Equal(grup, CDec(RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows(0)("Grup_Toplami")))
        ' The X report and the group report, run from the menu, give the same totals as the Z
        ' report.
        ana.XRaporuToolStripMenuItem.PerformClick()
        ana.BtnOnizlemeGrupBazli.PerformClick()
        Assert.Equal(1D, CDec(RaporVerisi(ana, "Urun Bilgileri").Select("Stok_Adi='ELMA'")(0)("SatilanMiktar")))
        Assert.Equal(matrah, CDec(RaporVerisi(ana, "Kdv Matrah Bilgileri").Compute("SUM(Matrah)", "")))
        Assert.Equal(grup, CDec(RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows(0)("Grup_Toplami")))
        ' Row ID 2 of the totals, sales on credit, is 0, as the invoice was paid in cash.
        Assert.Equal(0D, CDec(RaporVerisi(ana, "Toplamlar").Select("ID=2")(0)("Toplam"))) ' on credit: nothing
        ana.GrupBazliSatisRaporuToolStripMenuItem.PerformClick()
        ' Group G1 is chosen for the group sales list, which holds the invoice's two lines.
        ana.CboxGrup.SelectedValue = "G1"
        ana.BtnOnizlemeGrupBazli.PerformClick()
        Assert.Equal(2, RaporVerisi(ana, "Grup Bazlı Satıs Listesi").Rows.Count)
        ' The main window is closed through TestDb.
        TestDb.AnaPencereyiKapat(ana)
    End Sub

    <Fact>
    Public Sub X_ve_Z_raporu_bu_subenin_satislarini_stok_ve_grup_kartlarindan_sayar()
        TestDb.Ac()
        TestOrtam.Basla()
        ' the same stock code (under another group) and group code under branch 02, entered first
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Grup_Kodu, Sirket_Kodu) VALUES ('S1', 'ELMA', 'G2', '02'), ('S1', 'ELMA', 'G1', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Sirket_Kodu) VALUES ('G1', 'SEBZE', '02'), ('G1', 'MEYVE', @p0)", TestDb.SirketKodu)
        ' one sale of 100 at 10% VAT with a discount of 10, in shift V1
        TestDb.Deger("INSERT INTO TBL_HSDFIS (ID, Tarih, Stok_Kodu, Stok_Adi, Tur, Tutar, Kdv, Miktar, F, Vardiya_No, Sirket_Kodu) VALUES ('A', @p0, 'S1', 'ELMA', 'Ticari Mal', 100, 10, 1, 0, 'V1', @p1), ('A', @p0, 'S1', 'ELMA', 'Indirim', 10, 10, 1, 0, 'V1', @p1)", Now, TestDb.SirketKodu)
        ' branch 02 sells too, earlier the same day: 50 with a discount of 5
        TestDb.Deger("INSERT INTO TBL_HSDFIS (ID, Tarih, Stok_Kodu, Stok_Adi, Tur, Tutar, Kdv, Miktar, F, Vardiya_No, Sirket_Kodu) VALUES ('B', @p0, 'S1', 'ELMA', 'Ticari Mal', 50, 10, 1, 0, 'V2', '02'), ('B', @p0, 'S1', 'ELMA', 'Indirim', 5, 10, 1, 0, 'V2', '02')", Today)
        ' One header per branch, branch 02's at today's start and this branch's now.
        TestDb.Deger("INSERT INTO TBL_HSGFIS (Tarih, F, Sirket_Kodu) VALUES (@p0, 0, '02'), (@p1, 0, @p2)", Today, Now, TestDb.SirketKodu)
        Dim ana As New MDIAna
        ana.Show()
        ' The X report is read with no shift.
        ana.XRaporu_Hazırla("show")
        Assert.Equal({"MEYVE"}, RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Grup_Adi"))).ToArray())
        ' (100 - 10) × 1.1 = 99, from this branch's lines and its own group MEYVE; branch 02's 50
        ' and its SEBZE name are left out.
        Assert.Equal(99D, CDec(RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows(0)("Grup_Toplami")))
        ' the discount, VAT base and sale times are this branch's alone, as the other totals
        Assert.Equal(11D, CDec(RaporVerisi(ana, "Toplamlar").Select("ID=3")(0)("Toplam")))
        ' The VAT base is 100 - 10 = 90.
        Assert.Equal(90D, CDec(RaporVerisi(ana, "Kdv Matrah Bilgileri").Compute("SUM(Matrah)", "")))
        Dim zaman = RaporVerisi(ana, "Satıs Tarihleri").Rows(0)
        ' With one receipt of this branch, the first and last sale times are the same.
        Assert.Equal(zaman("sontarih"), zaman("ilktarih"))
        ' The Z report for V1 gives the same group and total.
        ana.ZRaporu_Hazırla("show", "V1")
        Assert.Equal({"MEYVE"}, RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Grup_Adi"))).ToArray())
        Assert.Equal(99D, CDec(RaporVerisi(ana, "Grup Bazlı Toplamlar").Rows(0)("Grup_Toplami")))
        TestDb.AnaPencereyiKapat(ana)
    End Sub

    <Fact>
    Public Sub Paket_serviste_ikinci_musteri_secimi_satisi_bekletirken_kur_tablosu_hatasiz_cizilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("801", "803", "813")
        SatisKayitlari()
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Telefon1, Telefon2, Cep_Telefonu, Fax, Sirket_Kodu) VALUES ('C1', 'AHMET', '05321112233', '', '', '', @p0)", TestDb.SirketKodu)
        ' The saved file is removed and both default forms reset, as SatisEkraniAc does, but here
        ' the screen opens from the parcel service.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Ayarlar", "DtSatis.dat"))
        CALDEMEX.My.MyProject.Forms.FrmSatisEkrani = Nothing
        CALDEMEX.My.MyProject.Forms.PaketServis_SiparisListesi = Nothing
        Dim hatalar As New List(Of Exception)
        ' Exceptions raised on the UI thread are collected instead of shown, so painting errors
        ' can be asserted on.
        Dim yakala As Threading.ThreadExceptionEventHandler = Sub(o, e) hatalar.Add(e.Exception)
        AddHandler Application.ThreadException, yakala
        Dim ana As New MDIAna
        ana.Show()
        ' The parcel service from MDIAna's menu, twice: the first "Müşteri Seç" opens the sales
        ' screen inside MDIAna; after a sale, the second parks it while the new parcel form has the
        ' screen shrunk, and the currency grid is painted that narrow.
        For Each satis In {True, False}
            ' The private menu handler of MDIAna opens the parcel service window each time.
            GetType(MDIAna).GetMethod("PaketServisToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ana, {Nothing, EventArgs.Empty})
            TestOrtam.Bekle(200)
            Dim ps = CALDEMEX.My.MyProject.Forms.PaketServis_SiparisListesi
            ps.TextBox7.Text = "05321112233"
            ' Finding C1 by phone, then Button2 gives the customer to the sales screen.
            ps.SiparisiBul(ps.TextBox7.Text)
            ps.Button2.PerformClick()
            TestOrtam.Bekle(300)
            ' Only the first pass sells, so the second pick parks that sale.
            If satis Then IkiUrunSat(CALDEMEX.My.MyProject.Forms.FrmSatisEkrani)
        Next
        ' The handler is removed before the asserts so it does not collect later tests'
        ' exceptions.
        RemoveHandler Application.ThreadException, yakala
        Assert.Empty(hatalar)
        ' The second pick parked the sale for AHMET as one live row; F is compared as the string
        ' '0' here.
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLHSBLIST WHERE Cari_Adi='AHMET' AND F='0'")))
        TestDb.AnaPencereyiKapat(ana)
    End Sub

End Class
