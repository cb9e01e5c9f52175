Imports System.Data.SqlClient

''' <summary>
''' Shared database fixture of the CALDEMEX tests, on the SQL Server stand-in (127.0.0.1, user sa).
''' TestDb.Ac()      makes a fresh database with a unique name the way FrmVtKur does (CREATE DATABASE,
'''                  then "USE [name] " + My.Resources.createtables and FrmVtKur.createfunctions through
'''                  Module1.Sorgu_Calistir), opens Module1's shared connection (Module1.baglanti) on it,
'''                  saves one company (TBLSRKT) and its first user (TBLKLLNC) through FrmSirketKullaniciOlustur's
'''                  own buttons (it calls TestOrtam.Basla(): queue a test's answers after Ac), and sets what the forms read
'''                  for the session: FrmGiris.datasource/initialcatalog/userid/password/KullaniciKodu,
'''                  FrmGiris.txtsubekodu/txtsirket/TxtKullaniciAdi, Module1.sirketkodu and the
'''                  Module1.datasource/initialcatalog/userid/password fields. Returns the database name.
''' TestDb.Ad        the name of the database made by the last Ac().
''' TestDb.SirketKodu, SirketAdi, KullaniciKodu, KullaniciAdi, Sifre   the company and user saved by Ac().
''' TestDb.Sunucu, Kullanici, Parola   the connection values (Sunucu = 127.0.0.1, Kullanici = sa).
''' TestDb.Yetkiler(kod, ...)  grants the user these permission codes (TBLYETKI) and loads them as the login does.
''' TestDb.Sayaclar(modul, ...) number series (TBLNO) of the company for these modules, as ElroVan's company
'''                  save makes them (series = the module's initials, first number 1).
''' TestDb.NoSerisi(modul, seri, kod1, ayrac, basamak)  one TBLNO number series of the company (by default seri, 1, "-", 4 places).
''' TestDb.AnaPencereleriKapat()  disposes the main windows (MDIAna) an earlier test left open, with the forms they hold.
''' TestDb.AnaPencereyiKapat(ana)  closes a main window as the user does, confirming the exit without a backup.
''' TestDb.Deger(sql, ParamArray values)  first value of the first row (Nothing when none) of sql run on
'''                  Module1.baglanti; values are bound to @p0, @p1, ... in order.
''' </summary>
Public Module TestDb
    Public Const Sunucu As String = "127.0.0.1"
    Public Const Kullanici As String = "sa"
    Public Const Parola As String = "sa"
    Public Const SirketKodu As String = "01"
    Public Const SirketAdi As String = "TEST SIRKETI"
    Public Const KullaniciKodu As String = "1"
    Public Const KullaniciAdi As String = "ADMIN"
    Public Const Sifre As String = "1234"
    Public Ad As String

    Public Function Ac() As String
        Ad = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        If Module1.baglanti.State <> ConnectionState.Closed Then Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(Sunucu, "master", Kullanici, Parola)
        Module1.Sorgu_Calistir("CREATE DATABASE [" & Ad & "]")
        Module1.Sorgu_Calistir("USE [" & Ad & "] " & Chr(13) & Global.CALDEMEX.My.Resources.createtables)
        Using vt As New FrmVtKur
            vt.createfunctions()
        End Using
        Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(Sunucu, Ad, Kullanici, Parola)

        TestOrtam.Basla()
        Using sk As New FrmSirketKullaniciOlustur
            sk.Show()
            sk.TxtSirketKodu.Text = SirketKodu : sk.TxtSirketAdi.Text = SirketAdi : sk.cboxdataadres.Text = Ad
            sk.BtnSirketKaydet.PerformClick()
            sk.txtkullaniciadi.Text = KullaniciAdi : sk.txtsifre.Text = Sifre : sk.txtadsoyad.Text = KullaniciAdi
            sk.BtnKullaniciKaydet.PerformClick()
        End Using

        Module1.sirketkodu = SirketKodu
        Module1.datasource = Sunucu : Module1.initialcatalog = Ad : Module1.userid = Kullanici : Module1.password = Parola
        Dim giris = CALDEMEX.My.MyProject.Forms.FrmGiris
        giris.datasource = Sunucu : giris.initialcatalog = Ad : giris.userid = Kullanici : giris.password = Parola
        giris.KullaniciKodu = KullaniciKodu
        giris.txtsirket.Text = Ad
        giris.txtsubekodu.Text = SirketKodu
        giris.TxtKullaniciAdi.Text = KullaniciAdi
        Return Ad
    End Function

    Public Sub Yetkiler(ParamArray kodlar() As String)
        For Each kod As String In kodlar
            Deger("INSERT INTO TBLYETKI (Kullanici_Kodu, Kullanici_Adi, Kod, KodV) VALUES (@p0, @p1, @p2, '1')", KullaniciKodu, KullaniciAdi, kod)
        Next
        CALDEMEX.My.MyProject.Forms.FrmGiris.Yetkileri_Getir(KullaniciKodu)
    End Sub

    Public Sub Sayaclar(ParamArray moduller() As String)
        For Each modulAdi As String In moduller
            Dim seri = String.Concat(modulAdi.Split(" "c).Select(Function(k) k.Substring(0, 1)))
            NoSerisi(modulAdi, seri, 1, ".", 6)
        Next
    End Sub

    Public Sub NoSerisi(modul As String, seri As String, Optional kod1 As Integer = 1, Optional ayrac As String = "-", Optional basamak As Integer = 4)
        Deger("INSERT INTO TBLNO (Modul, Seri, Kod1, Ayrac, Kod2, Kod2_Basamak_Sayisi, Sirket_Kodu) VALUES (@p0, @p1, @p2, @p3, 0, @p4, @p5)", modul, seri, kod1, ayrac, basamak, SirketKodu)
    End Sub

    Public Sub AnaPencereleriKapat()
        For Each eski In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is MDIAna).ToList()
            eski.Dispose()
        Next
    End Sub

    Public Sub AnaPencereyiKapat(ana As MDIAna)
        If ana.IsDisposed Then Return
        TestOrtam.Basla()
        TestOrtam.Cevaplar.Enqueue(DialogResult.Yes)
        TestOrtam.Cevaplar.Enqueue(DialogResult.No)
        ana.Close()
    End Sub

    Public Function Deger(sql As String, ParamArray degerler() As Object) As Object
        Using komut As New SqlCommand(sql, Module1.baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, If(degerler(i), DBNull.Value))
            Next
            Dim sonuc = komut.ExecuteScalar()
            Return If(sonuc Is DBNull.Value, Nothing, sonuc)
        End Using
    End Function
End Module
