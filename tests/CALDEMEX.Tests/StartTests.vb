Imports System.IO

''' <summary>
''' The start of CALDEMEX: the login form up to the licence check, and behind it the main window
''' (MDIAna) with its menu, its rights and its exit.
''' </summary>
Public Class StartTests

    Shared Sub New()
        ' the forms opened from the menu reach the web services stand-in, not the outside addresses
        Dim adres = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("WEBSERVICES_PORT"), "8099")
        Dim ayarlar As Object = GetType(Module1).Assembly.GetType("CALDEMEX.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ayarlar("CALDEMEX_OztekWebServis_OztekSmsWebService") = adres & "/webservis/service.php"
        ayarlar("EFaturaServisAdresi") = adres & "/v1.0"
        ayarlar("DovizKurlariAdresi") = adres & "/kurlar/today.xml"
    End Sub

    Private Shared ReadOnly Property Formlar As CALDEMEX.My.MyProject.MyForms
        Get
            Return CALDEMEX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Gives the user these rights ("-" before a code: refused).</summary>
    Private Shared Sub Yetkiler(ParamArray kodlar() As String)
        For Each kod In kodlar
            Dim onay = If(kod.StartsWith("-"), "0", "1")
            TestDb.Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, @p2, @p3)", TestDb.KullaniciKodu, TestDb.KullaniciAdi, kod.TrimStart("-"c), onay)
        Next
    End Sub

    ''' <summary>
    ''' Opens the main window as the login leaves it: FrmGiris holds the company and the user and,
    ''' in DataGridView2, the user's rights, loaded as Kullanici_Kontrolu loads them.
    ''' </summary>
    Private Shared Function AnaPencere() As MDIAna
        Dim giris = Formlar.FrmGiris
        giris.initialcatalog = TestDb.Ad : giris.KullaniciKodu = TestDb.KullaniciKodu
        giris.txtsirket.Text = TestDb.Ad : giris.txtsubekodu.Text = TestDb.SirketKodu : giris.TxtKullaniciAdi.Text = TestDb.KullaniciAdi
        giris.Yetkileri_Getir(TestDb.KullaniciKodu)
        Dim ana = Formlar.MDIAna
        ana.Show()
        Return ana
    End Function

    <Fact>
    Public Sub Giris_kullaniciyi_sifreden_bulur_ve_lisans_kontrolunde_durur()
        TestDb.Ac()
        Dim baglantiTxt = Path.Combine(Application.StartupPath, "Baglanti.txt")
        Dim hzDat = Path.Combine(Application.StartupPath, "hz.dat")
        File.WriteAllText(baglantiTxt, TestDb.Sunucu & " master " & TestDb.Kullanici & " " & TestDb.Parola & " True")
        File.WriteAllText(hzDat, TestDb.Ad & " " & TestDb.SirketKodu & " X")
        Dim giris = Formlar.FrmGiris
        Try
            Module1.Baglanti_Kapat()
            giris.Show()
            Assert.Equal(ConnectionState.Open, Module1.baglanti.State)
            Assert.Equal(TestDb.Ad, giris.txtsirket.Text)
            Assert.Equal(TestDb.SirketKodu, giris.txtsubekodu.Text)

            ' the version question of a new database (TBLVER 0) is answered No each time
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            giris.TextBox6.Text = "yanlis"
            Assert.Throws(Of NotImplementedException)(Sub() giris.MetroButton1.PerformClick())
            Assert.Equal("", giris.TxtKullaniciAdi.Text)

            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            giris.TextBox6.Text = TestDb.Sifre
            Dim hata = Assert.Throws(Of NotImplementedException)(Sub() giris.MetroButton1.PerformClick())
            Assert.Contains("System.Management", hata.StackTrace)
            Assert.Equal(TestDb.KullaniciAdi, giris.TxtKullaniciAdi.Text)
            Assert.Equal(TestDb.Ad & " " & TestDb.SirketKodu & " " & TestDb.KullaniciAdi, File.ReadAllText(hzDat))
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is MDIAna)
        Finally
            File.Delete(baglantiTxt)
            File.Delete(hzDat)
            giris.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Ilk_baslangicta_baglanti_dosyasi_yoksa_veritabani_islemleri_acilir()
        File.Delete(Path.Combine(Application.StartupPath, "Baglanti.txt"))
        File.Delete(Path.Combine(Application.StartupPath, "hz.dat"))
        If Module1.baglanti.State <> ConnectionState.Closed Then Module1.Baglanti_Kapat()
        TestOrtam.Basla()
        Using giris As New FrmGiris
            giris.Show()
            ' the empty server and user reach the stand-in, which refuses the login as SQL Server does
            Assert.StartsWith("Sorunla Karşılaşıldı" & vbCr & "Login failed for user ''.", TestOrtam.Mesajlar.Single())
            Assert.True(Formlar.FrmVtIslemleri.Visible)
        End Using
        ' closing FrmVtIslemleri ends the program (End in its FormClosing): disposed instead
        Formlar.FrmVtIslemleri.Dispose()
    End Sub

    <Fact>
    Public Sub Ana_pencere_yetkisi_olmayan_menuleri_gizler()
        TestDb.Ac()
        Yetkiler("100", "200", "-300", "500", "800", "-1")
        Dim ana = AnaPencere()
        Try
            Assert.True(ana.IsMdiContainer)
            Assert.True(ana.StokToolStripMenuItem.Available)
            Assert.True(ana.CariToolStripMenuItem.Available)
            Assert.False(ana.FaturaToolStripMenuItem.Available)
            ' without the admin right the cash menu, the tools and two buttons are hidden
            Assert.False(ana.KasaToolStripMenuItem.Available)
            Assert.False(ana.ToolsMenu.Available)
            Assert.False(ana.BtnZrapor.Visible)
            Assert.Equal(New Drawing.Point(327, 3), ana.BtnHizliSatis.Location)
            Assert.Equal(Format(Now, "HH:mm"), ana.lblsaat.Text)
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Terazi_urunleri_ve_dovizli_raf_etiketi_menuleri_yetkisiz_kullaniciyi_reddeder()
        TestDb.Ac()
        Yetkiler("100")
        Dim ana = AnaPencere()
        Try
            Dim once = Application.OpenForms.Cast(Of Form)().ToList()
            For Each oge In {ana.TeraziÜrünleriToolStripMenuItem, ana.DovizliRafEtiketiMenuItem}
                TestOrtam.Basla()
                oge.PerformClick()
                Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Yetkiniz Yoktur"))
            Next
            Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(f) Not once.Contains(f)))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    ''' <summary>The menu item, the exception and the place in the program where it was thrown.</summary>
    Private Shared Function Hata(oge As ToolStripMenuItem, ex As Exception) As String
        Dim ic = ex.GetBaseException()
        Dim yer = If(ic.StackTrace, "").Split(CChar(vbLf)).FirstOrDefault(Function(l) l.Contains(" CALDEMEX."))
        Return oge.Text & ": " & ic.GetType().Name & " " & ic.Message & " " & Trim(yer)
    End Function

    <Fact>
    Public Sub Ana_pencerenin_her_menusu_hedefini_acar()
        TestDb.Ac()
        Yetkiler("1", "100", "101", "106", "111", "124", "130", "134", "135", "136", "142", "143", "144", "149", "150", "151", "152", "153",
                 "200", "201", "206", "207", "235", "300", "314", "318", "320", "321", "500", "501", "504", "506",
                 "800", "801", "824", "830", "832", "833", "834", "838", "839", "840")
        ' the voucher counter that ElroVan makes for a company
        TestDb.NoSerisi("CARI FIS NO", "CF")
        ' a unit, as ElroVan's company save makes them: the stock card needs one
        TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES ('ADET', 'C62', 'ADET', @p0)", TestDb.SirketKodu)
        ' items that end the session or write backups are left out here
        Dim atla = {"KapatToolStripMenuItem", "YedeklemeIslemiToolStripMenuItem", "CloseAllToolStripMenuItem"}
        Dim yapraklar As New List(Of ToolStripMenuItem)
        Dim topla As Action(Of ToolStripItemCollection) =
            Sub(ogeler)
                For Each o In ogeler.OfType(Of ToolStripMenuItem)()
                    If o.DropDownItems.Count > 0 Then topla(o.DropDownItems) Else yapraklar.Add(o)
                Next
            End Sub
        Dim ilk = AnaPencere()
        topla(ilk.MenuStrip.Items)
        TestDb.AnaPencereyiKapat(ilk)
        Dim adlar = yapraklar.Select(Function(o) o.Name).Except(atla).ToList()
        Assert.True(adlar.Count > 60)
        Dim hatalar As New List(Of String)
        ' Mono hands an exception thrown in a form's Load to Application.ThreadException
        Dim yakalanan As Exception = Nothing
        Dim yakala As Threading.ThreadExceptionEventHandler = Sub(o, e) yakalanan = e.Exception
        AddHandler Application.ThreadException, yakala
        For Each isim As String In adlar
            ' a new main window for each item, so that one form's failure does not spoil the next
            Dim ana = AnaPencere()
            ana.FaturaGidenKutusuMenuItem.Visible = True
            yapraklar.Clear()
            topla(ana.MenuStrip.Items)
            Dim oge = yapraklar.First(Function(o) o.Name = isim)
            Dim paneller As Control() = {ana.GroupBox13, ana.MetroPanel3, ana.PanelGrupBazlıRapor}
            Dim once = Application.OpenForms.Cast(Of Form)().ToList()
            TestOrtam.Basla()
            yakalanan = Nothing
            Try
                oge.PerformClick()
                TestOrtam.Bekle(50)
                Dim yeni = Application.OpenForms.Cast(Of Form)().Where(Function(f) Not once.Contains(f))
                If yakalanan IsNot Nothing Then
                    ' only the licence form may fail, on WMI, which Mono lacks
                    If Not (oge Is ana.LisansBilgileriToolStripMenuItem AndAlso TypeOf yakalanan Is NotImplementedException) Then hatalar.Add(Hata(oge, yakalanan))
                ElseIf TestOrtam.Mesajlar.Any(Function(m) m.Contains("Yetkiniz Yoktur")) Then
                    hatalar.Add(oge.Text & ": refused")
                ElseIf Not yeni.Any() AndAlso Not paneller.Any(Function(p) p.Visible) AndAlso TestOrtam.Mesajlar.Count = 0 Then
                    hatalar.Add(oge.Text & ": nothing opened")
                End If
            Catch ex As Exception
                hatalar.Add(Hata(oge, ex))
            Finally
                For Each acilan In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not once.Contains(f)).ToList()
                    acilan.Dispose()
                Next
            End Try
            TestDb.AnaPencereyiKapat(ana)
        Next
        RemoveHandler Application.ThreadException, yakala
        Assert.True(hatalar.Count = 0, String.Join(vbLf, hatalar))
    End Sub

    <Fact>
    Public Sub Cikis_onay_ister_ve_kapanis_tarihini_yazar()
        TestDb.Ac()
        Dim sifre As New Class1
        TestDb.Deger("INSERT INTO TBLCRM (Col2) VALUES (@p0)", sifre.EncryptString128Bit("2000-01-01", "+"))
        Dim ana = AnaPencere()
        Try
            ' closing the window is cancelled unless the exit is confirmed
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            ana.Close()
            Assert.False(ana.IsDisposed)
            Assert.True(ana.Visible)
            Assert.Equal("2000-01-01", sifre.DecryptString128Bit(TestDb.Deger("SELECT Col2 FROM TBLCRM"), "+"))

            ' Kapat: Yes to exit, No to the backup; the last close date is stamped
            TestOrtam.Cevaplar.Enqueue(DialogResult.Yes)
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            ana.KapatToolStripMenuItem.PerformClick()
            Assert.Equal(Format(Now, "yyyy-MM-dd"), sifre.DecryptString128Bit(TestDb.Deger("SELECT Col2 FROM TBLCRM"), "+"))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

End Class
