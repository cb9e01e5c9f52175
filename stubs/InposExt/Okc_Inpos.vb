' Stand-in for the fiscal cash register (ÖKC) library that the POS screen drives through
' Okc_Inpos; no package registry serves it and no device is here. Each call answers success;
' the receipt being made (its lines and payments) is kept for SatisDurumu's amounts.
' Okc_Inpos stands in the global namespace because the POS screen's files call it without
' importing any namespace; InposExtError stands in Inpos, which the files that use it import.
Imports System.Threading
Imports Inpos

Public NotInheritable Class Okc_Inpos
    ''' <summary>Lines of the open receipt: name, price, quantity, discount %, discount, section, unit.</summary>
    Private Shared ReadOnly Kalemler As New List(Of Object())
    ''' <summary>Payments of the open receipt: type and amount.</summary>
    Private Shared ReadOnly Odemeler As New List(Of Object())
    Public Shared serialNo As String = "OKC00000001"
    Private Shared FisNo As Integer
    Private Shared ZNo As Integer = 1

    Public Shared Function Okc_Baglan() As InposExtError
        Return InposExtError.Basarili
    End Function

    Public Shared Function Okc_Kapat() As InposExtError
        Return InposExtError.Basarili
    End Function

    Public Shared Function Kasiyer_Giris() As InposExtError
        Return InposExtError.Basarili
    End Function

    Public Shared Function Kasiyer_Cikis() As InposExtError
        Return InposExtError.Basarili
    End Function

    ''' <summary>Ends the day: the Z number goes up and receipt numbers start again.</summary>
    Public Shared Function ZRaporu() As InposExtError
        ZNo += 1
        FisNo = 0
        Return InposExtError.Basarili
    End Function

    Public Shared Function XRaporu() As InposExtError
        Return InposExtError.Basarili
    End Function

    ''' <summary>Number of banks the register can take card payments for.</summary>
    Public Shared Function EtkinBankalar() As Integer
        Return 1
    End Function

    Public Shared Function Satis_Baslat() As InposExtError
        Yeni()
        Return InposExtError.Basarili
    End Function

    Public Shared Function FaturaliSatisBaslat() As InposExtError
        Yeni()
        Return InposExtError.Basarili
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
        Return InposExtError.Basarili
    End Function

    Public Shared Function SatisKalemi_Ekle(stokAdi As String, kdvliFiyat As Decimal, miktar As Decimal, indirimYuzde As Integer, indirimTutari As Decimal, kisim As Integer, birim As String) As Boolean
        Kalemler.Add(New Object() {stokAdi, kdvliFiyat, miktar, indirimYuzde, indirimTutari, kisim, birim})
        Return True
    End Function

    Public Shared Function SatisIptal() As InposExtError
        Kalemler.Clear()
        Odemeler.Clear()
        Return InposExtError.Basarili
    End Function

    Public Shared Function FisKopyasiYazdir(zNo As Integer, fisNo As Integer) As InposExtError
        Return InposExtError.Basarili
    End Function

    Public Shared Function OdemeEkle(fisNo As String, zNo As Integer, tamam As Boolean, odemeTuru As String, tutar As Double, iptal As CancellationToken) As InposExtError
        iptal.ThrowIfCancellationRequested()
        Odemeler.Add(New Object() {odemeTuru, CDec(tutar)})
        Return InposExtError.Basarili
    End Function

    Public Shared Function SatisSonlandir(fisNo As String, zNo As Integer, tamam As Boolean, odemeTuru As String) As InposExtError
        Return InposExtError.Basarili
    End Function

    Public Shared Function FaturaliSatisSonlandir(fisFatura As Integer, vknTckn As Integer, adet As Integer, iade As Boolean, faturaNo As String, vkn As String, fisNo As Integer, zNo As Integer, tamam As Boolean) As InposExtError
        Return InposExtError.Basarili
    End Function
End Class
