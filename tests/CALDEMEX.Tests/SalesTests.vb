''' <summary>
''' The outgoing documents: the service, price-difference, maturity-difference and proforma invoices
''' opened from FrmFaturalar, the sales and the given return waybills opened from FrmIrsaliyeler,
''' each entered for a customer with two lines, saved and reopened, on the SQL Server stand-in.
''' </summary>
Public Class SalesTests

    ''' <summary>A fresh database with the number series, a customer, two stock cards and these rights (Sales2Tests too).</summary>
    Friend Shared Sub Hazirla(ParamArray yetkiler() As String)
        ' Default form instances left open by an earlier test would be reused.
        For Each onceki In Application.OpenForms.Cast(Of Form)().ToList()
            ' ToList copies the open forms first, because each Close takes a form out of
            ' Application.OpenForms, and changing that collection while looping over it would
            ' throw. FrmGiris is the only default instance left open.
            If onceki IsNot CALDEMEX.My.MyProject.Forms.FrmGiris Then onceki.Close()
        Next
        ' TestDb.Ac runs before TestOrtam.Basla, and every insert below goes into the database it
        ' opened.
        TestDb.Ac()
        TestOrtam.Basla()
        ' Each number series starts at 0 with prefix "S". The first invoice, waybill and
        ' transaction numbers are therefore the "S0-001" the tests assert.
        For Each seriAdi As String In {"ISLEM NO", "SATIS FATURA NO", "IRSALIYE"}
            TestDb.NoSerisi(seriAdi, "S", 0)
        Next
        ' TL gets a rate of 1, so TL amounts need no conversion.
        TestDb.Deger("INSERT INTO TBLDOVKUR (Sembol, Para_Adi, Tur_1, Sirket_Kodu) VALUES ('TL', 'TURK LIRASI', 1, @p0)", TestDb.SirketKodu)
        ' The customer starts with Kilit 'Pasif' and Cari_Tipi 'Alıcı'. The lock tests set Kilit
        ' to 'Etkin', and the empty-type tests set Cari_Tipi to NULL.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, Kilit, Sirket_Kodu) VALUES ('M001', 'MUSTERI A.S.', 'Alıcı', 'Pasif', @p0)", TestDb.SirketKodu)
        For Each s In {"ST1", "ST2"}
            ' Each card is named "URUN " plus its code, which matches the Stok_Adi that Satirlar
            ' types. ADET is both its price unit and Birim1.
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Fiyat_Birimi, Birim1, Birim2, Birim3, Alis_Fiyati1, Sirket_Kodu) VALUES (@p0, @p1, 'ADET', 'ADET', 'KOLI', 'PALET', 5, @p2)", s, "URUN " & s, TestDb.SirketKodu)
        Next
        ' The tests pass "315" and "316" for the invoice forms and "311" and "312" for the waybill
        ' forms, sometimes with extra codes.
        TestDb.Yetkiler(yetkiler)
    End Sub

    ''' <summary>Two lines of 2 x 10 (ST1) and 3 x 20 (ST2) at 18 % VAT: net 94,40 (fiyat2: the price also in Birim_Fiyat2).</summary>
    Friend Shared Sub Satirlar(grid As DataGridView, Optional fiyat2 As Boolean = False)
        ' Rows.Insert(i, 1) adds one row at index i, so the two lines sit at 0 and 1, ahead of the
        ' grid's new-row line.
        For i = 0 To 1
            grid.Rows.Insert(i, 1)
            grid.Item("Tur", i).Value = "Malzeme"
            grid.Item("Stok_Kodu", i).Value = "ST" & (i + 1)
            grid.Item("Stok_Adi", i).Value = "URUN ST" & (i + 1)
            grid.Item("Miktar", i).Value = CStr(2 + i)
            grid.Item("Birim", i).Value = "ADET"
            grid.Item("Birim_Fiyat", i).Value = CStr(10 * (i + 1))
            If fiyat2 Then grid.Item("Birim_Fiyat2", i).Value = CStr(10 * (i + 1))
            grid.Item("Kdv", i).Value = "18"
            grid.Item("Kdv_D_H", i).Value = "Hariç"
            ' Tutar starts at "0". The form's totalling, run afterwards by Doldur, is what the
            ' saved 94.40 comes from.
            grid.Item("Tutar", i).Value = "0"
        Next
    End Sub

    ''' <summary>Enters the customer and the two lines on a document form and totals them with its satirToplamlari.</summary>
    Friend Shared Sub Doldur(f As Form, satirToplamlari As Action, Optional fiyat2 As Boolean = False)
        ' Bul searches nested containers, so the same code fills any document form that has these
        ' control names.
        Bul(f, "txtcarikod").Text = "M001"
        Bul(f, "txtcariadi").Text = "MUSTERI A.S."
        Satirlar(CType(Bul(f, "DataGridKalemler"), DataGridView), fiyat2)
        ' The totals must run after the lines are in, because the save that follows uses what they
        ' produce.
        satirToplamlari()
    End Sub

    Friend Shared Function ListeAc() As FrmFaturalar
        ' This is the default instance from My.Forms. Hazirla closes it between tests, and later
        ' tests get the same one back here.
        Dim l As FrmFaturalar = CALDEMEX.My.MyProject.Forms.FrmFaturalar
        l.Show()
        ' The short wait gives the shown list time to load before callers pick a document type.
        TestOrtam.Bekle(50)
        Return l
    End Function

    ''' <summary>Closes the form (if given), lists the sales invoices and opens the saved one as FrmFaturalar does.</summary>
    Friend Shared Sub Yeniden_ac(liste As FrmFaturalar, islemNo As String, Optional f As Form = Nothing)
        ' The form is closed only when one is given. The service and difference invoices close
        ' themselves on save, while the proforma stays open.
        f?.Close()
        ' The list is refreshed so that the row saved a moment ago is in DataGridSatisFaturalari.
        liste.Yenile()
        Dim grid = liste.DataGridSatisFaturalari
        ' First throws when no row carries the number, so a document missing from the list fails
        ' the test here.
        Dim satir = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("IslemNo").Value) = islemNo)
        ' Incele opens the row under the current cell, so that row must be made current first.
        grid.CurrentCell = satir.Cells("IslemNo")
        liste.Incele()
        TestOrtam.Bekle(50)
    End Sub

    <Fact>
    Public Sub Verilen_hizmet_faturasi_kaydedilir_ve_listeden_acilir()
        ' "1700" is added to the two invoice rights here and in the limit test below.
        Hazirla("315", "316", "1700")
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[09] VERILEN HIZMET FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenHizmetFaturasi
        Assert.True(f.Visible)
        ' The number is shown as soon as the form opens, taken from the "S" series that starts at
        ' 0.
        Assert.Equal("S0-001", f.txtfaturano.Text)
        Doldur(f, AddressOf f.Satirtoplamlarial)
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Dim islemNo = f.TxtIslemNo.Text
        ' Only live rows are counted, those with F = 0. A re-save is expected to move the earlier
        ' postings to F = 1.
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo)), 2)
        ' The service invoice takes its lines out of stock: 2 of ST1 plus 3 of ST2 gives 5.
        Assert.Equal(5.0, CDbl(TestDb.Deger("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo)), 2)
        Assert.True(f.IsDisposed) ' the save closes the form
        Yeniden_ac(liste, islemNo)
        ' f is disposed by now, so this My.Forms access returns the new instance that Incele
        ' filled.
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenHizmetFaturasi
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal("ST2", g.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        g.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() g.BtnKaydet.PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub

    <Fact>
    Public Sub Verilen_hizmet_faturasi_bakiyesiz_caride_hesap_limitinde_durur()
        Hazirla("315", "316", "1700")
        ' no open balance and a limit of 90: the invoice of 94,40 alone passes it
        TestDb.Deger("UPDATE TBLCARI SET Hesap_Limiti=90")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[09] VERILEN HIZMET FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenHizmetFaturasi
        Doldur(f, AddressOf f.Satirtoplamlarial)
        f.BtnKaydet.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Hesap Limiti Aşılmaktadır"))
        ' A refused save writes no header at all, so the whole table is empty.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        ' The refused save leaves the form open, unlike a successful one.
        f.Close()
    End Sub

    <Fact>
    Public Sub Verilen_fiyat_farki_faturasi_kaydedilir_ve_listeden_acilir()
        Hazirla("315", "316")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[14] VERILEN FIYAT FARKI FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenFiyatFarkiFaturasi
        Assert.True(f.Visible)
        Doldur(f, AddressOf f.Satirtoplamlarial)
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Dim islemNo = f.TxtIslemNo.Text
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='14' AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo)), 2)
        ' Unlike the service invoice, a price difference writes no stock movement for its two
        ' stock lines, checked without any F filter.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo=@p0", islemNo)))
        Assert.True(f.IsDisposed) ' the save closes the form
        Yeniden_ac(liste, islemNo)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenFiyatFarkiFaturasi
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal("ST2", g.DataGridKalemler.Item("Stok_Kodu", 1).Value)
    End Sub

    <Fact>
    Public Sub Verilen_vade_farki_faturasi_kaydedilir_ve_listeden_acilir()
        Hazirla("315", "316")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[07] VERILEN VADE FARKI FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenVadeFarkiFaturasi
        Assert.True(f.Visible)
        f.txtcarikod.Text = "M001"
        f.txtcariadi.Text = "MUSTERI A.S."
        ' Maturity-difference lines are amount-only: no stock code or quantity, just a Tur of
        ' "Vade Farkı", a Tutar of 50 or 100, 18 % VAT and no extra tax.
        For i = 0 To 1
            f.DataGridKalemler.Rows.Insert(i, 1)
            f.DataGridKalemler.Item("Tur", i).Value = "Vade Farkı"
            f.DataGridKalemler.Item("Tutar", i).Value = CStr(50 * (i + 1))
            f.DataGridKalemler.Item("Kdv", i).Value = "18"
            f.DataGridKalemler.Item("Vergi_Orani", i).Value = "0"
        Next
        ' This form's totalling routine is named Satirtoplamial, not Satirtoplamlarial as on the
        ' other forms.
        f.Satirtoplamial()
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Dim islemNo = f.TxtIslemNo.Text
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='07' AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' The lines total 50 + 100 = 150, and 18 % VAT adds 27, so the customer is debited 177.
        Assert.Equal(177.0, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo)), 2)
        Assert.True(f.IsDisposed) ' the save closes the form
        Yeniden_ac(liste, islemNo)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenVadeFarkiFaturasi
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal(100.0, CDbl(g.DataGridKalemler.Item("Tutar", 1).Value), 2)
        ' every line's tax adds up: an extra tax of 10 % gives 5 + 10, withholding half the VAT 4.5 + 9
        For i = 0 To 1
            g.DataGridKalemler.Item("Vergi_Orani", i).Value = "10"
        Next
        g.Satirtoplamial()
        ' A 10 % extra tax on 50 and 100 gives 5 + 10 = 15.
        Assert.Equal(15.0, CDbl(g.TxtToplamEkVergiler.Text), 2)
        For i = 0 To 1
            ' With Vergi_Kodu 9015 the rate of 50 is taken against each line's VAT of 9 and 18.
            ' The total of 13.5 is stored negative in T_Tevkifat and comes off the debit: 177 −
            ' 13.5 = 163.5.
            g.DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015"
            g.DataGridKalemler.Item("Vergi_Orani", i).Value = "50"
        Next
        g.Satirtoplamial()
        ' This re-save keeps the same IslemNo, so the checks below still select by islemNo.
        g.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Assert.Equal(-13.5, CDbl(TestDb.Deger("SELECT T_Tevkifat FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)), 2)
        Assert.Equal(163.5, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo)), 2)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        Yeniden_ac(liste, islemNo)
        ' The earlier save closed the form, so the document is reopened before the failing
        ' re-save.
        Dim h = CALDEMEX.My.MyProject.Forms.FrmVerilenVadeFarkiFaturasi
        h.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() h.BtnKaydet.PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub

    <Fact>
    Public Sub Verilen_proforma_fatura_kaydedilir_ve_listeden_acilir()
        Hazirla("315", "316")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[10] VERILEN PROFORMA FATURA"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenProformaFatura
        Assert.True(f.Visible)
        Doldur(f, AddressOf f.Satirtoplamlarial)
        ' The proforma's save button is Button9 rather than BtnKaydet.
        f.Button9.PerformClick()
        TestOrtam.Bekle(100)
        Dim islemNo = f.TxtIslemNo.Text
        Assert.Equal("S0-001", TestDb.Deger("SELECT Fatura_No FROM TBL_SGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='10' AND F=0", islemNo))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' A proforma posts nothing to the account or the stock.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLCARIHAR WHERE IslemNo=@p0", islemNo)))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo=@p0", islemNo)))
        ' After the save the proforma stays open, with GroupBox13 shown.
        Assert.True(f.GroupBox13.Visible)
        ' f is passed because the proforma does not close itself on save.
        Yeniden_ac(liste, islemNo, f)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenProformaFatura
        Assert.Equal("M001", g.txtcarikod.Text)
        Assert.Equal("ST2", g.DataGridKalemler.Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        g.DataGridKalemler.Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() g.Button9.PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub

    ''' <summary>Enters a waybill of the given type from FrmIrsaliyeler for the customer with two lines, saves it,
    ''' checks its header, lines and postings, and reopens it from the list.</summary>
    Private Shared Sub Irsaliye(tur As String, kod As String, Optional cariTipiBos As Boolean = False)
        ' Waybills need only the waybill rights, "311" and "312".
        Hazirla("311", "312")
        If cariTipiBos Then TestDb.Deger("UPDATE TBLCARI SET Cari_Tipi=NULL WHERE Cari_Kod='M001'")
        ' Both flags are set before the form opens, and the stock and account postings asserted
        ' below are checked with both on.
        TestDb.Deger("UPDATE TBLSRKT SET IrsKalemleriDahil=1, Ch_Irs_Degeri=1")
        Dim liste As FrmIrsaliyeler = CALDEMEX.My.MyProject.Forms.FrmIrsaliyeler
        liste.Show()
        liste.ComboBox1.Text = tur
        liste.Ekle()
        ' Acik picks the default instance of the form that Ekle opened for this code.
        Dim f = Acik(kod)
        Assert.True(f.Visible)
        Assert.Equal("S0-001", Bul(f, "txtirsaliyeno").Text)
        ' Satirtoplamlarial belongs to each concrete form type, so f is cast to the type that
        ' matches the code before the totals are bound.
        If kod = "16" Then Doldur(f, AddressOf CType(f, FrmSatisIrsaliyesi).Satirtoplamlarial) Else Doldur(f, AddressOf CType(f, FrmVerilenIadeIrsaliyesi).Satirtoplamlarial)
        CType(Bul(f, "BtnKaydet"), Button).PerformClick()
        TestOrtam.Bekle(100)
        ' The number is read after the save, for the database queries below.
        Dim islemNo = Bul(f, "TxtIslemNo").Text
        Assert.Equal("S0-001", TestDb.Deger("SELECT Irsaliye_No FROM TBL_SGIRSALIYE WHERE IslemNo=@p0 AND Irsaliye_Turu=@p1 AND F=0", islemNo, kod))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' Both waybills take the goods out of stock and debit the customer.
        Assert.Equal(5.0, CDbl(TestDb.Deger("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo)), 2)
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", islemNo)), 2)
        ' The waybill forms are closed here explicitly before the list is reloaded.
        f.Close()
        ' The second tab is selected before YeniLoad, and the saved row is then looked up in
        ' DataGridSatisIrsaliyeler.
        liste.TabControl1.SelectedIndex = 1
        liste.YeniLoad()
        Dim grid = liste.DataGridSatisIrsaliyeler
        ' As in Yeniden_ac, the matching row's IslemNo cell is made current so that Incele opens
        ' that document.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("IslemNo").Value) = islemNo).Cells("IslemNo")
        liste.Incele()
        Dim g = Acik(kod)
        Assert.Equal("M001", Bul(g, "txtcarikod").Text)
        Assert.Equal("ST2", CType(Bul(g, "DataGridKalemler"), DataGridView).Item("Stok_Kodu", 1).Value)
        ' a re-save that fails on a line (no VAT rate) keeps the earlier copy whole
        CType(Bul(g, "DataGridKalemler"), DataGridView).Item("Kdv", 1).Value = ""
        Assert.ThrowsAny(Of Exception)(Sub() CType(Bul(g, "BtnKaydet"), Button).PerformClick())
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDIRSALIYE WHERE IslemNo=@p0 AND F=0", islemNo)))
    End Sub

    Private Shared Function Acik(kod As String) As Form
        ' Only "16" gives the sales waybill. Any other code gives the issued return waybill.
        If kod = "16" Then Return CALDEMEX.My.MyProject.Forms.FrmSatisIrsaliyesi
        Return CALDEMEX.My.MyProject.Forms.FrmVerilenIadeIrsaliyesi
    End Function

    Friend Shared Function Bul(f As Form, ad As String) As Control
        ' Find with True searches all child containers. First throws when nothing matches, so a
        ' missing control name stops the test.
        Return f.Controls.Find(ad, True).First()
    End Function

    <Fact>
    Public Sub Satis_irsaliyesi_kaydedilir_ve_listeden_acilir()
        Irsaliye("[16] SATIS IRSALIYESI", "16")
    End Sub

    <Fact>
    Public Sub Tipi_bos_cariye_satis_irsaliyesi_cari_hesaba_islenir()
        Irsaliye("[16] SATIS IRSALIYESI", "16", True)
    End Sub

    <Fact>
    Public Sub Verilen_iade_irsaliyesi_kaydedilir_ve_listeden_acilir()
        Irsaliye("[23] VERILEN IADE IRSALIYESI", "23")
    End Sub

    <Fact>
    Public Sub Satis_irsaliyelerinde_birim_yeniden_secilince_puan_bir_kez_secilmis_gibi_kalir()
        Hazirla("311", "312")
        For Each b In {"ADET", "KOLI"}
            ' Both units are entered with their name as their code, so either can be picked in the
            ' unit cell.
            TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES (@p0, @p0, '', @p1)", b, TestDb.SirketKodu)
        Next
        ' The box now holds 12 units and each card has a sale price of 10 for the repricing that
        ' the unit picks trigger.
        TestDb.Deger("UPDATE TBLSTOK SET Birim2_Miktar=12, Satis_Fiyati1=10")
        ' Both waybill forms are opened new, and the loop below works on their unsaved grids.
        Irsaliyeleri_ac()
        With CALDEMEX.My.MyProject.Forms
            For Each f As Form In {.FrmSatisIrsaliyesi, .FrmVerilenIadeIrsaliyesi}
                ' a line with points ends with the points one pick of the box gives
                Dim g = CType(Bul(f, "DataGridKalemler"), DataGridView)
                Satirlar(g)
                g.Item("Puan", 0).Value = 4
                PurchaseTests.BirimSec(g, 0, "KOLI")
                ' birKez is whatever one ADET-to-KOLI pick makes of the 4 points. The assertion
                ' only requires that going to ADET and back gives that same value, not a scaled-up
                ' one.
                Dim birKez = CDbl(g.Item("Puan", 0).Value)
                PurchaseTests.BirimSec(g, 0, "ADET")
                PurchaseTests.BirimSec(g, 0, "KOLI")
                Assert.Equal(birKez, CDbl(g.Item("Puan", 0).Value))
            Next
        End With
    End Sub

    ''' <summary>
    ''' boy is put into the SQL text as a literal, so the two cases store either 0 or no value as
    ''' ST1's box size.
    ''' </summary>
    <Theory, InlineData("0"), InlineData("NULL")>
    Public Sub Iade_belgelerinde_birim_katsayisi_sifir_olan_kalem_sonraki_kalemlerin_stok_hareketini_kesmez(boy As String)
        Hazirla("311", "312", "315", "316")
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1, IrsKalemleriDahil=1")
        ' ST1's box has no size entered on its card (0 or none at all); each return (and the sales waybill) takes ST1 in boxes, then ST2
        TestDb.Deger("UPDATE TBLSTOK SET Birim2_Miktar=" & boy & " WHERE Stok_Kodu='ST1'")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[06] VERILEN IADE FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        ' The return invoice and both waybills are now open, matching the three entries of the
        ' loop below.
        Irsaliyeleri_ac()
        With CALDEMEX.My.MyProject.Forms
            ' Each entry holds the form, its totalling routine and its save button's name. The
            ' return invoice saves through SfBtnKaydet.
            For Each b In {Tuple.Create(Of Form, Action, String)(.FrmVerilenIadeFaturasi, AddressOf .FrmVerilenIadeFaturasi.Satirtoplamlarial, "SfBtnKaydet"),
                           Tuple.Create(Of Form, Action, String)(.FrmSatisIrsaliyesi, AddressOf .FrmSatisIrsaliyesi.Satirtoplamlarial, "BtnKaydet"),
                           Tuple.Create(Of Form, Action, String)(.FrmVerilenIadeIrsaliyesi, AddressOf .FrmVerilenIadeIrsaliyesi.Satirtoplamlarial, "BtnKaydet")}
                ' The transaction number is read before the save, since it is already on the new
                ' form.
                Dim islemNo = Bul(b.Item1, "TxtIslemNo").Text
                Doldur(b.Item1, b.Item2, fiyat2:=True)
                CType(Bul(b.Item1, "DataGridKalemler"), DataGridView).Item("Birim", 0).Value = "KOLI"
                b.Item2.Invoke()
                ' Earlier messages are dropped so that the assertion below sees only what this
                ' save reports.
                TestOrtam.Mesajlar.Clear()
                CType(Bul(b.Item1, b.Item3), Button).PerformClick()
                TestOrtam.Bekle(100)
                ' the boxed line is refused with a message; the line after it still leaves the stock
                Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Birim Bilgilerini Guncelleyiniz"))
                Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo=@p0 AND Stok_Kodu='ST1' AND F=0", islemNo)))
                ' The ST2 line after the refused one still takes its 3 units out of stock.
                Assert.Equal(3.0, CDbl(TestDb.Deger("SELECT SUM(Cikis_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND Stok_Kodu='ST2' AND F=0", islemNo)), 2)
            Next
        End With
    End Sub

    ''' <summary>Opens a new issued return, proforma and price difference invoice from the invoice list and
    ''' a new sales and issued return waybill from the waybill list.</summary>
    Private Shared Sub Belgeleri_ac()
        Dim liste = ListeAc()
        ' All three invoice types are opened from the same list instance, one after another.
        For Each tur In {"[06] VERILEN IADE FATURASI", "[10] VERILEN PROFORMA FATURA", "[14] VERILEN FIYAT FARKI FATURASI"}
            liste.ComboBox1.Text = tur
            liste.EkleToolStripMenuItem1.PerformClick()
        Next
        Irsaliyeleri_ac()
    End Sub

    ''' <summary>Opens a new sales and issued return waybill from the waybill list.</summary>
    Private Shared Sub Irsaliyeleri_ac()
        Dim irsaliyeler As FrmIrsaliyeler = CALDEMEX.My.MyProject.Forms.FrmIrsaliyeler
        irsaliyeler.Show()
        For Each tur In {"[16] SATIS IRSALIYESI", "[23] VERILEN IADE IRSALIYESI"}
            irsaliyeler.ComboBox1.Text = tur
            ' Ekle opens a new waybill of the type set in ComboBox1.
            irsaliyeler.Ekle()
        Next
    End Sub

    <Fact>
    Public Sub Barkod_okutulan_urun_satis_belgelerine_kalem_olarak_eklenir()
        Hazirla("311", "312", "315", "316")
        ' The card for ST1 gets a barcode, a type, 18 % VAT and a sale price of 10.
        TestDb.Deger("UPDATE TBLSTOK SET Barkod='8690001', Stok_Turu='Ticari Mal', Kdv_Oran1=18, Satis_Fiyati1=10 WHERE Stok_Kodu='ST1'")
        ' the line columns the user shows (saved by the documents' column panel)
        TestDb.Deger("UPDATE TBLKLLNC SET FaturaAlanlari=@p0, IrsaliyeAlanlari=@p0", "Tur,Stok_Kodu,Stok_Adi,Miktar,Birim,Birim_Fiyat2,Kdv,Tutar")
        Belgeleri_ac()
        With CALDEMEX.My.MyProject.Forms
            For Each f As Form In {.FrmVerilenIadeFaturasi, .FrmVerilenProformaFatura, .FrmVerilenFiyatFarkiFaturasi, .FrmSatisIrsaliyesi, .FrmVerilenIadeIrsaliyesi}
                ' the barcode box takes the scanned code; the scanner ends it with Enter
                Dim kutu = CType(Bul(f, "TextBox62"), TextBox)
                kutu.Text = "8690001"
                ' The handler is a non-public instance method, so it is found and invoked through
                ' reflection with an Enter key event, as a scan would send.
                f.GetType().GetMethod("TextBox62_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {kutu, New KeyEventArgs(Keys.Enter)})
                Assert.Equal("ST1", CType(Bul(f, "DataGridKalemler"), DataGridView).Item("Stok_Kodu", 0).Value)
            Next
        End With
    End Sub

    ''' <summary>ST1 is priced per KOLI (60) and holds 12 ADET; line 0 of the grid gets it at 2 KOLI
    ''' with 12 points a unit, then its unit is changed to ADET and back to KOLI, each change
    ''' repriced by the form's birimHesapla as the Birim cell's end of edit does (PurchaseTests too).</summary>
    Friend Shared Sub Birim_gidip_doner(g As DataGridView, birimHesapla As Action)
        ' ST1 is repriced per KOLI at 60, with 12 ADET in a KOLI. Converting to ADET should
        ' therefore give 60 / 12 = 5.
        TestDb.Deger("UPDATE TBLSTOK SET Fiyat_Birimi='KOLI', Birim1='ADET', Birim2='KOLI', Birim2_Miktar=12, Satis_Fiyati1=60, Alis_Fiyati1=60 WHERE Stok_Kodu='ST1'")
        If g.Rows.Count = 0 OrElse g.Rows(0).IsNewRow Then g.Rows.Insert(0, 1)
        For Each h In {"Tur|Malzeme", "Stok_Kodu|ST1", "Stok_Adi|URUN ST1", "Miktar|2", "Birim|KOLI", "Birim_Fiyat|60", "Birim_Puan|12"}
            ' Each entry is "column|value", split on the bar.
            g.Item(h.Split("|"c)(0), 0).Value = h.Split("|"c)(1)
        Next
        ' birimHesapla runs with the Birim cell current, as it would after the user's edit.
        g.CurrentCell = g.Item("Birim", 0)
        g.Item("Birim", 0).Value = "ADET"
        birimHesapla()
        Assert.Equal(5.0, CDbl(g.Item("Birim_Fiyat", 0).Value), 2) ' 60 / 12
        g.Item("Birim", 0).Value = "KOLI"
        ' Going back to KOLI is repriced too. The callers expect the card's 60 again.
        birimHesapla()
    End Sub

    ''' <summary>Line 0 of Birim_gidip_doner changed to ADET once the card has lost the size of its
    ''' KOLI: the price can't be converted and the form says so (PurchaseTests too).</summary>
    Friend Shared Sub Boyu_silinen_birime_gecer(g As DataGridView, birimHesapla As Action)
        ' With no box size the KOLI price can't be turned into an ADET price.
        TestDb.Deger("UPDATE TBLSTOK SET Birim2_Miktar=NULL WHERE Stok_Kodu='ST1'")
        ' Messages are cleared first so that NotEmpty proves the form spoke during this change.
        TestOrtam.Mesajlar.Clear()
        g.Item("Birim", 0).Value = "ADET"
        birimHesapla()
        ' Only some message is required, not its wording.
        Assert.NotEmpty(TestOrtam.Mesajlar)
    End Sub

    <Fact>
    Public Sub Birimi_degisip_fiyat_birimine_donen_satir_kartin_fiyatini_alir()
        Hazirla("311", "312", "315", "316")
        Belgeleri_ac()
        With CALDEMEX.My.MyProject.Forms
            Dim belgeler = {Tuple.Create(Of DataGridView, Action)(.FrmVerilenIadeFaturasi.DataGridKalemler, AddressOf .FrmVerilenIadeFaturasi.BirimHesapla),
                Tuple.Create(Of DataGridView, Action)(.FrmVerilenProformaFatura.DataGridKalemler, AddressOf .FrmVerilenProformaFatura.BirimHesapla),
                Tuple.Create(Of DataGridView, Action)(.FrmVerilenFiyatFarkiFaturasi.DataGridKalemler, AddressOf .FrmVerilenFiyatFarkiFaturasi.BirimHesapla),
                Tuple.Create(Of DataGridView, Action)(.FrmSatisIrsaliyesi.DataGridKalemler, AddressOf .FrmSatisIrsaliyesi.BirimHesapla),
                Tuple.Create(Of DataGridView, Action)(.FrmVerilenIadeIrsaliyesi.DataGridKalemler, AddressOf .FrmVerilenIadeIrsaliyesi.BirimHesapla)}
            For Each b In belgeler
                Birim_gidip_doner(b.Item1, b.Item2)
                ' Every form must end the ADET-KOLI round trip on the card's 60, not on a price
                ' carried over from the ADET step.
                Assert.Equal(60.0, CDbl(b.Item1.Item("Birim_Fiyat", 0).Value), 2)
            Next
            ' the invoices count the points per KOLI again: 12 x 2
            For i = 0 To 2
                ' Indices 0 to 2 are the three invoices. The two waybills at 3 and 4 are not
                ' checked for points.
                Assert.Equal(24.0, CDbl(belgeler(i).Item1.Item("Puan", 0).Value), 2)
            Next
            For Each b In belgeler
                Boyu_silinen_birime_gecer(b.Item1, b.Item2)
            Next
        End With
    End Sub

    ''' <summary>Opens a new service invoice for the customer with two lines, ready to save.</summary>
    Private Shared Function Hizmet_faturasi(liste As FrmFaturalar) As FrmVerilenHizmetFaturasi
        liste.ComboBox1.Text = "[09] VERILEN HIZMET FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenHizmetFaturasi
        Doldur(f, AddressOf f.Satirtoplamlarial)
        Return f
    End Function

    <Fact>
    Public Sub Yeniden_kaydedilen_fatura_onceki_kaydini_ve_hareketlerini_iptal_eder()
        Hazirla("315", "316")
        Dim liste = ListeAc()
        ' The service invoice is opened and filled without the FatKalemleriDahil setting the first
        ' test used.
        Dim f = Hizmet_faturasi(liste)
        f.BtnKaydet.PerformClick()
        Dim islemNo = f.TxtIslemNo.Text
        ' The save has already closed f, so Yeniden_ac reopens the document as a new default
        ' instance.
        Yeniden_ac(liste, islemNo, f)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmVerilenHizmetFaturasi
        g.DataGridKalemler.Item("Miktar", 0).Value = "4"
        g.Satirtoplamlarial()
        g.BtnKaydet.PerformClick()
        TestOrtam.Bekle(50)
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SDFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' The new postings are at F = 0 with 118, and the earlier 94.40 is expected under F = 1.
        Assert.Equal(118.0, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", islemNo)), 2)
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=1", islemNo)), 2)
    End Sub

    <Fact>
    Public Sub Kilitli_cariye_fatura_kaydedilmez()
        Hazirla("315", "316")
        ' 'Etkin' is the lock value that the save refuses.
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='M001'")
        Dim f = Hizmet_faturasi(ListeAc())
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(50)
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA")))
        ' A refused save writes no account postings either.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLCARIHAR")))
    End Sub

    <Fact>
    Public Sub Fiyat_farki_faturasinda_secilen_depo_bu_faturaya_yazilir()
        Hazirla("315", "316")
        ' One depot is inserted, so it is row 0 in the depot list.
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Aciklama, Sirket_Kodu) VALUES ('D1', 'ANA DEPO', 'MERKEZ', @p0)", TestDb.SirketKodu)
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[14] VERILEN FIYAT FARKI FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenFiyatFarkiFaturasi
        ' Panel3 is made visible so that its depot button can be clicked.
        f.Panel3.Visible = True
        f.Button20.PerformClick()
        Dim depo = CALDEMEX.My.MyProject.Forms.FrmDepoListesi
        ' Gonder works on the current cell, so a cell of row 0 is selected first.
        depo.DataGridView1.CurrentCell = depo.DataGridView1.Rows(0).Cells(1)
        depo.Gonder()
        ' The depot's name, Depo_Adi, is what lands in the price difference invoice.
        Assert.Equal("ANA DEPO", f.TextBox64.Text)
        ' The pick must go to the issued form only, with no received price difference invoice
        ' opened along the way.
        Assert.False(Application.OpenForms.OfType(Of FrmAlinanFiyatFarkiFaturasi)().Any())
    End Sub

    <Fact>
    Public Sub Kilitli_cariye_yeniden_kaydedilen_fiyat_farki_faturasi_onceki_kaydini_korur()
        Hazirla("315", "316")
        Dim liste = ListeAc()
        liste.ComboBox1.Text = "[14] VERILEN FIYAT FARKI FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmVerilenFiyatFarkiFaturasi
        Doldur(f, AddressOf f.Satirtoplamlarial)
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        ' no e-document limit is defined: nothing to exceed
        Assert.DoesNotContain(TestOrtam.Mesajlar, Function(m) m.Contains("Ebelge Limiti Aşılmaktadır"))
        Dim islemNo = f.TxtIslemNo.Text
        Yeniden_ac(liste, islemNo)
        ' The lock is set after the reopen and before the re-save, so only the second save is
        ' refused.
        TestDb.Deger("UPDATE TBLCARI SET Kilit='Etkin' WHERE Cari_Kod='M001'")
        CALDEMEX.My.MyProject.Forms.FrmVerilenFiyatFarkiFaturasi.BtnKaydet.PerformClick()
        TestOrtam.Bekle(50)
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kilitlenmiştir"))
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo)))
        ' The refused re-save leaves the first save's 94.40 live at F = 0.
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", islemNo)), 2)
    End Sub

    <Fact>
    Public Sub Tipi_bos_cariye_hizmet_faturasi_cari_hesaba_islenir()
        Hazirla("315", "316")
        TestDb.Deger("UPDATE TBLCARI SET Cari_Tipi=NULL WHERE Cari_Kod='M001'")
        Dim f = Hizmet_faturasi(ListeAc())
        f.BtnKaydet.PerformClick()
        TestOrtam.Bekle(50)
        ' A customer with no Cari_Tipi is still debited the full 94.40.
        Assert.Equal(94.4, CDbl(TestDb.Deger("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE Cari_Kod='M001' AND IslemNo=@p0 AND F=0", f.TxtIslemNo.Text)), 2)
    End Sub
End Class
