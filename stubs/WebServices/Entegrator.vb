' Stand-in for the e-invoice integrator's REST API that Module1's Token_Al and Mim_* functions
' call. It keeps what it is sent and answers from it: the e-invoice users are the lines of
' mukellefler.txt in the data folder (VKN;alias;title;username;password, written by a run); a
' token is given for a user's username and password; sent e-invoices and e-archive invoices
' (UBL-TR, Base64 or plain XML in "content") are kept in belgeler.json; the incoming list of a
' user holds the e-invoices sent to one of its aliases that it has not marked; status, reply,
' cancel, e-mail and export answer for a kept document. Nothing is passed on to the tax office.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports System.Xml.Linq

Module Entegrator

    Public Class Mukellef
        Public Vkn, Etiket, Unvan, Kullanici, Sifre As String
    End Class

    ''' <summary>Kept documents: kind, sender's username and VKN, receiver's alias, marks, reply, state, content and the incoming-list item.</summary>
    Private Belgeler As New List(Of JsonObject)
    Private ReadOnly Jetonlar As New Dictionary(Of String, Mukellef)

    Private ReadOnly Property Dosya As String
        Get
            Return Path.Combine(VeriKlasoru, "belgeler.json")
        End Get
    End Property

    Public Sub Yukle()
        If File.Exists(Dosya) Then Belgeler = JsonNode.Parse(File.ReadAllText(Dosya)).AsArray().Select(Function(n) n.AsObject()).ToList()
    End Sub

    Private Sub Kaydet()
        Dim dizi As New JsonArray(Belgeler.Select(Function(b) b.DeepClone()).ToArray())
        File.WriteAllText(Dosya, dizi.ToJsonString(Yazim))
    End Sub

    Private Function Mukellefler() As List(Of Mukellef)
        Dim dosya = Path.Combine(VeriKlasoru, "mukellefler.txt")
        If Not File.Exists(dosya) Then Return New List(Of Mukellef)
        Return File.ReadAllLines(dosya).Select(Function(s) s.Split(";"c)).Where(Function(p) p.Length >= 5 AndAlso Not p(0).StartsWith("#")).
            Select(Function(p) New Mukellef With {.Vkn = p(0).Trim(), .Etiket = p(1).Trim(), .Unvan = p(2).Trim(), .Kullanici = p(3).Trim(), .Sifre = p(4).Trim()}).ToList()
    End Function

    ''' <summary>Turkish letters are written as they are: the program looks for the integrator's messages in the raw text.</summary>
    Private ReadOnly Yazim As New JsonSerializerOptions With {.Encoder = Text.Encodings.Web.JavaScriptEncoder.Create(Text.Unicode.UnicodeRanges.All)}

    Private Function Json(kod As Integer, n As JsonNode) As Cevap
        Return New Cevap(kod, "application/json", n.ToJsonString(Yazim))
    End Function

    Private Function Hata(kod As Integer, mesaj As String) As Cevap
        Return Json(kod, New JsonObject From {{"code", kod}, {"message", mesaj}})
    End Function

    Private Function S(o As JsonNode, ad As String) As String
        Return o?(ad)?.GetValue(Of String)()
    End Function

    Public Function Isle(istek As HttpListenerRequest, govde As String) As Cevap
        Dim yol = istek.Url.AbsolutePath
        If yol.StartsWith("/v1.0", StringComparison.OrdinalIgnoreCase) Then yol = yol.Substring(5)
        Dim parca = yol.Trim("/"c).Split("/"c)
        Dim yontem = istek.HttpMethod
        If yol = "/account/auth" AndAlso yontem = "POST" Then Return Giris(govde)

        Dim yetki = If(istek.Headers("Authorization"), "")
        Dim jeton = If(yetki.StartsWith("bearer ", StringComparison.OrdinalIgnoreCase), yetki.Substring(7).Trim(), "")
        Dim kim As Mukellef = Nothing
        If Not Jetonlar.TryGetValue(jeton, kim) Then Return Hata(401, "Geçersiz veya eksik erişim anahtarı.")
        Dim g = If(govde.Trim() = "", Nothing, JsonNode.Parse(govde))

        If parca.Length = 1 AndAlso (parca(0) = "einvoice" OrElse parca(0) = "earchive") AndAlso yontem = "POST" Then Return Gonder(kim, parca(0), g)
        If parca.Length = 1 AndAlso parca(0) = "einvoice" AndAlso yontem = "GET" Then Return GelenListe(kim, istek.QueryString)
        If parca.Length = 1 AndAlso parca(0).EndsWith(".export") AndAlso yontem = "POST" Then Return Disari(kim, parca(0).Replace(".export", ""), g)
        If parca.Length = 2 AndAlso parca(0) = "kep" AndAlso yontem = "GET" Then Return Kep(parca(1))
        If parca.Length = 3 Then
            Dim b = Belgeler.FirstOrDefault(Function(x) S(x, "tur") = parca(0) AndAlso S(x, "uuid") = parca(1))
            Dim gonderen = b IsNot Nothing AndAlso S(b, "gonderen") = kim.Kullanici
            Dim alici = b IsNot Nothing AndAlso Etiketler(kim).Contains(S(b, "alici_etiket"))
            Select Case parca(2) & " " & yontem
                Case "status GET"
                    If Not (gonderen OrElse alici) Then Return Hata(404, "Belge bulunamadı.")
                    Return Json(200, Durum(b))
                Case "mark POST"
                    ' The program reads this answer as a JSON string: empty when marked, a message when not.
                    If Not alici Then Return New Cevap(404, "application/json", JsonValue.Create("Belge bulunamadı.").ToJsonString(Yazim))
                    b("isaret") = istek.QueryString("mark")
                Case "reply PUT", "reply DELETE"
                    If Not alici Then Return Hata(404, "Belge bulunamadı.")
                    If S(b("kalem"), "profile_id") <> "TICARIFATURA" Then Return Hata(400, "Yalnız TICARIFATURA senaryosundaki faturaya yanıt verilir.")
                    If b("yanit") IsNot Nothing Then Return Hata(409, "Faturaya daha önce yanıt verilmiş.")
                    b("yanit") = If(yontem = "PUT",
                        New JsonObject From {{"status_code", 1}, {"status", "KABUL"}, {"message", "Kabul edildi."}},
                        New JsonObject From {{"status_code", 2}, {"status", "RED"}, {"message", If(S(g, "description"), "")}})
                Case "cancel POST"
                    If Not gonderen Then Return Hata(404, "Belge bulunamadı.")
                    If b("iptal")?.GetValue(Of Boolean)() Then Return Hata(409, "Fatura zaten iptal edilmiş.")
                    b("iptal") = True
                Case "email POST"
                    ' No e-mail is sent. The addresses are only appended to the kept document's
                    ' "epostalar" list. The integrator's e-mail call sends the invoice to those
                    ' addresses.
                    If Not gonderen Then Return Hata(404, "Belge bulunamadı.")
                    Dim adresler = g?("receivers")?.AsArray().Select(Function(n) n.GetValue(Of String)()).ToList()
                    If adresler Is Nothing OrElse adresler.Count = 0 OrElse adresler.Any(Function(a) Not a.Contains("@")) Then Return Hata(400, "Geçerli e-posta adresi yok.")
                    If b("epostalar") Is Nothing Then b("epostalar") = New JsonArray()
                    For Each a In adresler
                        b("epostalar").AsArray().Add(a)
                    Next
                    Kaydet()
                    Return New Cevap(200, "text/plain", "E-posta gönderime alındı: " & String.Join(", ", adresler))
                Case Else
                    Return Hata(404, "Bilinmeyen istek: " & yontem & " " & yol)
            End Select
            Kaydet()
            Return New Cevap(200, "application/json", "")
        End If
        Return Hata(404, "Bilinmeyen istek: " & yontem & " " & yol)
    End Function

    Private Function Giris(govde As String) As Cevap
        Dim g = JsonNode.Parse(govde)
        Dim m = Mukellefler().FirstOrDefault(Function(x) x.Kullanici = S(g, "username") AndAlso x.Sifre = S(g, "password"))
        If m Is Nothing Then Return Hata(401, "Kullanıcı adı veya şifre hatalı.")
        Dim jeton = Guid.NewGuid().ToString("N")
        Jetonlar(jeton) = m
        Return Json(200, New JsonObject From {{"access_token", jeton}, {"created_at", DateTime.Now.ToString("s")},
                                              {"expires_at", DateTime.Now.AddDays(1).ToString("s")}, {"expires_in", 86400}, {"permission", "all"}})
    End Function

    ''' <summary>Aliases of the user's VKN.</summary>
    Private Function Etiketler(kim As Mukellef) As List(Of String)
        Return Mukellefler().Where(Function(m) m.Vkn = kim.Vkn).Select(Function(m) m.Etiket).ToList()
    End Function

    Private Function Gonder(kim As Mukellef, tur As String, g As JsonNode) As Cevap
        Dim xml = Ubl.Coz(If(S(g, "content"), ""))
        If xml Is Nothing Then Return Hata(400, "İçerik bir UBL-TR faturası değil.")
        Dim kalem = Ubl.Kalem(xml)
        Dim aliciEtiket = If(S(g, "receiver_alias"), "").Trim()
        If tur = "einvoice" Then
            Dim m = Mukellefler().FirstOrDefault(Function(x) x.Etiket = aliciEtiket)
            If m Is Nothing Then Return Hata(400, "Alıcı etiketi bir e-fatura kullanıcısına ait değil: " & aliciEtiket)
        End If
        Dim uuid = S(kalem, "uuid")
        If String.IsNullOrEmpty(uuid) Then uuid = Guid.NewGuid().ToString() : kalem("uuid") = uuid
        If Belgeler.Any(Function(x) S(x, "uuid") = uuid) Then Return Hata(409, "Bu UUID ile gönderilmiş belge var: " & uuid)
        Dim gonderenEtiket = S(g, "sender_alias")
        kalem("sender_alias") = If(String.IsNullOrEmpty(gonderenEtiket), kim.Etiket, gonderenEtiket)
        kalem("receiver_alias") = aliciEtiket
        kalem("received_at") = DateTime.Now.ToString("s")
        kalem("incoming") = True
        Dim b As New JsonObject From {{"tur", tur}, {"uuid", uuid}, {"gonderen", kim.Kullanici}, {"gonderen_vkn", kim.Vkn},
                                      {"alici_etiket", aliciEtiket}, {"zaman", DateTime.Now.ToString("s")}, {"icerik", xml.ToString()}, {"kalem", kalem}}
        Belgeler.Add(b)
        Kaydet()
        Return Json(200, Durum(b))
    End Function

    ''' <summary>The status of a kept document, in the shape Mim_EFaturaDurumSonucu reads.</summary>
    Private Function Durum(b As JsonObject) As JsonObject
        Dim k = b("kalem")
        Dim iptal = If(b("iptal")?.GetValue(Of Boolean)(), False)
        Dim d As New JsonObject From {
            {"uuid", S(b, "uuid")}, {"id", S(k, "id")}, {"profile_id", S(k, "profile_id")}, {"created_at", S(b, "zaman")},
            {"status_code", If(iptal, 2003, 1000)}, {"status", If(iptal, "İptal edildi", "Başarılı")},
            {"gib_status_code", If(S(b, "tur") = "einvoice", 1300, 0)}, {"gib_status_message", If(S(b, "tur") = "einvoice", "Alıcıya iletildi", "")},
            {"summary", If(iptal, "İptal edildi", "Başarılı")}, {"message", ""}, {"detail", ""},
            {"progress", New JsonObject From {{"step", 1}, {"step_count", 1}, {"percentage", 100}}}}
        If b("yanit") IsNot Nothing Then d("reply") = b("yanit").DeepClone()
        Return d
    End Function

    Private Function GelenListe(kim As Mukellef, q As Specialized.NameValueCollection) As Cevap
        If q("direction") <> "in" Then Return Hata(400, "Yalnız direction=in desteklenir.")
        Dim bas = If(q("start_date"), "0000-00-00"), son = If(q("end_date"), "9999-99-99")
        Dim sinir = If(Integer.TryParse(q("limit"), Nothing), CInt(q("limit")), 100)
        Dim bizim = Etiketler(kim)
        Dim liste = Belgeler.Where(Function(b) S(b, "tur") = "einvoice" AndAlso bizim.Contains(S(b, "alici_etiket")) AndAlso b("isaret") Is Nothing).
            Select(Function(b) b("kalem")).
            Where(Function(k) String.CompareOrdinal(If(S(k, "issue_date"), ""), bas) >= 0 AndAlso String.CompareOrdinal(If(S(k, "issue_date"), ""), son) <= 0).
            Take(sinir).ToList()
        If liste.Count = 0 Then Return Hata(404, "Belirtilen koşullara uygun belge bulunamadı.")
        Dim items As New JsonArray
        For Each k In liste
            Dim kopya = k.DeepClone().AsObject()
            kopya("status") = Durum(Belgeler.First(Function(b) S(b, "uuid") = S(k, "uuid")))
            items.Add(kopya)
        Next
        Return Json(200, New JsonObject From {{"page", New JsonObject From {{"limit", sinir}}}, {"items", items}})
    End Function

    ''' <summary>The e-invoice users with this VKN and their aliases; one entry without account_type when it has none.</summary>
    Private Function Kep(vkn As String) As Cevap
        Dim m = Mukellefler().Where(Function(x) x.Vkn = vkn).ToList()
        Dim o As New JsonObject From {{"vkn_tckn", vkn}}
        If m.Count > 0 Then
            o("title") = m(0).Unvan
            o("type") = If(vkn.Length = 10, "Kurum", "Şahıs")
            o("role") = "PK"
            o("account_type") = "EFATURA"
            o("document_type") = "Invoice"
            o("aliases") = New JsonArray(m.Select(Function(x) CType(New JsonObject From {{"name", x.Etiket}}, JsonNode)).ToArray())
        End If
        Return Json(200, New JsonArray(o))
    End Function

    Private Function Disari(kim As Mukellef, tur As String, g As JsonNode) As Cevap
        Dim uuid = S(g, "uuid")
        Dim b = Belgeler.FirstOrDefault(Function(x) S(x, "tur") = tur AndAlso S(x, "uuid") = uuid AndAlso
                                            (S(x, "gonderen") = kim.Kullanici OrElse Etiketler(kim).Contains(S(x, "alici_etiket"))))
        If b Is Nothing Then Return Hata(404, "Belge bulunamadı.")
        Dim tip = If(S(g, "type"), "pdf")
        Dim satirlar = Ubl.Satirlar(b("kalem"))
        Dim veri = If(tip = "html", Encoding.UTF8.GetBytes(Ubl.Html(satirlar)), Ubl.Pdf(satirlar))
        Return Json(200, New JsonObject From {{"content_type", If(tip = "html", "text/html", "application/pdf")},
                                              {"content", Convert.ToBase64String(veri)}, {"in_queue", False}})
    End Function

End Module
