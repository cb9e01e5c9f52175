' Part of the web services stand-in (see Entegrator.vb): reads a sent UBL-TR invoice into the
' incoming-list item that GelenFatura.Item holds, and writes a kept invoice out as plain text in
' an HTML page or a one-page PDF (no layout engine: the export of the real service is not rebuilt).
Imports System.Globalization
Imports System.Text
Imports System.Text.Json.Nodes
Imports System.Xml.Linq

''' <summary>
''' Coz takes the content either as XML (text starting with "&lt;" after trimming) or as Base64 of
''' UTF-8 text, and drops a byte-order mark after decoding. It gives Nothing for bad Base64, for XML
''' that does not parse, or for a root other than Invoice. Kalem walks that element with E, V and D,
''' which match local names only and take the first match. A missing element therefore becomes a
''' null string or 0 rather than an error. Satirlar turns the resulting JsonObject into text lines.
''' Html wraps those lines in a pre block, and Pdf writes them on one Courier page, keeping only
''' characters below 128.
''' </summary>
Module Ubl

    ''' <summary>The invoice XML from "content" (Base64 or plain text), or Nothing when it is not a UBL invoice.</summary>
    Public Function Coz(icerik As String) As XElement
        Dim metin = icerik.Trim()
        If Not metin.StartsWith("<") Then
            Try
                metin = Encoding.UTF8.GetString(Convert.FromBase64String(metin)).TrimStart(ChrW(&HFEFF)).Trim()
            Catch ex As FormatException
                Return Nothing
            End Try
        End If
        Try
            Dim kok = XElement.Parse(metin)
            Return If(kok.Name.LocalName = "Invoice", kok, Nothing)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>The first element down the path of local names (namespaces ignored).</summary>
    Private Function E(el As XElement, ParamArray yol As String()) As XElement
        For Each ad In yol
            If el Is Nothing Then Return Nothing
            el = el.Elements().FirstOrDefault(Function(x) x.Name.LocalName = ad)
        Next
        Return el
    End Function

    Private Function Hepsi(el As XElement, ad As String) As IEnumerable(Of XElement)
        If el Is Nothing Then Return Enumerable.Empty(Of XElement)()
        Return el.Elements().Where(Function(x) x.Name.LocalName = ad)
    End Function

    Private Function V(el As XElement, ParamArray yol As String()) As String
        Return E(el, yol)?.Value
    End Function

    Private Function D(el As XElement, ParamArray yol As String()) As Double
        Dim s = V(el, yol)
        Dim sonuc As Double
        Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, sonuc)
        Return sonuc
    End Function

    Private Function Taraf(el As XElement) As JsonObject
        Dim p = E(el, "Party")
        Dim vkn = Hepsi(p, "PartyIdentification").Select(Function(x) E(x, "ID")).
            FirstOrDefault(Function(x) x IsNot Nothing AndAlso (CStr(x.Attribute("schemeID")) = "VKN" OrElse CStr(x.Attribute("schemeID")) = "TCKN"))
        Dim ad = V(p, "PartyName", "Name")
        If String.IsNullOrEmpty(ad) Then ad = (V(p, "Person", "FirstName") & " " & V(p, "Person", "FamilyName")).Trim()
        Return New JsonObject From {{"name", ad}, {"vkn_tckn", vkn?.Value}, {"city", V(p, "PostalAddress", "CityName")},
            {"city_subdivision", V(p, "PostalAddress", "CitySubdivisionName")}, {"tax_office", V(p, "PartyTaxScheme", "TaxScheme", "Name")},
            {"email", V(p, "Contact", "ElectronicMail")}}
    End Function

    Private Function Vergi(el As XElement) As JsonObject
        If el Is Nothing Then Return Nothing
        Dim alt As New JsonArray
        For Each s In Hepsi(el, "TaxSubtotal")
            alt.Add(New JsonObject From {{"name", V(s, "TaxCategory", "TaxScheme", "Name")}, {"code", V(s, "TaxCategory", "TaxScheme", "TaxTypeCode")},
                                         {"percent", D(s, "Percent")}, {"taxable", D(s, "TaxableAmount")}, {"amount", D(s, "TaxAmount")}})
        Next
        Return New JsonObject From {{"amount", D(el, "TaxAmount")}, {"subtotals", alt}}
    End Function

    Private Function Indirimler(el As XElement) As JsonArray
        Dim a As New JsonArray
        For Each x In Hepsi(el, "AllowanceCharge")
            a.Add(New JsonObject From {{"is_charge", V(x, "ChargeIndicator") = "true"}, {"multiplier", D(x, "MultiplierFactorNumeric")},
                                       {"amount", D(x, "Amount")}, {"base_amount", D(x, "BaseAmount")}})
        Next
        Return a
    End Function

    ''' <summary>The incoming-list item (GelenFatura.Item's names) read from the invoice.</summary>
    Public Function Kalem(f As XElement) As JsonObject
        Dim satirlar As New JsonArray
        For Each s In Hepsi(f, "InvoiceLine")
            Dim urun = E(s, "Item")
            satirlar.Add(New JsonObject From {
                {"id", V(s, "ID")}, {"name", V(urun, "Name")}, {"description", V(urun, "Description")},
                {"quantity", D(s, "InvoicedQuantity")}, {"quantity_unit", CStr(E(s, "InvoicedQuantity")?.Attribute("unitCode"))},
                {"price", D(s, "Price", "PriceAmount")}, {"extension_amount", D(s, "LineExtensionAmount")},
                {"sellers_id", V(urun, "SellersItemIdentification", "ID")}, {"buyers_id", V(urun, "BuyersItemIdentification", "ID")},
                {"manufacturers_id", V(urun, "ManufacturersItemIdentification", "ID")}, {"brand", V(urun, "BrandName")}, {"model", V(urun, "ModelName")},
                {"allowances", Indirimler(s)}, {"tax", Vergi(E(s, "TaxTotal"))}})
        Next
        Dim notlar As New JsonArray(Hepsi(f, "Note").Select(Function(n) CType(JsonValue.Create(n.Value), JsonNode)).ToArray())
        Dim para = V(f, "DocumentCurrencyCode")
        Return New JsonObject From {
            {"uuid", V(f, "UUID")}, {"id", V(f, "ID")}, {"profile_id", V(f, "ProfileID")}, {"type_code", V(f, "InvoiceTypeCode")},
            {"issue_date", V(f, "IssueDate")}, {"issue_time", V(f, "IssueTime")}, {"currency", para},
            {"note", Hepsi(f, "Note").FirstOrDefault()?.Value}, {"notes", notlar},
            {"sender", Taraf(E(f, "AccountingSupplierParty"))}, {"receiver", Taraf(E(f, "AccountingCustomerParty"))},
            {"line_extension", D(f, "LegalMonetaryTotal", "LineExtensionAmount")}, {"tax_exclusive", D(f, "LegalMonetaryTotal", "TaxExclusiveAmount")},
            {"tax_inclusive", D(f, "LegalMonetaryTotal", "TaxInclusiveAmount")}, {"allowance", D(f, "LegalMonetaryTotal", "AllowanceTotalAmount")},
            {"charge", D(f, "LegalMonetaryTotal", "ChargeTotalAmount")}, {"payable", D(f, "LegalMonetaryTotal", "PayableAmount")},
            {"payable_currency", para}, {"tax", Vergi(E(f, "TaxTotal"))}, {"allowances", Indirimler(f)}, {"lines", satirlar}}
    End Function

    ''' <summary>The invoice as lines of text: header, parties, one line for each item, totals.</summary>
    Public Function Satirlar(k As JsonNode) As List(Of String)
        Dim s = Function(o As JsonNode, ad As String) Convert.ToString(o?(ad), CultureInfo.InvariantCulture)
        Dim l As New List(Of String) From {
            "FATURA " & s(k, "id") & "  " & s(k, "profile_id") & "  " & s(k, "issue_date") & " " & s(k, "issue_time"),
            "ETTN: " & s(k, "uuid"),
            "Gonderen: " & s(k("sender"), "name") & "  VKN/TCKN: " & s(k("sender"), "vkn_tckn"),
            "Alici: " & s(k("receiver"), "name") & "  VKN/TCKN: " & s(k("receiver"), "vkn_tckn"),
            ""}
        For Each x In k("lines").AsArray()
            l.Add(s(x, "id") & ". " & s(x, "name") & "  " & s(x, "quantity") & " " & s(x, "quantity_unit") & " x " & s(x, "price") & " = " & s(x, "extension_amount"))
        Next
        l.Add("")
        l.Add("Mal/Hizmet Toplami: " & s(k, "line_extension") & "  Vergiler Dahil: " & s(k, "tax_inclusive") & "  Odenecek: " & s(k, "payable") & " " & s(k, "currency"))
        Return l
    End Function

    Public Function Html(satirlar As List(Of String)) As String
        Return "<html><head><meta charset=""utf-8""></head><body><pre>" & Net.WebUtility.HtmlEncode(String.Join(vbLf, satirlar)) & "</pre></body></html>"
    End Function

    ''' <summary>A one-page PDF with the lines in Courier (Turkish letters written without their marks).</summary>
    Public Function Pdf(satirlar As List(Of String)) As Byte()
        Dim duz = Function(t As String) New String(t.Normalize(NormalizationForm.FormD).Where(Function(c) c < ChrW(128) AndAlso CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark).ToArray()).
            Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        Dim akis As New StringBuilder("BT /F1 9 Tf 11 TL 40 800 Td" & vbLf)
        For Each s In satirlar
            akis.Append("(" & duz(s.Replace("ı", "i").Replace("İ", "I")) & ") Tj T*" & vbLf)
        Next
        akis.Append("ET")
        Dim nesneler = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                        "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                        "<< /Type /Font /Subtype /Type1 /BaseFont /Courier >>",
                        "<< /Length " & akis.Length & " >>" & vbLf & "stream" & vbLf & akis.ToString() & vbLf & "endstream"}
        Dim sb As New StringBuilder("%PDF-1.4" & vbLf)
        Dim yerler As New List(Of Integer)
        For i = 0 To nesneler.Length - 1
            yerler.Add(sb.Length)
            sb.Append(i + 1 & " 0 obj" & vbLf & nesneler(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = sb.Length
        sb.Append("xref" & vbLf & "0 " & nesneler.Length + 1 & vbLf & "0000000000 65535 f " & vbLf)
        For Each y In yerler
            sb.Append(y.ToString("D10") & " 00000 n " & vbLf)
        Next
        sb.Append("trailer << /Size " & nesneler.Length + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
        Return Encoding.ASCII.GetBytes(sb.ToString())
    End Function

End Module
