''' <summary>
''' The purchase side (issue 9): the invoice list FrmFaturalar opened from MDIAna and the purchase
''' invoice, received return invoice and received service invoice it opens; the purchase and
''' received-return waybills listed in FrmIrsaliyeler, and a waybill made into a purchase invoice.
''' Each document is entered for a supplier picked from FrmCariListe with two lines picked from
''' the stock list, saved with the form's own button, then listed and reopened from the database.
''' </summary>
Public Class PurchaseTests

    Private Shared ReadOnly Property F As CALDEMEX.My.MyProject.MyForms
        Get
            Return CALDEMEX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A fresh database with a supplier, two stocks, the number series and these rights; the main window.</summary>
    Private Shared Function AnaPencere(ParamArray kodlar() As String) As MDIAna
        For Each eski In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is MDIAna).ToList()
            eski.Dispose()
        Next
        TestDb.Ac()
        TestDb.Yetkiler(kodlar)
        TestDb.Sayaclar("ALIM FATURA NO", "ISLEM NO")
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, TIG_Kodu, Kilit, Fiyat_Turu, TC_Kimlik_No, Vergi_Kimlik_No, Sirket_Kodu) VALUES ('S001', 'TEDARIKCI A.S.', 'Satıcı', 'T1', 'Pasif', '1-1.Fiyat', '', '1111111111', @p0)", TestDb.SirketKodu)
        ' invoice lines post stock movements (the company setting; a rule test turns it off)
        TestDb.Deger("UPDATE TBLSRKT SET FatKalemleriDahil=1")
        ' the documents open on the company's currencies and warehouses
        TestDb.Deger("INSERT INTO TBLDOVKUR (Sembol, Sirket_Kodu) VALUES ('TL', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Sirket_Kodu) VALUES ('D1', 'ANA DEPO', @p0)", TestDb.SirketKodu)
        For Each s In {"ST1", "ST2"}
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_adi, Barkod, Fiyat_Birimi, Alis_Fiyati1, Satis_Fiyati1, Satis_Fiyati2, Satis_Fiyati3, Satis_Fiyati4, Kdv_Oran1, Sirket_Kodu) VALUES (@p0, @p1, '', 'ADET', 10, 15, 15, 15, 15, 20, @p2)", s, "URUN " & s, TestDb.SirketKodu)
            ' the stock list shows stocks with movements: an empty opening one, as the stock card writes
            TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Islem, IslemNo, Giris_Miktari, Cikis_Miktari, Depo_Kodu, Depo_Adi, Sirket_Kodu, F) VALUES (@p0, @p1, @p2, 'Acılıs', 'ACILIS', 0, 0, '', '', @p3, 0)", s, "URUN " & s, Today.AddYears(-1), TestDb.SirketKodu)
        Next
        Dim ana As New MDIAna
        ana.Show()
        TestOrtam.Basla()
        Return ana
    End Function

    Private Shared Function Sayi(sql As String, ParamArray degerler() As Object) As Double
        Return CDbl(If(TestDb.Deger(sql, degerler), 0))
    End Function

    ''' <summary>Picks supplier S001 in the account list that the form's supplier button opened.</summary>
    Private Shared Sub CariSec(dugme As Button)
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
        For i = 0 To 1
            If g.Rows.Count <= i OrElse g.Rows(i).IsNewRow Then g.Rows.Insert(i, 1)
            g.CurrentCell = g.Item("Miktar", i)
            g.Item("Stok_Kodu", i).Value = "ST" & (i + 1)
            stokKoduAra()
            g.BeginEdit(True)
            g.EditingControl.Text = CStr(i + 2)
            g.EndEdit()
        Next
    End Sub

    <Fact>
    Public Sub Fatura_listesi_MDIAnadan_acilir_ve_her_alis_turunu_acar()
        Dim ana = AnaPencere("314", "315")
        ana.FaturalarToolStripMenuItem1.PerformClick()
        Dim liste = F.FrmFaturalar
        Assert.True(liste.Visible)
        Assert.Same(ana, liste.MdiParent)
        For Each tur In {"[01] ALIM FATURASI", "[03] ALINAN IADE FATURASI", "[04] ALINAN HIZMET FATURASI"}
            liste.ComboBox1.Text = tur
            liste.EkleToolStripMenuItem1.PerformClick()
        Next
        Assert.True(F.FrmAlimFaturasi.Visible)
        Assert.True(F.FrmAlinanIadeFaturasi.Visible)
        Assert.True(F.FrmAlinanHizmetFaturasi.Visible)
        ' each takes the next number of the purchase series and its own transaction number
        Dim nolar = {F.FrmAlimFaturasi.txtfaturano.Text, F.FrmAlinanIadeFaturasi.txtfaturano.Text, F.FrmAlinanHizmetFaturasi.TxtFaturaNo.Text}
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
        Dim islemNo = fat.TxtIslemNo.Text
        Dim faturaNo = fat.txtfaturano.Text
        CariSec(fat.Button1)
        Assert.Equal("TEDARIKCI A.S.", fat.txtcariadi.Text)
        fat.sbtdepoadi = "D1-ANA DEPO"
        Kalemler(fat.DataGridKalemler, AddressOf fat.StokKoduAra)
        fat.SfBtnKaydet.PerformClick()

        Assert.Equal(faturaNo, TestDb.Deger("SELECT Fatura_No FROM TBL_AGFATURA WHERE IslemNo=@p0 AND Fatura_Turu='01' AND Cari_Kodu='S001' AND F=0", islemNo))
        Assert.Equal(2.0, Sayi("SELECT COUNT(*) FROM TBL_ADFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(5.0, Sayi("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(60.0, Sayi("SELECT SUM(Alacak_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='S001' AND F=0", islemNo))

        fat.Close()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 0
        liste.Yenile()
        Assert.Equal(1, liste.DataGridAlimFaturalari.Rows.Count)
        liste.DataGridAlimFaturalari.CurrentCell = liste.DataGridAlimFaturalari.Rows(0).Cells("Fatura_No")
        liste.Incelemenuitem.PerformClick()
        fat = F.FrmAlimFaturasi
        Assert.Equal(faturaNo, fat.txtfaturano.Text)
        Assert.Equal("S001", fat.txtcarikod.Text)
        Assert.Equal("ST2", fat.DataGridKalemler.Item("Stok_Kodu", 1).Value)
    End Sub

End Class
