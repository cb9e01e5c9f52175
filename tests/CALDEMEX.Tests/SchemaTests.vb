Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The new-database job (FrmVtIslemleri -> FrmVtKur -> FrmSirketKullaniciOlustur) and the schema
''' rules it rests on, on the SQL Server stand-in.
''' </summary>
Public Class SchemaTests

    ''' <summary>
    ''' Baglanti.txt beside the program holds one line, "server catalog user password True",
    ''' separated by spaces. Tests that check whether it exists delete it first, because an earlier
    ''' test may have left one behind.
    ''' </summary>
    Private Shared ReadOnly Baglantitxt As String = Path.Combine(Application.StartupPath, "Baglanti.txt")

    ''' <summary>Fills FrmVtKur as a user would for a new database and presses Tamam.</summary>
    Private Shared Sub VtKur(vt As FrmVtKur, ad As String)
        vt.TxtDatasource.Text = TestDb.Sunucu : vt.txtinitialcatalog.Text = "master"
        vt.txtuserid.Text = TestDb.Kullanici : vt.txtpass.Text = TestDb.Parola
        ' The trailing "/" is trimmed so the folder is given without its final separator, e.g.
        ' "/tmp/" becomes "/tmp".
        vt.txtpath.Text = Path.GetTempPath().TrimEnd("/"c) : vt.txtfilename.Text = ad
        vt.BtnTamam.PerformClick()
    End Sub

    <Fact>
    Public Sub Yeni_veritabani_sirket_ve_kullanici_ile_kurulur()
        TestOrtam.Basla()
        If File.Exists(Baglantitxt) Then File.Delete(Baglantitxt)
        Dim islem As FrmVtIslemleri = CALDEMEX.My.MyProject.Forms.FrmVtIslemleri
        islem.Show()
        ' a database name the server doesn't have: its message, and no Baglanti.txt
        For Each girdi In {TestDb.Sunucu, "YOKVT", TestDb.Kullanici, TestDb.Parola}
            TestOrtam.Girdiler.Enqueue(girdi)
        Next
        islem.BtnBaglantiGoster.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("YOKVT"))
        ' A failed connection must not leave a Baglanti.txt behind.
        Assert.False(File.Exists(Baglantitxt))
        ' a password with an apostrophe: the test connects, and the login connects with what it wrote
        For Each girdi In {TestDb.Sunucu, "master", TestDb.Kullanici, "s'a"}
            TestOrtam.Girdiler.Enqueue(girdi)
        Next
        islem.BtnBaglantiGoster.PerformClick()
        Assert.Equal("127.0.0.1 master sa s'a True", File.ReadAllText(Baglantitxt))
        ' The shared connection is closed first, so the Open state asserted below can only come
        ' from FrmGiris opening it from the file.
        Module1.Baglanti_Kapat()
        Using giris As New FrmGiris
            giris.Show()
            Assert.Equal(ConnectionState.Open, Module1.baglanti.State)
        End Using
        ' The file is rewritten with the real password so that the database creation below can log
        ' in.
        File.Delete(Baglantitxt)
        For Each girdi In {TestDb.Sunucu, "master", TestDb.Kullanici, TestDb.Parola}
            TestOrtam.Girdiler.Enqueue(girdi)
        Next
        islem.BtnBaglantiGoster.PerformClick()
        Assert.Equal("127.0.0.1 master sa sa True", File.ReadAllText(Baglantitxt))

        islem.BtnVtKur.PerformClick()
        Dim vt As FrmVtKur = CALDEMEX.My.MyProject.Forms.FrmVtKur
        ' A new FrmVtKur comes up with "new database" already selected.
        Assert.True(vt.Radionew.Checked)
        ' "Y" plus ten hex digits of a GUID gives a name the server has never seen, e.g.
        ' "Y3f2a9c0b1d".
        Dim ad = "Y" & Guid.NewGuid().ToString("N").Substring(0, 10)
        VtKur(vt, ad)
        ' After creation, Baglanti.txt points at the new database instead of master.
        Assert.Equal(TestDb.Sunucu & " " & ad & " sa sa True", File.ReadAllText(Baglantitxt))

        Dim sk As FrmSirketKullaniciOlustur = CALDEMEX.My.MyProject.Forms.FrmSirketKullaniciOlustur
        ' FrmVtKur opens this form once the database is created.
        Assert.True(sk.Visible)
        sk.TxtSirketKodu.Text = "01" : sk.TxtSirketAdi.Text = "YENI SIRKET"
        sk.BtnSirketKaydet.PerformClick()
        ' The user panel shows only after the company is saved.
        Assert.True(sk.PanelKullanici.Visible)
        sk.txtkullaniciadi.Text = "ADMIN" : sk.txtsifre.Text = "4321" : sk.txtadsoyad.Text = "Ali Veli"
        sk.txtkullanicieposta.Text = "ali@ornek.com" : sk.txtkullaniciaciklama.Text = "ilk kullanıcı"
        sk.BtnKullaniciKaydet.PerformClick()
        ' The file is removed so later tests do not start from a leftover connection.
        File.Delete(Baglantitxt)

        ' Every table of the schema, every view and function of createfunctions.
        For Each m As Match In Regex.Matches(CALDEMEX.My.Resources.createtables, "CREATE TABLE \[dbo\]\.\[(\w+)\]")
            TestDb.Deger("SELECT COUNT(*) FROM [" & m.Groups(1).Value & "]")
        Next
        For Each nesne In {"vw_mevcutstok", "vw_mevcutdepostok", "dbo.fn_Maliyet('01')", "dbo.fn_KritikSeviyeKontrol('01')",
                           "dbo.fn_HizliStokKartlari_GenelDepo('01')", "dbo.fn_HizliStokKartlari_Depo('01')",
                           "dbo.fn_StokKartlari('01')", "dbo.fn_BarkodAra('01', '1')"}
            TestDb.Deger("SELECT COUNT(*) FROM " & nesne)
        Next
        ' Splitting 'a;b' on ';' gives two rows.
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM dbo.SimpleSplitFunction('a;b', ';')")))
        For Each fn In {"ADFATURA", "ADIRSALIYE", "SDFATURA", "SDIRSALIYE"}
            ' No invoice or waybill row has the number 'yok', so each function returns NULL.
            Assert.Null(TestDb.Deger("SELECT dbo.fn_satirBirimFiyat_TBL_" & fn & "('yok')"))
        Next
        Assert.Null(TestDb.Deger("SELECT dbo.fn_islemnogetir('ISLEM NO', '01')"))

        ' FrmGiris's own lookups read the company and the user back.
        Dim adi As String = "", kod As String = ""
        ' strdeger_al takes the query, the column to read, a default and the variable to fill.
        ' Here the default for the user code is "-1".
        CALDEMEX.Module1.strdeger_al("SELECT Sirket_Adi FROM TBLSRKT  with(nolock) WHERE Sirket_Kodu='01'", "Sirket_Adi", "", adi)
        CALDEMEX.Module1.strdeger_al("SELECT Kullanici_kodu FROM TBLKLLNC  with(nolock) WHERE Kullanici_Adi='ADMIN' AND Parola='4321' AND Sirket_Kodu='01'", "Kullanici_Kodu", "-1", kod)
        Assert.Equal("YENI SIRKET", adi)
        ' The first user saved gets code 1.
        Assert.Equal("1", kod)
        Assert.Equal(False, TestDb.Deger("SELECT Kullanim_Disi FROM TBLKLLNC WHERE Kullanici_Adi='ADMIN'"))
        ' The new company's working year is set to the current year.
        Assert.Equal(Now.Year, CInt(TestDb.Deger("SELECT Calisma_Yili FROM TBLSRKT WHERE Sirket_Kodu='01'")))
        ' Closing FrmVtIslemleri ends the program (End in its FormClosing): disposed, it can't be closed by a later test.
        islem.Dispose()
    End Sub

    <Fact>
    Public Sub Var_olan_veritabani_adi_kurulmaz_ve_sonraki_adima_gecilmez()
        TestDb.Ac()
        TestOrtam.Basla()
        If File.Exists(Baglantitxt) Then File.Delete(Baglantitxt)
        Using vt As New FrmVtKur
            vt.Show()
            ' A fresh form is used here, so the "new database" choice is set by hand.
            vt.Radionew.Checked = True
            VtKur(vt, TestDb.Ad)
            Assert.Contains(TestOrtam.Mesajlar, Function(m) m.StartsWith("Vt Olusturalamadı"))
            Assert.False(File.Exists(Baglantitxt))
        End Using
        ' FrmVtKur left the shared connection on master: back to the fixture's database for what follows.
        Module1.Baglanti_Kapat() : Module1.Baglanti_Ac(TestDb.Sunucu, TestDb.Ad, TestDb.Kullanici, TestDb.Parola)
    End Sub

    <Fact>
    Public Sub Yedekten_yukleme_bak_dosyasinda_sunucunun_hatasini_verir()
        TestDb.Ac()
        TestOrtam.Basla()
        If File.Exists(Baglantitxt) Then File.Delete(Baglantitxt)
        ' A temp file holding plain text, which the server must refuse to restore.
        Dim bak = Path.GetTempFileName()
        File.WriteAllText(bak, "yedek degil")
        Using vt As New FrmVtKur
            vt.Show()
            vt.Radiorestore.Checked = True
            vt.TxtDatasource.Text = TestDb.Sunucu : vt.txtinitialcatalog.Text = "master"
            vt.txtuserid.Text = TestDb.Kullanici : vt.txtpass.Text = TestDb.Parola
            ' The target name differs from the fixture's database, so the error comes from the
            ' restore itself and not from a name clash.
            vt.txtpath.Text = bak : vt.txtfilename.Text = TestDb.Ad & "R"
            vt.BtnTamam.PerformClick()
            Assert.Contains(TestOrtam.Mesajlar, Function(m) m.StartsWith("Vt Yüklenemedi"))
            Assert.False(File.Exists(Baglantitxt))
        End Using
        ' FrmVtKur left the shared connection on master: back to the fixture's database for what follows.
        Module1.Baglanti_Kapat() : Module1.Baglanti_Ac(TestDb.Sunucu, TestDb.Ad, TestDb.Kullanici, TestDb.Parola)
    End Sub

    <Fact>
    Public Sub Sirket_kaydi_hayir_ile_yapilmaz_kullanici_sirketine_kaydedilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Using sk As New FrmSirketKullaniciOlustur
            sk.Show()
            sk.TxtSirketKodu.Text = "02" : sk.TxtSirketAdi.Text = "IKINCI"
            ' The queued No answers the save confirmation: nothing is written and the button stays
            ' enabled.
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            sk.BtnSirketKaydet.PerformClick()
            Assert.Null(TestDb.Deger("SELECT Sirket_Adi FROM TBLSRKT WHERE Sirket_Kodu='02'"))
            Assert.True(sk.BtnSirketKaydet.Enabled)

            ' No answer is queued for this click, and afterwards the company row exists.
            sk.BtnSirketKaydet.PerformClick()
            sk.txtkullaniciadi.Text = "KASIYER" : sk.txtsifre.Text = "1"
            sk.BtnKullaniciKaydet.PerformClick()
            Assert.Equal("IKINCI", TestDb.Deger("SELECT Sirket_Adi FROM TBLSRKT WHERE Sirket_Kodu='02'"))
            ' The fixture's user is the first row, so this one is numbered 2, in company 02.
            Assert.Equal("2", TestDb.Deger("SELECT Kullanici_kodu FROM TBLKLLNC WHERE Kullanici_Adi='KASIYER' AND Sirket_Kodu='02'"))
            ' After the user is saved, the user button is disabled.
            Assert.False(sk.BtnKullaniciKaydet.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Guncelleme_betigi_her_eski_surumde_calisir_ve_surumu_yazar()
        TestDb.Ac()
        TestOrtam.Basla()
        Dim giris = CALDEMEX.My.MyProject.Forms.FrmGiris
        giris.TextBox6.Text = TestDb.Sifre
        ' the login's upgrade question is answered Yes; the login then stops at the licence step
        For Each eski In {"0", "0.0.0.1"}
            TestDb.Deger("UPDATE TBLVER SET version=@p0", eski)
            ' The click handler is called through reflection, so its exception arrives wrapped in
            ' a TargetInvocationException. The inner NotImplementedException marks the licence
            ' step where the login stops.
            Dim hata = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() GetType(FrmGiris).GetMethod("MetroButton1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(giris, {Nothing, EventArgs.Empty}))
            Assert.IsType(Of NotImplementedException)(hata.InnerException)
            Assert.Equal(Application.ProductVersion, TestDb.Deger("SELECT version FROM TBLVER"))
        Next
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Güncel Sürüm"))
        File.Delete(Path.Combine(Application.StartupPath, "hz.dat")) ' written by the login
    End Sub

    <Fact>
    Public Sub Islem_numarasi_sirketin_sayacinin_bir_fazlasidir()
        TestDb.Ac()
        ' Company counter 41 with six digits, plus a second counter of 7 for the other company
        ' 'XX'.
        TestDb.Deger("INSERT INTO TBLNO (Modul, Seri, Kod1, Ayrac, Kod2, Kod2_Basamak_Sayisi, Sirket_Kodu) VALUES ('ISLEM NO', '', 0, '', 41, 6, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLNO (Modul, Seri, Kod1, Ayrac, Kod2, Kod2_Basamak_Sayisi, Sirket_Kodu) VALUES ('ISLEM NO', '', 0, '', 7, 6, 'XX')")
        ' The result 42 is 41 + 1, so only the row of the asked company counts. The 7 would give
        ' 8.
        Assert.Equal("42", TestDb.Deger("SELECT dbo.fn_islemnogetir('ISLEM NO', @p0)", TestDb.SirketKodu))
    End Sub

End Class
