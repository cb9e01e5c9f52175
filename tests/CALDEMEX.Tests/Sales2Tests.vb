''' <summary>
''' The sales invoice (FrmSatisFaturasi) and the given return invoice (FrmVerilenIadeFaturasi):
''' opened as the program opens them, entered for a customer with two lines, saved with their
''' postings, listed and reopened, on the SQL Server stand-in.
''' </summary>
Public Class Sales2Tests

    ''' <summary>SalesTests' database, and the customer's tax number, a cash box and the company's invoice settings.</summary>
    Private Shared Sub Hazirla(ParamArray yetkiler() As String)
        SalesTests.Hazirla(yetkiler)
        TestDb.Deger("UPDATE TBLCARI SET Vergi_Kimlik_No='1234567890' WHERE Cari_Kod='M001'")
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Sirket_Kodu) VALUES ('K1', 'MERKEZ KASA', @p0)", TestDb.SirketKodu)
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1, Ebelge_Limit=100000")
    End Sub

    Private Shared Sub Satirlar(grid As DataGridView)
        SalesTests.Satirlar(grid, fiyat2:=True)
    End Sub

    Private Shared Function Sayi(sql As String, ParamArray p() As Object) As Double
        Return CDbl(If(TestDb.Deger(sql, p), 0))
    End Function

    <Fact>
    Public Sub Satis_faturasi_kasaya_kaydedilir_ve_listeden_acilir()
        Hazirla("315", "316")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[02] SATIS FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        Assert.True(f.Visible)
        Assert.Equal("S0-001", f.txtfaturano.Text)
        f.txtcarikod.Text = "M001"
        f.txtcariadi.Text = "MUSTERI A.S."
        f.CBoxKasa.SelectedValue = "K1"
        Satirlar(f.DataGridKalemler)
        f.Satirtoplamlarial()
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Assert.False(f.Visible)
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='02' AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(5.0, Sayi("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo), 2)
        ' Paid in cash: the account is debited and credited, the cash box takes the net amount.
        Assert.Equal(94.4, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(94.4, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(94.4, Sayi("SELECT SUM(Borc) FROM TBLKASAISL WHERE Kasa_Kodu='K1' AND Islem_No=@p0 AND F=0", islemNo), 2)
        SalesTests.Yeniden_ac(liste, islemNo)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal("ST2", g.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' saved again: the earlier copy is voided, the new one is live
        g.SfBtnKaydet.PerformClick()
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=1", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' a re-save that fails on the header (an empty special-base amount) keeps the earlier copy whole
        SalesTests.Yeniden_ac(liste, islemNo)
        g = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        g.txtozelmatrah.Text = ""
        Assert.ThrowsAny(Of Exception)(Sub() g.SfBtnKaydet.PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub

    <Fact>
    Public Sub Verilen_iade_faturasi_kaydedilir_ve_listeden_acilir()
        Hazirla("315", "316")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[06] VERILEN IADE FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenIadeFaturasi
        Assert.True(f.Visible)
        Assert.Equal("S0-001", f.txtfaturano.Text)
        SalesTests.Doldur(f, AddressOf f.Satirtoplamlarial, fiyat2:=True)
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='06' AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' The goods returned leave the stock at their purchase cost and the account is debited.
        Assert.Equal(5.0, Sayi("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(5.0, Sayi("SELECT MIN(Alis_Fiyat) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(94.4, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo), 2)
        f.Close()
        SalesTests.Yeniden_ac(liste, islemNo)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenIadeFaturasi
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal("ST2", g.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        g.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() g.SfBtnKaydet.PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub
    <Fact>
    Public Sub Ana_penceredeki_satis_faturasi_dugmesi_numarali_fatura_acar_ve_veresiye_kaydeder()
        Hazirla("314")
        Dim ana As New MDIAna
        ana.Show()
        ana.Btnsatisfatura.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        Assert.True(f.Visible)
        Assert.Same(ana, f.MdiParent)
        Assert.Equal("S0-001", f.txtfaturano.Text)
        SalesTests.Doldur(f, AddressOf f.Satirtoplamlarial, fiyat2:=True)
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        ' On credit: the account is only debited and no cash movement is written.
        Assert.Equal(94.4, Sayi("SELECT SUM(Borc_Bakiye) - SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLKASAISL")))
        ana.Dispose()
    End Sub

    ''' <summary>Saves a sales waybill of the two lines and leaves it chosen in FrmIrsaliyeler's sales tab.</summary>
    Private Shared Function Irsaliye_secili() As FrmIrsaliyeler
        Dim liste As FrmIrsaliyeler = CALDEMEX.My.MyProject.Forms.FrmIrsaliyeler
        liste.Show()
        liste.ComboBox1.Text = "[16] SATIS IRSALIYESI"
        liste.Ekle()
        Dim irs = CALDEMEX.My.MyProject.Forms.FrmSatisIrsaliyesi
        SalesTests.Doldur(irs, AddressOf irs.Satirtoplamlarial, fiyat2:=True)
        irs.BtnKaydet.PerformClick()
        irs.Close()
        liste.TabControl1.SelectedIndex = 1
        liste.YeniLoad()
        liste.DataGridSatisIrsaliyeler.CurrentCell = liste.DataGridSatisIrsaliyeler.Rows(0).Cells("IslemNo")
        Return liste
    End Function

    <Fact>
    Public Sub Satis_irsaliyesi_irsaliyeler_listesinden_satis_faturasina_donusur()
        Hazirla("311", "312", "313")
        Dim liste = Irsaliye_secili()
        liste.SatısFaturasıToolStripMenuItem.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        Assert.True(f.Visible)
        Assert.Equal("M001", f.txtcarikod.Text)
        Assert.Equal("S0-001", f.txtfaturano.Text)
        Dim kodlar = Enumerable.Range(0, 2).Select(Function(i) CStr(f.DataGridKalemler.Item("Stok_Kodu", i).Value)).OrderBy(Function(k) k)
        Assert.Equal({"ST1", "ST2"}, kodlar)
        f.Satirtoplamlarial()
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(CStr(liste.DataGridSatisIrsaliyeler.CurrentRow.Cells("IslemNo").Value), TestDb.Deger("SELECT Irs_IslemNo FROM TBL_FATIRSHAR WHERE Fat_IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(94.4, Sayi("SELECT Net_Tutar FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo), 2)
    End Sub
    ''' <summary>Picks the row of the list's grid whose column holds this value.</summary>
    Private Shared Sub Sec(grid As DataGridView, kolon As String, deger As String)
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(kolon).Value) = deger).Cells(kolon)
    End Sub

    <Fact>
    Public Sub Satis_faturasina_stok_listesinden_secilen_urun_satira_yazilir_ve_liste_kapanir()
        Hazirla("315", "316")
        ' the stock list holds stock kept in a warehouse: a warehouse and an opening movement
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Sirket_Kodu) VALUES ('D1', 'MERKEZ DEPO', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, Birim, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, F, Sirket_Kodu) VALUES ('ST2', 'URUN ST2', @p0, 'Acılıs', 'ADET', 7, 0, 'D1', 'MERKEZ DEPO', 0, @p1)", Now, TestDb.SirketKodu)
        TestDb.Deger("UPDATE TBLKLLNC SET StokListesiAlanlari='Stok_Kodu,Stok_Adi,Miktar'")
        TestDb.Deger("UPDATE TBLSTOK SET Kdv_Oran1=18, Satis_Fiyati1=20")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[02] SATIS FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        f.txtcarikod.Text = "M001" : f.txtcariadi.Text = "MUSTERI A.S."
        ' A double click on the empty stock code cell of a line opens the stock list for the invoice.
        Dim g = f.DataGridKalemler
        If g.Rows(0).IsNewRow Then g.Rows.Insert(0, 1)
        g.Item("Tur", 0).Value = "Malzeme"
        g.CurrentCell = g.Item("Stok_Kodu", 0)
        GetType(FrmSatisFaturasi).GetMethod("DataGridkalemler_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {g, New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, 0)})
        Dim stoklar = CALDEMEX.My.MyProject.Forms.FrmStokListesi
        Assert.True(stoklar.Visible)
        Sec(stoklar.DataGridStoklar, "Stok_Kodu", "ST2")
        stoklar.Gonder()
        Assert.Equal("URUN ST2", g.Item("Stok_Adi", 0).Value)
        Assert.False(stoklar.Visible)
    End Sub

    <Fact>
    Public Sub Proforma_ve_satis_irsaliyesinde_vergi_kodu_listeden_satira_yazilir()
        Hazirla("311", "312", "315", "316")
        TestDb.Deger("INSERT INTO TBLVERGILER (Vergi_Kodu, Vergi_Aciklamasi, Vergi_Orani, Istisna_Zorunlulugu) VALUES ('0071', 'OTV 1', 25, 1), ('9015', 'KDV TEVKIFAT', 0, 1)")
        TestDb.Deger("INSERT INTO TBLMUAFIYET (Aciklama, Kod, Tur) VALUES ('ISTISNA', '101', 'OTV')")
        ' The lines grids show the columns the user has chosen.
        TestDb.Deger("UPDATE TBLKLLNC SET FaturaAlanlari=@p0, IrsaliyeAlanlari=@p0", "Tur,Stok_Kodu,Stok_Adi,Miktar,Birim,Birim_Fiyat2,Kdv,Vergi_Kodu,Vergi_Orani,ReasonCode")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[10] VERILEN PROFORMA FATURA"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim p = CALDEMEX.My.MyProject.Forms.FrmVerilenProformaFatura
        Satirlar(p.DataGridKalemler)
        ' Entering the empty tax cell of a filled line opens the tax list for this form.
        p.DataGridKalemler.CurrentCell = p.DataGridKalemler.Item("Vergi_Kodu", 0)
        Dim vergi = CALDEMEX.My.MyProject.Forms.FrmVergiListesi
        Assert.Equal("Verilen Proforma Fatura", vergi.TextBox1.Text)
        Sec(vergi.DataGridView1, "Vergi_Kodu", "0071")
        vergi.Gonder()
        Assert.Equal("0071", p.DataGridKalemler.Item("Vergi_Kodu", 0).Value)
        ' A code that needs an exemption opens the exemption list, whose pick is the line's reason.
        Dim muaf = CALDEMEX.My.MyProject.Forms.FrmMuafiyetler
        Assert.True(muaf.Visible)
        Sec(muaf.DataGridView1, "Kod", "101")
        muaf.Gonder()
        Assert.Equal("101", p.DataGridKalemler.Item("ReasonCode", 0).Value)

        Dim irsaliyeler As FrmIrsaliyeler = CALDEMEX.My.MyProject.Forms.FrmIrsaliyeler
        irsaliyeler.Show()
        irsaliyeler.ComboBox1.Text = "[16] SATIS IRSALIYESI"
        irsaliyeler.Ekle()
        Dim irs = CALDEMEX.My.MyProject.Forms.FrmSatisIrsaliyesi
        Satirlar(irs.DataGridKalemler)
        ' The waybill's tax cell opens the list with this tag (its CellEnter); the pick goes to the current line.
        Dim satir = irs.DataGridKalemler.CurrentCell.RowIndex
        vergi = CALDEMEX.My.MyProject.Forms.FrmVergiListesi
        vergi.TextBox1.Text = "Satıs Irsaliyesi"
        vergi.Show()
        Sec(vergi.DataGridView1, "Vergi_Kodu", "9015")
        vergi.Gonder()
        Assert.Equal("9015", irs.DataGridKalemler.Item("Vergi_Kodu", satir).Value)
        ' The withholding code opens the withholding list for the waybill.
        Assert.Equal("Satıs Irsaliyesi", CALDEMEX.My.MyProject.Forms.FrmKdvTevkifatListesi.TextBox1.Text)
        Assert.True(CALDEMEX.My.MyProject.Forms.FrmKdvTevkifatListesi.Visible)
    End Sub
    <Fact>
    Public Sub Yeniden_kaydedilen_iade_faturasi_onceki_kasa_hareketini_iptal_eder()
        Hazirla("315", "316")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[06] VERILEN IADE FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenIadeFaturasi
        f.txtcarikod.Text = "M001"
        f.txtcariadi.Text = "MUSTERI A.S."
        f.CBoxKasa.SelectedValue = "K1"
        Satirlar(f.DataGridKalemler)
        f.Satirtoplamlarial()
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        f.Close()
        SalesTests.Yeniden_ac(liste, islemNo)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenIadeFaturasi
        Assert.Equal("K1", g.CBoxKasa.SelectedValue)
        g.DataGridKalemler.Item("Miktar", 0).Value = "4"
        g.Satirtoplamlarial()
        g.SfBtnKaydet.PerformClick()
        ' Only the new copy's movements stay live: one cash movement, one account movement.
        Assert.Equal(118.0, Sayi("SELECT SUM(Borc) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0", islemNo), 2)
        Assert.Equal(94.4, Sayi("SELECT SUM(Borc) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=1", islemNo), 2)
        Assert.Equal(118.0, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", islemNo), 2)
        Assert.Equal(7.0, Sayi("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo), 2)
    End Sub
    ''' <summary>A new sales invoice of the two lines for the customer, from FrmFaturalar, saved with the queued answers.</summary>
    Private Shared Function Satis_faturasi_kaydet(ParamArray cevaplar() As DialogResult) As FrmSatisFaturasi
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[02] SATIS FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        SalesTests.Doldur(f, AddressOf f.Satirtoplamlarial, fiyat2:=True)
        For Each c In cevaplar
            TestOrtam.Cevaplar.Enqueue(c)
        Next
        f.SfBtnKaydet.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub Satis_faturasi_hesap_limitinde_durur_ebelge_limitinde_sorar()
        Hazirla("315", "316")
        ' An open balance of 950 and a limit of 1000: this invoice (94,40) would pass the limit.
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=1000")
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, Borc_Bakiye, Alacak_Bakiye, IslemNo, Sirket_Kodu, F) VALUES ('M001', 950, 0, 'ESKI', @p0, 0)", TestDb.SirketKodu)
        Dim f = Satis_faturasi_kaydet()
        Assert.True(f.Visible)
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Hesap Limiti Aşılmaktadır"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        f.Close()
        ' No open balance and a limit of 90: this invoice alone passes it.
        TestDb.Deger("DELETE FROM TBLCARIHAR")
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=90")
        TestOrtam.Mesajlar.Clear()
        f = Satis_faturasi_kaydet()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Hesap Limiti Aşılmaktadır"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        f.Close()
        ' Within the account limit but over the day's e-document limit: the user is asked, and No stops the save.
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=0")
        TestDb.Deger("UPDATE TBLSRKT SET Ebelge_Limit=50")
        TestOrtam.Mesajlar.Clear()
        f = Satis_faturasi_kaydet(DialogResult.Yes, DialogResult.No)
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Ebelge Limiti Aşılmaktadır"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        f.Close()
        ' Yes goes on with the save.
        f = Satis_faturasi_kaydet(DialogResult.Yes, DialogResult.Yes)
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE F=0")))
    End Sub

    ''' <summary>An empty unit on the first line, confirmed, still leaves the zero-VAT second line needing its exemption code.</summary>
    <Fact>
    Public Sub Satis_faturasinda_onaylanan_bos_birimden_sonraki_satirin_kdv_muafiyeti_istenir()
        Hazirla("315", "316")
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[02] SATIS FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        SalesTests.Doldur(f, AddressOf f.Satirtoplamlarial, fiyat2:=True)
        f.ComboBox6.Text = "SATIS"
        f.DataGridKalemler.Item("Birim", 0).Value = ""
        f.DataGridKalemler.Item("Kdv", 1).Value = "0"
        f.Satirtoplamlarial()
        f.SfBtnKaydet.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Bos Birim"))
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kdv Muafiyet Kod"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        ' with the exemption code the same invoice is saved
        f.TextBox8.Text = "351"
        f.SfBtnKaydet.PerformClick()
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE F=0")))
    End Sub
End Class
