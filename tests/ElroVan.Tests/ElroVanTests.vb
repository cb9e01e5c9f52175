Imports System.IO
Imports ElroVan.Tests.ElroVanDb

''' <summary>
''' One test per ElroVan job, through the program's own forms, on a fresh database (ElroVanDb).
''' Behind the login the tests start after the licence check, which can't pass here (no WMI under Mono).
''' </summary>
Public Class ElroVanTests

    ''' <summary>
    ''' A shortcut to ElroVan's default form instances, used when a form is opened by another form
    ''' rather than by the test.
    ''' </summary>
    Private Shared ReadOnly Property Formlar As Global.ElroVan.My.MyProject.MyForms
        Get
            Return Global.ElroVan.My.MyProject.Forms
        End Get
    End Property

    <Fact>
    Public Sub Giris_kullaniciyi_dogrular_yetkileri_yukler_ve_lisans_kontrolunde_durur()
        TestOrtam.Basla()
        Dim giris = Ac()
        ' Kullanicikodu is cleared, so the Null assert after the wrong password shows that a
        ' failed login sets nothing.
        giris.Kullanicikodu = Nothing
        Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, '218', '1')", KullaniciKodu, KullaniciAdi)
        ' The login form reads Baglanti.txt from the start-up folder: server, database, user,
        ' password and a flag, separated by spaces.
        Dim baglantiTxt = Path.Combine(Application.StartupPath, "Baglanti.txt")
        Dim hzDat = Path.Combine(Application.StartupPath, "hz.dat")
        File.WriteAllText(baglantiTxt, Sunucu & " master " & Kullanici & " " & Parola & " True")
        ' hz.dat holds database, company code and user name. The company code is expected in
        ' txtsubekodu once the form is shown.
        File.WriteAllText(hzDat, Ad & " " & SirketKodu & " " & KullaniciAdi)
        Try
            ' The connection is closed first, so the Open state after Show shows that the form
            ' opened it itself from Baglanti.txt.
            Module1.Baglanti_Kapat()
            giris.Show()
            Assert.Equal(ConnectionState.Open, Module1.baglanti.State)
            Assert.Equal(SirketKodu, giris.txtsubekodu.Text)

            giris.txtsifre.Text = "yanlis"
            giris.BtnGiris.PerformClick()
            ' TestOrtam answers the message box and keeps its text, so the test does not wait on a
            ' dialog.
            Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Gecersiz"))
            Assert.Null(giris.Kullanicikodu)

            giris.txtsifre.Text = Sifre
            ' The NotImplementedException comes out of the click. The user code and rights are set
            ' before it, as the asserts below show.
            Assert.Throws(Of NotImplementedException)(Sub() giris.BtnGiris.PerformClick())
            Assert.Equal(KullaniciKodu, giris.Kullanicikodu)
            Dim izin As Boolean
            Module1.Yetki_Sorgula("218", izin)
            Assert.True(izin)
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is FrmAna)
        Finally
            File.Delete(baglantiTxt)
            File.Delete(hzDat)
            giris.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Ana_pencere_her_formu_acar()
        TestOrtam.Basla()
        Ac()
        Dim ana As New FrmAna
        ana.Show()
        ' ToList copies the items first, so the loop does not walk the menu collection while
        ' clicks open windows.
        For Each oge In ana.MenuStrip1.Items.OfType(Of ToolStripMenuItem).ToList()
            If oge IsNot ana.LisansMenuItem Then oge.PerformClick()
        Next
        ' Each remaining top menu item is expected to open one MDI child, nine in all.
        Assert.Equal(9, ana.MdiChildren.Length)
        ' "Lisans Bilgileri" (Form64) is left out: its Load reads the disk serial through WMI, which Mono
        ' lacks, and under Mono the window then doesn't come back; its view is tested on its own below.
        For Each f In ana.MdiChildren
            f.Close()
        Next
        ana.Hide()
    End Sub

    <Fact>
    Public Sub Sirket_karti_sirketi_ve_varsayilanlarini_kaydeder()
        TestOrtam.Basla()
        Ac()
        ' Users 1 and 3 are left (2 was deleted): the new company's user takes code 4, not 3 a second time.
        Deger("INSERT INTO TBLKLLNC (Kullanici_kodu, Kullanici_Adi, Sirket_Kodu) VALUES ('3', 'KASIYER', '09')")
        Dim f As New Form1
        f.Show()
        f.BtnYeni.PerformClick()
        f.TxtSirket_Kodu.Text = "02"
        f.TxtSirketAdi.Text = "IKINCI SIRKET"
        f.BtnKaydet.PerformClick()
        Assert.Equal("IKINCI SIRKET", Deger("SELECT Sirket_Adi FROM TBLSRKT WHERE Sirket_Kodu='02'"))
        Assert.Equal("4", CStr(Deger("SELECT Kullanici_kodu FROM TBLKLLNC WHERE Sirket_Kodu='02'")))
        ' The grid now lists two companies, 01 and 02.
        Assert.Equal(2, f.DataGridView1.RowCount)
        ' each design lists all its fields under the company's code, as the design form and the printouts read them
        Dim alanlar = Function(tur As String) CInt(Deger("SELECT COUNT(*) FROM TBLDZYNTXT WHERE Dizayn_Turu=@p0 AND Sirket_Kodu='02'", tur))
        ' The counts are per design type for company 02: 44 for invoice, 44 for waybill and 45 for
        ' order slip.
        Assert.Equal({44, 44, 45}, {alanlar("FATURA"), alanlar("IRSALIYE"), alanlar("SIPARIS FISI")})
        Assert.Equal(KullaniciAdi, Deger("SELECT Kullanici_Adi FROM TBLKLLNC WHERE Sirket_Kodu='02'"))

        ' Yeni empties the code box; the company deleted is the grid's current row, with all its tables.
        f.BtnYeni.PerformClick()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) Trim(CStr(r.Cells("Sirket_Kodu").Value)) = "02").Cells("Sirket_Kodu")
        f.BtnSil.PerformClick()
        ' Company 02 and its user are gone, while the user of company 01 stays.
        Assert.Equal({0, 0, 1}, {CInt(Deger("SELECT COUNT(*) FROM TBLSRKT WHERE Sirket_Kodu='02'")), CInt(Deger("SELECT COUNT(*) FROM TBLKLLNC WHERE Sirket_Kodu='02'")), CInt(Deger("SELECT COUNT(*) FROM TBLKLLNC WHERE Sirket_Kodu='01'"))})

        ' the server refuses a row of the default batch (a unique index on the code names): nothing of the company stays
        Deger("CREATE UNIQUE INDEX IX_KodAdi ON TBLKODLAR (KodAdi)")
        Deger("INSERT INTO TBLKODLAR (KodAdi, Degeri, Sirket_Kodu) VALUES ('HIZMETNO', '1', '01')")
        f.BtnYeni.PerformClick()
        f.TxtSirket_Kodu.Text = "03"
        f.TxtSirketAdi.Text = "UCUNCU SIRKET"
        Assert.Throws(Of SqlClient.SqlException)(Sub() f.BtnKaydet.PerformClick())
        ' The asserts require the company row, its currencies and its numbers to be undone
        ' together when one default row fails.
        Assert.Equal({0, 0, 0}, {CInt(Deger("SELECT COUNT(*) FROM TBLSRKT WHERE Sirket_Kodu='03'")), CInt(Deger("SELECT COUNT(*) FROM TBLDOV WHERE Sirket_Kodu='03'")), CInt(Deger("SELECT COUNT(*) FROM TBLNO WHERE Sirket_Kodu='03'"))})
        f.Close()
    End Sub

    <Fact>
    Public Sub Kullanicilar_kullaniciyi_ve_yetkilerini_kaydeder_ve_secince_gosterir()
        TestOrtam.Basla()
        Ac()
        Dim f As New Form2
        f.Show()
        ' Only ADMIN, saved by Ac, is listed at first.
        Assert.Equal(1, f.DataGridView1.RowCount)
        f.Button1.PerformClick()
        f.TextBox1.Text = "2" : f.TextBox2.Text = "KASIYER" : f.TextBox3.Text = "999"
        f.TextBox4.Text = "kasa@test" : f.TextBox5.Text = "" : f.TextBox6.Text = "Kasa Kullanıcısı"
        For Each satir As DataGridViewRow In f.DataGridYetkiler.Rows
            ' Only the right with code 0 is ticked; every other right stays unticked.
            satir.Cells("Onay").Value = (CStr(satir.Cells("Kod").Value) = "0")
        Next
        f.Button2.PerformClick()
        Assert.Equal("KASIYER", Deger("SELECT Kullanici_Adi FROM TBLKLLNC WHERE Kullanici_kodu='2' AND Sirket_Kodu=@p0", SirketKodu))
        Assert.Equal("1", Deger("SELECT KodV FROM TBLYETKI WHERE Kullanici_Kodu='2' AND Kod='0'").ToString())
        ' An unticked right is still saved, with KodV 0.
        Assert.Equal("0", Deger("SELECT KodV FROM TBLYETKI WHERE Kullanici_Kodu='2' AND Kod='1'").ToString())

        ' Selecting the user ticks the rights grid from that user's rights (Yetkileri_Getir).
        f.Button6.PerformClick()
        Dim kasiyer = f.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Kullanici_Adi").Value) = "KASIYER")
        f.DataGridView1.CurrentCell = kasiyer.Cells("Kullanici_Adi")
        Dim onay = f.DataGridYetkiler.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("Kod").Value), Function(r) CBool(r.Cells("Onay").Value))
        Assert.True(onay("0"))
        Assert.False(onay("1"))

        f.Button10.PerformClick()
        ' Button10 passes the selected user's code and name into Form12's boxes.
        Assert.Equal("2", Formlar.Form12.TextBox1.Text)
        Assert.Equal("KASIYER", Formlar.Form12.TextBox2.Text)
        Formlar.Form12.Close()

        ' Yeni empties the boxes; deleting removes the selected user and that user's rights.
        f.Button1.PerformClick()
        ' The grid's current row is still KASIYER, and that user is the one deleted.
        f.Button3.PerformClick()
        Assert.Null(Deger("SELECT Kullanici_Adi FROM TBLKLLNC WHERE Kullanici_kodu='2'"))
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM TBLYETKI WHERE Kullanici_Kodu='2'")))
        f.Close()
    End Sub

    <Fact>
    Public Sub EDonusum_hesabini_sifreli_kaydeder()
        TestOrtam.Basla()
        Ac()
        Dim f As New Form8
        f.Show()
        f.Button1.PerformClick()
        f.txtkullaniciadi.Text = "efatura" : f.txtsifre.Text = "gizli" : f.txtetiket.Text = "urn:mail:pk@test"
        f.TxtDev.Text = "0" : f.txtirsaliyegonderici.Text = "urn:mail:irs@test"
        f.Button2.PerformClick()
        Dim kayitli = CStr(Deger("SELECT Kullanici_Adi FROM TBLEFAT"))
        ' The stored user name must differ from what was typed, yet decrypt back to it with the
        ' key "-".
        Assert.NotEqual("efatura", kayitli)
        Assert.Equal("efatura", New Class1().DecryptString128Bit(kayitli, "-"))
        Assert.Equal(1, f.DataGridView1.RowCount)
        f.Close()
    End Sub

    <Fact>
    Public Sub Eposta_ayarlarini_sirkete_kaydeder()
        TestOrtam.Basla()
        Ac()
        Dim f As New EpostaAyarlari
        f.Show()
        f.BtnSil.PerformClick()
        f.TextBox1.Text = "127.0.0.1" : f.TextBox2.Text = "fatura@test" : f.TextBox3.Text = "gizli" : f.TextBox4.Text = "25"
        f.CheckBox1.Checked = True
        f.BtnKaydet.PerformClick()
        ' The SSL checkbox is stored as the text True.
        Assert.Equal("True", Deger("SELECT Ssl FROM TBLMLHSTAYR WHERE Gonderici_Posta_Adresi='fatura@test' AND Sirket_Kodu=@p0", SirketKodu))
        Assert.Equal(1, f.DataGridView1.RowCount)
        f.Close()
    End Sub

    <Fact>
    Public Sub Seri_formlari_serileri_kaydeder()
        TestOrtam.Basla()
        Ac()
        Dim ears As New FrmEarsSeri
        ears.Show()
        ears.Button1.PerformClick()
        ears.txtseri.Text = "EAR" : ears.txtyil.Text = "2025" : ears.txtno.Text = "1" : ears.txtkarakter.Text = "3"
        ears.Button2.PerformClick()
        Assert.Equal("EAR", Deger("SELECT Seri FROM TBLEARSSERI"))
        Assert.Equal(1, ears.DataGridView1.RowCount)
        ears.Close()

        Dim smm As New FrmSmmSeri
        smm.Show()
        smm.BtnYeni.PerformClick()
        smm.TxtSeri.Text = "SMM"
        smm.BtnKaydet.PerformClick()
        Assert.Equal("SMM", Deger("SELECT Seri FROM TBLESMMSERI"))
        Assert.Equal(1, smm.DataGridView1.RowCount)
        smm.Close()
    End Sub

    <Fact>
    Public Sub Seri_formlarinda_secilen_satir_kutulara_gelir_ve_duzeltilir()
        TestOrtam.Basla()
        Ac()
        Deger("INSERT INTO TBLEARSSERI (Seri, Tarih, Yil, No, Karakter) VALUES ('EAR', '2025-03-14', 2025, 7, 3)")
        Deger("INSERT INTO TBLESMMSERI (Seri, Tarih) VALUES ('SMM', '2025-03-14')")
        ' DataGridView has no PerformClick, so its protected OnClick is called by reflection to
        ' raise Click as a mouse click would.
        Dim tikla = Sub(c As Control) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Dim ears As New FrmEarsSeri
        ears.Show()
        tikla(ears.DataGridView1)
        Assert.Equal({"EAR", "2025", "7", "3"}, {ears.txtseri.Text, ears.txtyil.Text, ears.txtno.Text, ears.txtkarakter.Text})
        Assert.Equal(New Date(2025, 3, 14), ears.DateTimePicker1.Value.Date)
        ears.txtno.Text = "8"
        ears.Button4.PerformClick()
        Assert.Equal(8, CInt(Deger("SELECT No FROM TBLEARSSERI")))
        ' Editing keeps the date that the selected row brought into the picker.
        Assert.Equal(New Date(2025, 3, 14), CDate(Deger("SELECT Tarih FROM TBLEARSSERI")))
        ears.Close()

        Dim smm As New FrmSmmSeri
        smm.Show()
        tikla(smm.DataGridView1)
        Assert.Equal(New Date(2025, 3, 14), smm.DtTarih.Value.Date)
        smm.TxtSeri.Text = "SMM2"
        smm.BtnDuzelt.PerformClick()
        Assert.Equal("SMM2", Deger("SELECT Seri FROM TBLESMMSERI"))
        Assert.Equal(New Date(2025, 3, 14), CDate(Deger("SELECT Tarih FROM TBLESMMSERI")))
        smm.Close()
    End Sub

    <Fact>
    Public Sub Il_ilce_yetkiyle_kaydeder_ve_yetkisiz_silmez()
        TestOrtam.Basla()
        Dim giris = Ac()
        For Each kod In {"218", "219"}
            Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, @p2, '1')", KullaniciKodu, KullaniciAdi, kod)
        Next
        ' KodV 0 withholds right 220 while 218 and 219 are granted. The save works and the delete
        ' is refused.
        Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, '220', '0')", KullaniciKodu, KullaniciAdi)
        ' The rows are inserted after Ac, so the rights have to be loaded again.
        giris.Yetkileri_Getir(KullaniciKodu)
        Dim f As New FrmIlilce
        f.Show()
        f.BtnYeni.PerformClick()
        f.cboxil.Text = "İSTANBUL" : f.TxtILKodu.Text = "34" : f.TxtIlce.Text = "KADIKÖY" : f.TxtIlceKodu.Text = "1"
        f.BtnKaydet.PerformClick()
        Assert.Equal("KADIKÖY", Deger("SELECT Ilce FROM TBLIL WHERE Il_Kodu='34'"))

        f.BtnSil.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Yetkiniz Yoktur"))
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM TBLIL")))
        ' Yeni empties the district code too, so the next district is not saved with the last one's code.
        f.BtnYeni.PerformClick()
        f.cboxil.Text = "ŞANLIURFA" : f.TxtILKodu.Text = "63" : f.TxtIlce.Text = "HALİLİYE"
        f.BtnKaydet.PerformClick()
        ' With no district code typed, the code is saved as an empty string.
        Assert.Equal("", Deger("SELECT Ilce_Kodu FROM TBLIL WHERE Il_Kodu='63'"))
        f.Close()

        ' Reopened, the form shows the first row's district in the district box.
        Dim f2 As New FrmIlilce
        f2.Show()
        Assert.Equal("KADIKÖY", f2.TxtIlce.Text)
        Assert.Equal("İSTANBUL", f2.cboxil.Text)
        f2.Close()
    End Sub

    <Fact>
    Public Sub Il_ilce_formu_il_kodunu_gosterir_ve_son_satiri_siler()
        TestOrtam.Basla()
        Dim giris = Ac()
        Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, '220', '1')", KullaniciKodu, KullaniciAdi)
        giris.Yetkileri_Getir(KullaniciKodu)
        ' Two rows, ANKARA first. The form is expected to open on the first row.
        Deger("INSERT INTO TBLIL (Il, Il_Kodu, Ilce, Ilce_Kodu) VALUES ('ANKARA', '06', 'CANKAYA', '0601'), ('IZMIR', '35', 'KONAK', '3501')")
        Dim f As New FrmIlilce
        f.Show()
        Assert.Equal({"ANKARA", "06", "CANKAYA"}, {f.cboxil.Text, f.TxtILKodu.Text, f.TxtIlce.Text})
        ' The last grid row is deleted each time, leaving one row and then none, in the table and
        ' in the grid alike.
        For Each kalan In {1, 0}
            f.DataGridView1.CurrentCell = f.DataGridView1.Item("Il", f.DataGridView1.RowCount - 1)
            f.BtnSil.PerformClick()
            Assert.Equal(kalan, CInt(Deger("SELECT COUNT(*) FROM TBLIL")))
            Assert.Equal(kalan, f.DataGridView1.RowCount)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Parametreler_sirkete_kaydeder()
        TestOrtam.Basla()
        Ac()
        Dim f As New FrmParametreler
        f.Show()
        f.Button1.PerformClick()
        f.txtad.Text = "KDV" : f.txtdeger.Text = "20"
        f.Button2.PerformClick()
        ' The value is stored as text under the test company.
        Assert.Equal("20", Deger("SELECT Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='KDV' AND Sirket_Kodu=@p0", SirketKodu))
        Assert.Contains(f.DatagridParametreler.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Parametre_Adi").Value) = "KDV")
        f.Close()
    End Sub

    <Fact>
    Public Sub Yazicilar_acilista_listeler_ve_kaydeder()
        TestOrtam.Basla()
        Ac()
        ' A printer row saved before the form opens must be listed when it loads.
        Deger("INSERT INTO TBLPRNTR (Tur, Yazıcı, Sirket_Kodu) VALUES ('FATURA', 'PDF', @p0)", SirketKodu)
        Dim f As New FrmYazicilar
        f.Show()
        Assert.Equal(1, f.DataGridView1.RowCount)
        f.BtnYeni.PerformClick()
        f.CBoxBelgeTur.Text = "IRSALIYE" : f.CBoxYazici.Text = "PDF"
        f.BtnKaydet.PerformClick()
        Assert.Equal("PDF", Deger("SELECT Yazıcı FROM TBLPRNTR WHERE Tur='IRSALIYE' AND Sirket_Kodu=@p0", SirketKodu))
        Assert.Equal(2, f.DataGridView1.RowCount)
        f.Close()
    End Sub

    <Fact>
    Public Sub Lisans_bilgisi_modulleri_ve_sayilari_gosterir()
        TestOrtam.Basla()
        Dim giris = Ac()
        ' Form2's Button8 writes the terminal (5) and company (1) counts for the logged-in user.
        Dim kullanicilar As New Form2
        kullanicilar.Show()
        kullanicilar.Button8.PerformClick()
        kullanicilar.Close()
        ' The module string is set directly on the login form, where ModulKontrol reads it.
        giris.moduller = "0111"
        ' Form64 can't open under Mono (its Load reads the disk serial through WMI): the info view is built directly.
        Dim lisans As New Form64
        ' Label3 is set to Bilgilendir before ModulKontrol, as the info view expects.
        lisans.Label3.Text = "Bilgilendir"
        lisans.ModulKontrol()
        Assert.Contains("STOK", lisans.Label2.Text)
        Assert.Contains("CARİ", lisans.Label2.Text)
        ' The counts shown are the ones Button8 wrote: one company and five terminals.
        Assert.Equal("Sirket Sayısı : 1 / Terminal Lisans Sayısı : 5", lisans.Label1.Text)
    End Sub
End Class
