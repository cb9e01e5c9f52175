' Stand-in for the fiscal cash register (ÖKC) library that the POS screen drives through
' Okc_Inpos; no package registry serves it and no device is here. Each call answers success
' and is kept, with its arguments, in Gonderilenler; the receipt being made (its lines and
' payments) is kept too, so that a test can read what the program sent to the register.
' Okc_Inpos stands in the global namespace because the POS screen's files call it without
' importing any namespace; InposExtError stands in Inpos, which the files that use it import.
Imports System.Threading
Imports Inpos

Public NotInheritable Class Okc_Inpos
    ''' <summary>Every call made, as "Name(arg1; arg2; ...)".</summary>
    Public Shared ReadOnly Gonderilenler As New List(Of String)
    ''' <summary>Lines of the open receipt: name, price, quantity, discount %, discount, section, unit.</summary>
    Public Shared ReadOnly Kalemler As New List(Of Object())
    ''' <summary>Payments of the open receipt: type and amount.</summary>
    Public Shared ReadOnly Odemeler As New List(Of Object())
    Public Shared serialNo As String = "OKC00000001"
    Public Shared Property FisNo As Integer
    Public Shared Property ZNo As Integer = 1
    Public Shared Property Bagli As Boolean

    Private Shared Function Kaydet(ad As String, ParamArray args As Object()) As InposExtError
        SyncLock Gonderilenler
            Gonderilenler.Add(ad & "(" & String.Join("; ", args.Select(Function(a) Convert.ToString(a))) & ")")
        End SyncLock
        Return InposExtError.Basarili
    End Function

    Public Shared Function Okc_Baglan() As InposExtError
        Bagli = True
        Return Kaydet("Okc_Baglan")
    End Function

    Public Shared Function Okc_Kapat() As InposExtError
        Bagli = False
        Return Kaydet("Okc_Kapat")
    End Function

    Public Shared Function Kasiyer_Giris() As InposExtError
        Return Kaydet("Kasiyer_Giris")
    End Function

    Public Shared Function Kasiyer_Cikis() As InposExtError
        Return Kaydet("Kasiyer_Cikis")
    End Function

    ''' <summary>Ends the day: the Z number goes up and receipt numbers start again.</summary>
    Public Shared Function ZRaporu() As InposExtError
        ZNo += 1
        FisNo = 0
        Return Kaydet("ZRaporu")
    End Function

    Public Shared Function XRaporu() As InposExtError
        Return Kaydet("XRaporu")
    End Function

    ''' <summary>Number of banks the register can take card payments for.</summary>
    Public Shared Function EtkinBankalar() As Integer
        Kaydet("EtkinBankalar")
        Return 1
    End Function

    Public Shared Function Satis_Baslat() As InposExtError
        Yeni()
        Return Kaydet("Satis_Baslat")
    End Function

    Public Shared Function FaturaliSatisBaslat() As InposExtError
        Yeni()
        Return Kaydet("FaturaliSatisBaslat")
    End Function

    Private Shared Sub Yeni()
        FisNo += 1
        Kalemler.Clear()
        Odemeler.Clear()
    End Sub

    ''' <summary>Receipt and Z numbers of the open receipt, and its amounts in kuruş: paid, still due, total.</summary>
    Public Shared Function SatisDurumu(ByRef fisNo As Integer, ByRef zNo As Integer, ByRef odenen As ULong, ByRef kalan As ULong, ByRef toplam As ULong) As InposExtError
        fisNo = Okc_Inpos.FisNo
        zNo = Okc_Inpos.ZNo
        Dim t = Kalemler.Sum(Function(k) CDec(k(1)) * CDec(k(2)) - CDec(k(4)))
        Dim o = Odemeler.Sum(Function(k) CDec(k(1)))
        toplam = CULng(Math.Max(0D, Math.Round(t * 100)))
        odenen = CULng(Math.Max(0D, Math.Round(o * 100)))
        kalan = toplam - Math.Min(odenen, toplam)
        odenen = toplam - kalan
        Return Kaydet("SatisDurumu")
    End Function

    Public Shared Function SatisKalemi_Ekle(stokAdi As String, kdvliFiyat As Decimal, miktar As Decimal, indirimYuzde As Integer, indirimTutari As Decimal, kisim As Integer, birim As String) As Boolean
        Kalemler.Add(New Object() {stokAdi, kdvliFiyat, miktar, indirimYuzde, indirimTutari, kisim, birim})
        Kaydet("SatisKalemi_Ekle", stokAdi, kdvliFiyat, miktar, indirimYuzde, indirimTutari, kisim, birim)
        Return True
    End Function

    Public Shared Function SatisIptal() As InposExtError
        Kalemler.Clear()
        Odemeler.Clear()
        Return Kaydet("SatisIptal")
    End Function

    Public Shared Function FisKopyasiYazdir(zNo As Integer, fisNo As Integer) As InposExtError
        Return Kaydet("FisKopyasiYazdir", zNo, fisNo)
    End Function

    Public Shared Function OdemeEkle(fisNo As String, zNo As Integer, tamam As Boolean, odemeTuru As String, tutar As Double, iptal As CancellationToken) As InposExtError
        iptal.ThrowIfCancellationRequested()
        Odemeler.Add(New Object() {odemeTuru, CDec(tutar)})
        Return Kaydet("OdemeEkle", fisNo, zNo, tamam, odemeTuru, tutar)
    End Function

    Public Shared Function SatisSonlandir(fisNo As String, zNo As Integer, tamam As Boolean, odemeTuru As String) As InposExtError
        Return Kaydet("SatisSonlandir", fisNo, zNo, tamam, odemeTuru)
    End Function

    Public Shared Function FaturaliSatisSonlandir(fisFatura As Integer, vknTckn As Integer, adet As Integer, iade As Boolean, faturaNo As String, vkn As String, fisNo As Integer, zNo As Integer, tamam As Boolean) As InposExtError
        Return Kaydet("FaturaliSatisSonlandir", fisFatura, vknTckn, adet, iade, faturaNo, vkn, fisNo, zNo, tamam)
    End Function
End Class
