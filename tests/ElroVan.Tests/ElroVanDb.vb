Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Database of the ElroVan tests, on the SQL Server stand-in (127.0.0.1, user sa). Ac() makes a fresh
''' database from CALDEMEX's schema (its createtables resource, read from
''' 001_CALDEMEX/src/My/Resources/Resources.resx), saves one company and its user, opens ElroVan's
''' Module1 connection on it and leaves in a fresh Form70 (not shown) what a login leaves there:
''' the connection values, database, company code, user code and name.
''' </summary>
Public Module ElroVanDb
    Public Const Sunucu As String = "127.0.0.1"
    Public Const Kullanici As String = "sa"
    Public Const Parola As String = "sa"
    Public Const SirketKodu As String = "01"
    Public Const KullaniciKodu As String = "1"
    Public Const KullaniciAdi As String = "ADMIN"
    Public Const Sifre As String = "1234"
    Public Ad As String

    Public Function Ac() As Form70
        Ad = "E" & Guid.NewGuid().ToString("N").Substring(0, 12)
        If Module1.baglanti.State <> ConnectionState.Closed Then Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(Sunucu, "master", Kullanici, Parola)
        Module1.Sorgu_Calistir("CREATE DATABASE [" & Ad & "]")
        Module1.Sorgu_Calistir("USE [" & Ad & "] " & vbCr & Sema())
        Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(Sunucu, Ad, Kullanici, Parola)
        Deger("INSERT INTO TBLSRKT (Sirket_Kodu, Sirket_Adi, Data_Adres, Calisma_Yili, Ebelge_Limit) VALUES (@p0, 'TEST SIRKETI', @p1, @p2, 5000)", SirketKodu, Ad, Now.Year)
        Deger("INSERT INTO TBLKLLNC (Kullanici_kodu, Kullanici_Adi, Parola, Adi_Soyadi, E_Posta, Aciklama, Kullanim_Disi, Sirket_Kodu) VALUES (@p0, @p1, @p2, @p1, '', '', '', @p3)", KullaniciKodu, KullaniciAdi, Sifre, SirketKodu)
        Global.ElroVan.My.MyProject.Forms.Form70 = Nothing
        Dim giris = Global.ElroVan.My.MyProject.Forms.Form70
        giris.datasource = Sunucu : giris.initialcatalog = Ad : giris.userid = Kullanici : giris.password = Parola
        giris.Kullanicikodu = KullaniciKodu
        giris.txtsirket.Text = Ad : giris.txtsubekodu.Text = SirketKodu : giris.txtkullaniciadi.Text = KullaniciAdi
        Return giris
    End Function

    ''' <summary>First value of the first row of sql on Module1.baglanti (Nothing when none); values bind to @p0, @p1, ...</summary>
    Public Function Deger(sql As String, ParamArray degerler() As Object) As Object
        Using komut As New SqlCommand(sql, Module1.baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, If(degerler(i), DBNull.Value))
            Next
            Dim sonuc = komut.ExecuteScalar()
            Return If(sonuc Is DBNull.Value, Nothing, sonuc)
        End Using
    End Function

    Private Function Sema() As String
        Dim dizin = Path.GetDirectoryName(GetType(ElroVanDb).Assembly.Location)
        While Not Directory.Exists(Path.Combine(dizin, "001_CALDEMEX"))
            dizin = Path.GetDirectoryName(dizin)
        End While
        Using okuyucu As New System.Resources.ResXResourceReader(Path.Combine(dizin, "001_CALDEMEX", "src", "My", "Resources", "Resources.resx"))
            For Each kayit As System.Collections.DictionaryEntry In okuyucu
                If CStr(kayit.Key) = "createtables" Then Return CStr(kayit.Value)
            Next
        End Using
        Return ""
    End Function
End Module
