' Stand-in for the SMS SOAP service that the OztekWebServis proxy calls (RPC style, one string
' answer named "return"). It sends nothing: each message is kept (sms.json in the data folder)
' and the report calls list the messages kept for that account.
Imports System.IO
Imports System.Security
Imports System.Text.Json
Imports System.Xml.Linq

Module Sms

    Public Class Mesaj
        Public Property Id As Integer
        Public Property KullaniciNo As String
        Public Property Orjinator As String
        Public Property Numara As String
        Public Property Metin As String
        Public Property Tip As String
        Public Property Zaman As DateTime
    End Class

    Private Mesajlar As New List(Of Mesaj)

    Private ReadOnly Property Dosya As String
        Get
            Return Path.Combine(VeriKlasoru, "sms.json")
        End Get
    End Property

    Public Sub Yukle()
        If File.Exists(Dosya) Then Mesajlar = JsonSerializer.Deserialize(Of List(Of Mesaj))(File.ReadAllText(Dosya))
    End Sub

    Public Function Isle(govde As String) As Cevap
        Dim govdeEl = XDocument.Parse(govde).Descendants().First(Function(x) x.Name.LocalName = "Body")
        Dim cagri = govdeEl.Elements().First()
        Dim p = cagri.Elements().ToDictionary(Function(x) x.Name.LocalName, Function(x) x.Value)
        Dim a = Function(ad As String) If(p.ContainsKey(ad), p(ad).Trim(), "")
        Dim sonuc As String
        If a("kullanicino") = "" OrElse a("kullaniciadi") = "" OrElse a("sifre") = "" Then
            sonuc = "HATA: Kullanıcı bilgileri eksik."
        Else
            Select Case cagri.Name.LocalName
                Case "TekSmsiBirdenCokNumarayaGonder"
                    sonuc = Gonder(a("kullanicino"), a("orjinator"), a("numaralar"), a("mesaj"), a("tip"))
                Case "UyeBilgisiSorgula"
                    Dim adet = Mesajlar.Where(Function(m) m.KullaniciNo = a("kullanicino")).Count()
                    sonuc = "Kullanıcı No: " & a("kullanicino") & "<br>Kullanıcı Adı: " & a("kullaniciadi") & "<br>Gönderilen SMS: " & adet
                Case "RaporSorgula"
                    sonuc = Liste(Mesajlar.Where(Function(m) m.KullaniciNo = a("kullanicino") AndAlso m.Id.ToString() = a("ozelid") AndAlso (a("numara") = "" OrElse m.Numara = a("numara"))))
                Case "GunlukRaporSorgula"
                    sonuc = Liste(Mesajlar.Where(Function(m) m.KullaniciNo = a("kullanicino") AndAlso m.Zaman.ToString("yyyy-MM-dd") = a("tarih")))
                Case Else
                    Return New Cevap(500, "text/xml", Hata("Bilinmeyen işlem: " & cagri.Name.LocalName))
            End Select
        End If
        Dim ns = cagri.Name.Namespace
        Dim zarf = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:SOAP-ENC=""http://schemas.xmlsoap.org/soap/encoding/"">" &
            "<SOAP-ENV:Body SOAP-ENV:encodingStyle=""http://schemas.xmlsoap.org/soap/encoding/"">" &
            "<ns1:" & cagri.Name.LocalName & "Response xmlns:ns1=""" & SecurityElement.Escape(ns.NamespaceName) & """>" &
            "<return xsi:type=""xsd:string"">" & SecurityElement.Escape(sonuc) & "</return>" &
            "</ns1:" & cagri.Name.LocalName & "Response></SOAP-ENV:Body></SOAP-ENV:Envelope>"
        Return New Cevap(200, "text/xml", zarf)
    End Function

    ''' <summary>Keeps one message for each number of the comma-separated list, all under one id.</summary>
    Private Function Gonder(kno As String, orjinator As String, numaralar As String, metin As String, tip As String) As String
        Dim liste = numaralar.Split(","c).Select(Function(n) n.Trim()).Where(Function(n) n <> "").ToList()
        If liste.Count = 0 Then Return "HATA: Numara yok."
        If metin.Trim() = "" Then Return "HATA: Mesaj boş."
        Dim bad = liste.FirstOrDefault(Function(n) Not n.All(AddressOf Char.IsDigit))
        If bad IsNot Nothing Then Return "HATA: Geçersiz numara: " & bad
        Dim id = If(Mesajlar.Count = 0, 1, Mesajlar.Max(Function(m) m.Id) + 1)
        For Each n In liste
            Mesajlar.Add(New Mesaj With {.Id = id, .KullaniciNo = kno, .Orjinator = orjinator, .Numara = n, .Metin = metin, .Tip = tip, .Zaman = DateTime.Now})
        Next
        File.WriteAllText(Dosya, JsonSerializer.Serialize(Mesajlar))
        Return "ID:" & id & " " & liste.Count & " numaraya gönderildi."
    End Function

    Private Function Liste(mesajlar As IEnumerable(Of Mesaj)) As String
        If Not mesajlar.Any() Then Return "Kayıt bulunamadı."
        ' Every kept message is listed as delivered ("İletildi"), because none is really sent. A
        ' real SMS report gives each number's actual delivery state.
        Return String.Join(vbCrLf, mesajlar.Select(Function(m) m.Id & ";" & m.Zaman.ToString("yyyy-MM-dd HH:mm:ss") & ";" & m.Numara & ";" & m.Orjinator & ";İletildi;" & m.Metin))
    End Function

    Private Function Hata(mesaj As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/""><SOAP-ENV:Body><SOAP-ENV:Fault><faultcode>SOAP-ENV:Client</faultcode><faultstring>" &
            SecurityElement.Escape(mesaj) & "</faultstring></SOAP-ENV:Fault></SOAP-ENV:Body></SOAP-ENV:Envelope>"
    End Function

End Module
