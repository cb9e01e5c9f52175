Imports System.IO

''' <summary>
''' The report, shift, receipt, label, outbox and feedback forms that MDIAna's menu and the stock
''' list open, each from its menu item behind the licence check, on data made for it.
''' </summary>
Public Class FormsTests

    ''' <summary>
    ''' My.Forms keeps one default instance per form type, so a form read here after a menu click is
    ''' the window that click showed, as the Visible check in the stock movement test confirms; a
    ''' default instance that was closed and disposed is made anew on the next read.
    ''' </summary>
    Private Shared ReadOnly Property Formlar As CALDEMEX.My.MyProject.MyForms
        Get
            Return CALDEMEX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A fresh database and the main window as the login leaves it, with these rights.</summary>
    Private Shared Function AnaPencere(ParamArray kodlar() As String) As MDIAna
        ' Main windows left by an earlier test are closed before TestDb.Ac resets the data, and
        ' the rights are written before MDIAna is constructed and shown, so it starts with these
        ' codes; a call with no codes passes TestDb.Yetkiler an empty array.
        TestDb.AnaPencereleriKapat()
        TestDb.Ac()
        TestDb.Yetkiler(kodlar)
        Dim ana As New MDIAna
        ana.Show()
        TestOrtam.Basla()
        Return ana
    End Function

    Private Shared Sub Stok(kod As String, Optional barkod As String = "")
        ' Every stock gets the same card: unit ADET, purchase price 6, sale price 10 and VAT 20,
        ' and a name made of the code plus " ADI", the text the asserts on TxtStokAdi and on
        ' report texts look for.
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_adi, Barkod, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Kdv_Oran1, Sirket_Kodu) VALUES (@p0, @p1, @p2, 'ADET', 6, 10, 20, @p3)",
                     kod, kod & " ADI", barkod, TestDb.SirketKodu)
        ' an empty opening movement, as the stock card writes
        Hareket(kod, "", Today.AddYears(-1), "Acılıs", 0, 0, 0)
    End Sub

    Private Shared Sub Depo(kod As String)
        ' The depot's name is its code followed by " DEPO", the same text Hareket writes into
        ' Depo_Adi.
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Sirket_Kodu) VALUES (@p0, @p1, @p2)", kod, kod & " DEPO", TestDb.SirketKodu)
    End Sub

    ''' <summary>
    ''' Every movement row gets purchase price 6 and unit ADET whatever its price, so a report's
    ''' cost is quantity × 6 (2 sold gives 12 in the profit test); f goes into column F, and the
    ''' rows the report tests give f:=1 are the ones their totals leave out. An empty depot still
    ''' yields the name " DEPO".
    ''' </summary>
    Private Shared Sub Hareket(stok As String, depo As String, tarih As Date, islem As String, giris As Double, cikis As Double, fiyat As Double, Optional cari As String = "", Optional f As Integer = 0)
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, Cari_Kodu, Cari_Adi, Fiyat, Alis_Fiyat, Birim, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, Sirket_Kodu, F) " &
                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 6, 'ADET', @p7, @p8, @p9, @p10, @p11, @p12)",
                     stok, stok & " ADI", tarih, islem, cari, cari & " LTD", fiyat, giris, cikis, depo, depo & " DEPO", TestDb.SirketKodu, f)
    End Sub

    ''' <summary>The text of the last report window the FastReport stand-in opened.</summary>
    Private Shared Function RaporMetni() As String
        ' Takes the most recently opened window titled "Rapor - …" and calls Metin on its Tag
        ' late-bound, so the report object's type need not be known here; Last throws
        ' InvalidOperationException when no such window is open, which fails the test.
        Dim f = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Text.StartsWith("Rapor - "))
        Dim rapor As Object = f.Tag
        Return rapor.Metin()
    End Function

    ''' <summary>Picks the stock list's row of this code and sends it to the form that opened the list.</summary>
    Private Shared Sub StokListesindenSec(kod As String)
        Dim liste = Formlar.FrmStokListesi
        TestOrtam.Bekle(50)
        ' Rows are matched on the Stok_Kodu cell, which stays among the shown columns in the test
        ' that narrows them; First throws when no row has the code, and the current cell is moved
        ' to the match before Gonder is called directly.
        Dim satir = liste.DataGridStoklar.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("Stok_Kodu").Value.ToString = kod)
        liste.DataGridStoklar.CurrentCell = satir.Cells("Stok_Kodu")
        liste.Gonder()
    End Sub

    Private Shared Function Sayi(sql As String, ParamArray degerler() As Object) As Double
        ' A Nothing from TestDb.Deger, which is what it gives for a query that finds no row (see
        ' the Assert.Null in the shift test), becomes 0; any other scalar goes through CDbl.
        Return CDbl(If(TestDb.Deger(sql, degerler), 0))
    End Function

    <Fact>
    Public Sub Stok_hareketi_listeden_secilen_stoga_girilir_ve_depolar_arasi_aktarilir()
        Dim ana = AnaPencere("124")
        ' The 'ISLEM NO' counter starts at 0 for the movements saved below.
        TestDb.Deger("INSERT INTO TBLNO (Modul, Kod2) VALUES ('ISLEM NO', 0)")
        Stok("S1") : Depo("D1") : Depo("D2")
        ana.StokHareketGirisCıkısToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmStokHareketleri
        Assert.True(f.Visible)
        ' the stock is typed in (the pick from the stock list has its own test below)
        f.TxtStokKodu.Text = "S1"
        ' Only the box's text was set, so the lookup is run by calling StokHareketAra; it fills
        ' the name and picks D1 as the source depot.
        f.StokHareketAra()
        Assert.Equal("S1 ADI", f.TxtStokAdi.Text)
        Assert.Equal("D1", f.CBoxKaynDepo.SelectedValue)

        ' The first save keeps the process the form opens with and adds 10 at price 6 into D1; the
        ' transfer of 4 then takes D1 to 10 − 4 = 6 and brings D2 to 4, the sums checked below,
        ' and the balance label shows D1's 6.
        f.TxtMiktar.Text = "10" : f.TxtFiyat.Text = "6"
        f.BtnKaydet.PerformClick()
        f.CBoxIslem.Text = "Depo Transferi" : f.CBoxHedefDepo.SelectedValue = "D2"
        f.TxtMiktar.Text = "4"
        f.BtnKaydet.PerformClick()

        Assert.Equal(6.0, Sayi("SELECT SUM(Giris_Miktari) - SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='S1' AND Depo_Kodu='D1'"))
        Assert.Equal(4.0, Sayi("SELECT SUM(Giris_Miktari) - SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='S1' AND Depo_Kodu='D2'"))
        Assert.Equal("ADET", TestDb.Deger("SELECT MAX(Birim) FROM TBLSTHARK"))
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Assert.Contains("Bakiye : 6", f.LblBakiye.Text)

        ' a transfer into the same depot is refused
        f.CBoxHedefDepo.SelectedValue = "D1"
        f.TxtMiktar.Text = "1"
        f.BtnKaydet.PerformClick()
        ' Still 3 rows besides the opening one: the entry plus the two the transfer wrote (one out
        ' of D1, one into D2), so the D1-to-D1 transfer added none.
        Assert.Equal(3.0, Sayi("SELECT COUNT(*) FROM TBLSTHARK WHERE Islem<>'Acılıs'"))
    End Sub

    <Fact>
    Public Sub Stok_miktar_raporu_depo_ve_tarihe_gore_kalan_miktari_gosterir()
        Dim ana = AnaPencere("142")
        Depo("D1") : Depo("D2")
        ' Of these five rows, the sale with F=1 and the sale dated five days ahead are not
        ' counted: the total is 10 − 3 in D1 plus 5 in D2 = 12, in two rows, and D1 alone gives 10
        ' − 3 = 7.
        Hareket("S1", "D1", Today.AddDays(-3), "01 - Alım Faturası", 10, 0, 6)
        Hareket("S1", "D1", Today.AddDays(-1), "02 - Satıs Faturası", 0, 3, 10)
        Hareket("S1", "D2", Today.AddDays(-1), "01 - Alım Faturası", 5, 0, 6)
        Hareket("S1", "D1", Today.AddDays(-1), "02 - Satıs Faturası", 0, 2, 10, f:=1)
        Hareket("S1", "D1", Today.AddDays(5), "02 - Satıs Faturası", 0, 1, 10)
        ana.StokMiktarRaporuToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmStokMiktarRaporu
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Assert.Contains("Toplam Miktar : 12", f.LblToplam.Text)

        f.CBoxDepo.SelectedValue = "D1"
        f.BtnListele.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal(7.0, CDbl(f.DataGridView1.Item("Miktar", 0).Value))
        f.BtnYazdir.PerformClick()
        Assert.Contains("StokMiktarRaporu.frx", RaporMetni())
    End Sub

    <Fact>
    Public Sub Kasa_ekstresi_devir_hareketler_ve_yuruyen_bakiye_verir()
        Dim ana = AnaPencere("506")
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Sirket_Kodu) VALUES ('K1', 'MERKEZ', @p0)", TestDb.SirketKodu)
        Dim isl = Sub(kasa As String, tarih As Date, borc As Double, alacak As Double, sil As Integer)
                      TestDb.Deger("INSERT INTO TBLKASAISL (Kasa_Kodu, Tarih, Borc, Alacak, Islem_Turu, Sirket_Kodu, F) VALUES (@p0, @p1, @p2, @p3, 'GELIR', @p4, @p5)", kasa, tarih, borc, alacak, TestDb.SirketKodu, sil)
                  End Sub
        isl("K1", Today.AddDays(-40), 100, 0, 0)
        isl("K1", Today.AddDays(-2), 50, 0, 0)
        isl("K1", Today.AddDays(-1), 0, 30, 0)
        isl("K1", Today.AddDays(-1), 0, 500, 1)
        isl("K2", Today.AddDays(-1), 70, 0, 0)
        ana.KasaEkstresiToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmKasaEkstreRaporu
        Assert.Equal("Kasa Ekstresi", f.Text)
        ' With the start date ten days back, the 100 of forty days ago becomes the carried
        ' balance, the two K1 rows inside the range (+50, −30) fill the grid, and the running
        ' balance ends at 100 + 50 − 30 = 120; the F=1 row of 500 and the K2 row are not counted.
        f.DateTimePicker1.Value = Today.AddDays(-10)
        f.BtnListele.PerformClick()
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        Assert.Equal(120.0, CDbl(f.DataGridView1.Item("Bakiye", 1).Value))
        ' The expected texts use a comma as the decimal separator, so these asserts, and the
        ' similar ones on receipt and profit totals, hold only under a culture that formats
        ' numbers that way, as Turkish does.
        Assert.Equal("Devir : 100,00", f.LblDevir.Text)
        Assert.Equal("Bakiye : 120,00", f.LblBakiye.Text)
    End Sub

    <Fact>
    Public Sub Hizli_satis_fisleri_gunun_fislerini_kalemleriyle_listeler_ve_fisi_acar()
        Dim ana = AnaPencere("838")
        Dim fis = Sub(islemno As String, tarih As Date, tutar As Double, sil As Integer)
                      TestDb.Deger("INSERT INTO TBL_HSGFIS (IslemNo, Fis_No, Tarih, Net_Tutar, Sirket_Kodu, F) VALUES (@p0, @p0, @p1, @p2, @p3, @p4)", islemno, tarih, tutar, TestDb.SirketKodu, sil)
                      TestDb.Deger("INSERT INTO TBL_HSDFIS (IslemNo, Fis_No, Tarih, Stok_Kodu, Stok_Adi, Miktar, Tutar, Kdv, Kdv_Tutari, Kdvli_Tutar, Sirket_Kodu, F) VALUES (@p0, @p0, @p1, 'S1', 'S1 ADI', 1, @p2, 0, 0, @p2, @p3, @p4)", islemno, tarih, tutar, TestDb.SirketKodu, sil)
                  End Sub
        ' H1 and H2 make today's total 12.5 + 7.5 = 20; H3 is marked F=1 and H4 is two days old,
        ' so neither is listed.
        fis("H1", Now, 12.5, 0)
        fis("H2", Now, 7.5, 0)
        fis("H3", Now, 99, 1)
        fis("H4", Now.AddDays(-2), 99, 0)
        ana.HızlıSatısFisleriToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmHizliSatisFisleri
        Assert.Equal(2, f.DataGridFisler.Rows.Count)
        Assert.Contains("Toplam : 20,00", f.LblToplam.Text)
        ' Each receipt was written with a single item line, so the item grid for the receipt shown
        ' holds one row.
        Assert.Equal(1, f.DataGridKalemler.Rows.Count)
        Assert.Equal("S1", f.DataGridKalemler.Item("Stok_Kodu", 0).Value)

        ' without the sales screen's parameters the receipt does not open
        Dim once = Application.OpenForms.Count
        ' The window count taken before the click is compared after it, so the check is that
        ' nothing opened, and the last recorded message is the one this click raised.
        f.BtnAc.PerformClick()
        Assert.Contains("Parametrelerini", TestOrtam.Mesajlar.Last())
        Assert.Equal(once, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub Vardiya_parametresi_kaydedilir_yeni_vardiya_acilir_ve_kapatilir()
        Dim ana = AnaPencere("830")
        ' The second of the two shifts opened below is numbered V0-002 from this series.
        TestDb.NoSerisi("VARDIYA", "V", 0)
        ana.VardiyaIslemleriToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmVardiyaIslemleri
        ' Saving "8" writes nothing; "08:00" writes the row and "07:30" replaces its value, so one
        ' row holding 07:30 remains.
        f.TxtCalismaSaati.Text = "8"
        f.BtnKaydet.PerformClick()
        Assert.Null(TestDb.Deger("SELECT Deger FROM TBLVARDPRM"))
        f.TxtCalismaSaati.Text = "08:00"
        f.BtnKaydet.PerformClick()
        f.TxtCalismaSaati.Text = "07:30"
        f.BtnKaydet.PerformClick()
        Assert.Equal("07:30", TestDb.Deger("SELECT Deger FROM TBLVARDPRM WHERE Parametre='Çalışma Saati Başlangıcı' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
        Assert.Equal(1.0, Sayi("SELECT COUNT(*) FROM TBLVARDPRM"))

        ' Two clicks open two shifts under the HIZLI SATIS module; the one with Focus=1 that the
        ' label names is the later, V0-002, and closing it leaves no row with Focus=1.
        f.BtnYeni.PerformClick()
        f.BtnYeni.PerformClick()
        Assert.Equal("V0-002", TestDb.Deger("SELECT Vardiya_No FROM TBLVARD WHERE Focus=1"))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBLVARD WHERE Modul='HIZLI SATIS'"))
        Assert.Equal("Açık Vardiya : V0-002", f.LblAcik.Text)

        f.BtnKapat.PerformClick()
        Assert.Equal(0.0, Sayi("SELECT COUNT(*) FROM TBLVARD WHERE Focus=1"))
        Assert.Equal("Açık Vardiya Yok", f.LblAcik.Text)
    End Sub

    <Fact>
    Public Sub Satilan_urun_miktar_raporu_tarih_araligini_gun_ve_urun_bazinda_toplar()
        Dim ana = AnaPencere()
        Dim satir = Sub(tarih As Date, stok As String, miktar As Double, sil As Integer)
                        ' All rows share IslemNo 'X' and a tax-included amount of 1; only date,
                        ' stock, quantity and F differ.
                        TestDb.Deger("INSERT INTO TBL_HSDFIS (IslemNo, Tarih, Stok_Kodu, Stok_Adi, Birim, Miktar, Kdvli_Tutar, Sirket_Kodu, F) VALUES ('X', @p0, @p1, @p2, 'ADET', @p3, 1, @p4, @p5)", tarih, stok, stok & " ADI", miktar, TestDb.SirketKodu, sil)
                    End Sub
        satir(Today.AddDays(-1).AddHours(9), "S1", 2, 0)
        satir(Today.AddDays(-1).AddHours(15), "S1", 3, 0)
        satir(Today.AddHours(10), "S1", 4, 0)
        satir(Today.AddHours(11), "S2", 1, 1)
        satir(Today.AddDays(-5), "S1", 7, 0)
        ana.SatilanUrunlerMenuItem.PerformClick()
        Dim f = Formlar.Dialog9
        Assert.True(f.DateTimePicker2.Visible)
        ' The picked range runs from yesterday 00:00 to today 00:00, yet today's 10:00 row is
        ' counted, so the end day is taken whole: S1 gives 2 + 3 = 5 yesterday and 4 today, in
        ' date order, while the F=1 S2 row and the row of five days ago are left out.
        f.DateTimePicker1.Value = Today.AddDays(-1)
        f.DateTimePicker2.Value = Today
        f.OK_Button.PerformClick()
        Dim metin = RaporMetni()
        Assert.Contains("SatilanUrunMiktarRaporu.frx", metin)
        Dim satirlar = metin.Split(ChrW(10)).Where(Function(s) s.Contains("S1 ADI")).ToList()
        Assert.Equal(2, satirlar.Count)
        Assert.Contains(vbTab & "5" & vbTab, satirlar(0))
        Assert.Contains(vbTab & "4" & vbTab, satirlar(1))
        Assert.DoesNotContain("S2 ADI", metin)
    End Sub

    <Fact>
    Public Sub Kar_raporu_satislarin_tutar_maliyet_ve_karini_stok_ve_cari_bazinda_verir()
        Dim ana = AnaPencere()
        Stok("S1")
        Depo("D1")
        ' Invoice sales of 2 × 10 = 20 at cost 2 × 6 = 12 give the profit of 8; the quick sale of
        ' 1 and its return of 1 at −10 leave these totals as they are, and the F=1 sale of 9 is
        ' not counted.
        Hareket("S1", "D1", Today, "01 - Alım Faturası", 5, 0, 6, "TED")
        Hareket("S1", "D1", Today, "02 - Satıs Faturası", 0, 2, 10, "C1")
        Hareket("S1", "D1", Today, "Hızlı SATIS Fişi", 0, 1, 10, "C2")
        Hareket("S1", "D1", Today, "Hızlı IADE Fişi", 1, 0, -10, "C2")
        Hareket("S1", "D1", Today, "02 - Satıs Faturası", 0, 9, 10, "C1", f:=1)
        ana.KarZararRaporuMenuItem.PerformClick()
        Dim f = Formlar.FrmKarRaporu
        f.BtnListele.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal(2.0, CDbl(f.DataGridView1.Item("Miktar", 0).Value))
        Assert.Equal("Satış : 20,00   Maliyet : 12,00   Kar : 8,00", f.LblToplam.Text)

        f.BtnStokBazli.PerformClick()
        Dim s = Formlar.FrmKarRaporu2
        s.TextBox5.Text = "S1" : s.TextBox3.Text = "S1 ADI"
        s.BtnListele.PerformClick()
        Assert.Equal(3, s.DataGridView1.Rows.Count)

        f.BtnUrunBazli.PerformClick()
        Dim u = Formlar.UrunBazliKarZararRaporu
        u.TextBox1.Text = "S1" : u.TextBox2.Text = "S1 ADI"
        u.BtnListele.PerformClick()
        ' C1's invoice sale gives 20 − 12 = 8, while C2's quick sale and its return net to a
        ' profit of 0.
        Assert.Equal(2, u.DataGridView1.Rows.Count)
        Assert.Equal("C1", u.DataGridView1.Item("Cari_Kodu", 0).Value)
        Assert.Equal(8.0, CDbl(u.DataGridView1.Item("Kar", 0).Value))
        Assert.Equal(0.0, CDbl(u.DataGridView1.Item("Kar", 1).Value))
    End Sub

    <Fact>
    Public Sub Coklu_raf_etiketi_listeden_secilen_urunleri_raf_etiketi_tasarimiyla_basar()
        Dim ana = AnaPencere()
        Stok("S1", "8690000000011") : Stok("S2", "8690000000028") : Stok("S3")
        Depo("D1")
        ana.CokluRafEtiketiYazdirmaToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmCokluRafEtiketi
        For Each kod In {"S1", "S2"}
            ' Each row is inserted at index 0, so the last stock added, S2, ends on top, as the
            ' barcode check shows; S3 is never added, and the print must not name it.
            f.DataGridUrunler.Rows.Insert(0, 1)
            f.DataGridUrunler.Item("StokKodu", 0).Value = kod
            f.DataGridUrunler.Item("Barkod", 0).Value = TestDb.Deger("SELECT Barkod FROM TBLSTOK WHERE Stok_Kodu=@p0", kod)
        Next
        Assert.Equal(2, f.DataGridUrunler.Rows.Count)
        Assert.Equal("8690000000028", f.DataGridUrunler.Item("Barkod", 0).Value)
        Dim dosya = Path.Combine(Application.StartupPath, "raporlar", "RafEtiketi.frx.print.txt")
        ' The print file is deleted first so that one left by an earlier run cannot satisfy the
        ' checks; ReadAllText then fails if the print wrote none.
        File.Delete(dosya)
        f.BtnYazdir.PerformClick()
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("[Stok Bilgileri]", metin)
        Assert.Contains("S1 ADI", metin)
        Assert.Contains("S2 ADI", metin)
        Assert.DoesNotContain("S3 ADI", metin)
    End Sub

    <Fact>
    Public Sub Stok_listesinden_secilen_stok_hareket_kar_ve_etiket_formlarina_gider()
        Dim ana = AnaPencere("124")
        Stok("S1", "8690000000011") : Depo("D1")
        ' the columns the user chose for the stock list (it hides the others)
        TestDb.Deger("UPDATE TBLKLLNC SET StokListesiAlanlari='Barkod,Stok_Kodu,Stok_Adi'")
        ana.StokHareketGirisCıkısToolStripMenuItem.PerformClick()
        ' Each BtnStokSec or BtnEkle below opens the stock list, and StokListesindenSec sends the
        ' pick back to whichever form opened it; the asserts read the field each form fills from
        ' it.
        Formlar.FrmStokHareketleri.BtnStokSec.PerformClick()
        StokListesindenSec("S1")
        Assert.Equal("S1 ADI", Formlar.FrmStokHareketleri.TxtStokAdi.Text)
        Assert.Equal("D1", Formlar.FrmStokHareketleri.CBoxKaynDepo.SelectedValue)

        ana.KarZararRaporuMenuItem.PerformClick()
        Formlar.FrmKarRaporu.BtnStokBazli.PerformClick()
        Formlar.FrmKarRaporu2.BtnStokSec.PerformClick()
        StokListesindenSec("S1")
        Assert.Equal("S1 ADI", Formlar.FrmKarRaporu2.TextBox3.Text)
        Formlar.FrmKarRaporu.BtnUrunBazli.PerformClick()
        Formlar.UrunBazliKarZararRaporu.BtnStokSec.PerformClick()
        StokListesindenSec("S1")
        Assert.Equal("S1", Formlar.UrunBazliKarZararRaporu.TextBox1.Text)

        ana.CokluRafEtiketiYazdirmaToolStripMenuItem.PerformClick()
        Formlar.FrmCokluRafEtiketi.BtnEkle.PerformClick()
        StokListesindenSec("S1")
        Assert.Equal("8690000000011", Formlar.FrmCokluRafEtiketi.DataGridUrunler.Item("Barkod", 0).Value)
    End Sub

    <Fact>
    Public Sub Giden_kutusu_efatura_ve_earsivi_gonderir_uuid_ve_durumu_saklar()
        Dim ana = AnaPencere()
        ' the integrator's address points at the web services stand-in, as a run's config does
        Dim adres = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("WEBSERVICES_PORT"), "8099")
        ' My.MySettings is found by reflection and its Default instance indexed late-bound, so the
        ' service address is set through the same settings object the program reads.
        Dim ayarlar As Object = GetType(Module1).Assembly.GetType("CALDEMEX.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ayarlar("EFaturaServisAdresi") = adres & "/v1.0"
        Dim veri = If(Environment.GetEnvironmentVariable("WEBSERVICES_DATA"), Path.Combine(Path.GetTempPath(), "webservices"))
        ' An eight-digit number from a new Guid makes the tax numbers (1, the digits, then 1 or 2,
        ' giving ten digits), aliases and credentials unique to this run, since mukellefler.txt is
        ' appended to rather than rewritten.
        Dim no = (Math.Abs(Guid.NewGuid().GetHashCode()) Mod 100000000).ToString("D8")
        ' Each array becomes one semicolon-joined line of mukellefler.txt: tax number, alias,
        ' name, user name and password.
        Dim biz = {"1" & no & "1", "urn:mail:biz" & no & "@test", "BIZ", "u" & no, "p" & no}
        Dim musteri = {"2" & no & "2", "urn:mail:musteri" & no & "@test", "MUSTERI", "m" & no, "q" & no}
        Directory.CreateDirectory(veri)
        File.AppendAllLines(Path.Combine(veri, "mukellefler.txt"), {String.Join(";", biz), String.Join(";", musteri)})
        Dim c As New Class1
        ' The e-invoice account holds this run's user name, password and sender alias from biz,
        ' each passed through EncryptString128Bit with "-", and "dev" in Dev treated the same way.
        TestDb.Deger("INSERT INTO TBLEFAT (Kullanici_Adi, Sifre, Gonderici_Etiket, Dev) VALUES (@p0, @p1, @p2, @p3)",
                     c.EncryptString128Bit(biz(3), "-"), c.EncryptString128Bit(biz(4), "-"), c.EncryptString128Bit(biz(1), "-"), c.EncryptString128Bit("dev", "-"))
        TestDb.Deger("UPDATE TBLSRKT SET Vergi_D_No=@p0, Sirket_Adi='BIZ AS', Il='ANKARA' WHERE Sirket_Kodu=@p1", biz(0), TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Vergi_Kimlik_No, Sirket_Kodu) VALUES ('C1', 'MUSTERI AS', @p0, @p1)", musteri(0), TestDb.SirketKodu)
        ' C2 has only an eleven-digit TC number and is the buyer of the e-archive invoice I2.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, TC_Kimlik_No, Ad, Soyad, Sirket_Kodu) VALUES ('C2', 'ALI VELI', '11111111110', 'ALI', 'VELI', @p0)", TestDb.SirketKodu)
        Dim fatura = Sub(islemno As String, faturano As String, senaryo As String, cari As String, etiket As String, durum As String)
                         TestDb.Deger("INSERT INTO TBL_SGFATURA (IslemNo, Fatura_No, Senaryo, Cari_Kodu, Etiket, Fatura_Durum_Kodu, UUID, Tarih, Zaman, T_Indirim, T_Kdv, Net_Tutar, Fatura_Tipi, Sirket_Kodu, F) " &
                                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, '', @p6, '10:30:00', 0, 20, 120, 'SATIS', @p7, 0)", islemno, faturano, senaryo, cari, etiket, durum, Today, TestDb.SirketKodu)
                         TestDb.Deger("INSERT INTO TBL_SDFATURA (IslemNo, Tur, Stok_Kodu, Stok_Adi, Miktar, Birim, Birim_Fiyat, Tutar, Kdv, Kdv_Tutari, Sirket_Kodu, F) " &
                                      "VALUES (@p0, 'Stok', 'S1', 'VIDA', 2, 'ADET', 50, 100, 20, 20, @p1, 0)", islemno, TestDb.SirketKodu)
                     End Sub
        ' I1 goes to the registered customer alias, I2 is e-archive, I3 names an alias that is not
        ' in mukellefler.txt, I4 has no scenario and I5 already carries state 1000; the outbox
        ' lists three of them, and after sending only EF2 remains.
        fatura("I1", "EF1", "TICARIFATURA", "C1", musteri(1), "")
        fatura("I2", "EA1", "EARSIVFATURA", "C2", "", "")
        fatura("I3", "EF2", "TEMELFATURA", "C1", "urn:mail:yok@test", "")
        fatura("I4", "KF1", "", "C1", "", "")
        fatura("I5", "EF0", "TICARIFATURA", "C1", musteri(1), "1000")

        ' the menu item shows only with the e-invoice modules of the licence: opened as its handler opens it
        Dim f = Formlar.FrmFaturaGidenKutusu
        f.MdiParent = ana
        f.Show()
        Assert.Equal(3, f.DataGridView1.Rows.Count)
        f.BtnGonder.PerformClick()

        Dim uuid1 = TestDb.Deger("SELECT UUID FROM TBL_SGFATURA WHERE IslemNo='I1'").ToString
        Dim uuid2 = TestDb.Deger("SELECT UUID FROM TBL_SGFATURA WHERE IslemNo='I2'").ToString
        ' Both invoices were inserted with an empty UUID, so these 36-character values come from
        ' the send.
        Assert.Matches("^[0-9a-f-]{36}$", uuid1)
        Assert.Matches("^[0-9a-f-]{36}$", uuid2)
        Assert.Equal("1000", TestDb.Deger("SELECT Fatura_Durum_Kodu FROM TBL_SGFATURA WHERE IslemNo='I1'"))
        Assert.Equal("Başarılı", TestDb.Deger("SELECT Fatura_Durum_Aciklamasi FROM TBL_SGFATURA WHERE IslemNo='I2'"))
        ' an alias that is no e-invoice user is refused: that invoice waits in the outbox
        Assert.Contains("EF2", TestOrtam.Mesajlar.Last())
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal("EF2", f.DataGridView1.Item("Fatura_No", 0).Value)

        ' the service keeps what was sent: its state answers with the scenario and number
        Assert.Equal("TICARIFATURA", Module1.Mim_EFaturaDurumSorgula(uuid1).profile_id)
        Assert.Equal("EA1", Module1.Mim_EArsivDurumSorgula(uuid2).id)

        f.ChkGonderilenler.Checked = True
        Assert.Equal(3, f.DataGridView1.Rows.Count)
        Assert.Equal("Başarılı", f.DataGridView1.Item("Fatura_Durum_Aciklamasi", 0).Value)
    End Sub

    <Fact>
    Public Sub Oneri_formu_oneriyi_kullanici_ve_sirketle_kaydeder()
        Dim ana = AnaPencere()
        Dim dosya = Path.Combine(Application.StartupPath, "GeriBildirim.txt")
        ' The file is deleted first, so its absence after the empty send shows that nothing was
        ' written, and the later read sees only this test's entry.
        File.Delete(dosya)
        ana.OnerimVarToolStripMenuItem.PerformClick()
        Dim f = Formlar.FrmGeriBildirim
        f.BtnGonder.PerformClick()
        Assert.False(File.Exists(dosya))
        f.TextBox1.Text = "Rapor"
        f.TextBox2.Text = "Kar raporu gruplara göre de alınsın."
        f.BtnGonder.PerformClick()
        Dim metin = File.ReadAllText(dosya)
        ' The saved line joins the user name and the subject with " | ", followed somewhere by the
        ' text itself.
        Assert.Contains(TestDb.KullaniciAdi & " | Rapor", metin)
        Assert.Contains("Kar raporu gruplara göre de alınsın.", metin)
    End Sub
End Class
