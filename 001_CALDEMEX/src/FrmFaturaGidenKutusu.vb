Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text
Imports System.Xml.Linq

''' <summary>
''' E-invoice / e-archive outbox (MDIAna, with modules 14/26): the saved sales invoices (TBL_SGFATURA,
''' F = 0) of the e-invoice and e-archive scenarios that have no state yet. Gönder sends each one,
''' as UBL-TR, through Mim_EFaturaGonder or Mim_EarsivFaturaGonder, keeps its UUID and stores the
''' state that the status query answers (FrmFaturalar.DurumGuncelle). ChkGonderilenler lists the
''' sent ones with their state; Durum Sorgula queries the current row's state again.
''' </summary>
Public Class FrmFaturaGidenKutusu
    ''' <summary>
    ''' The list is pasted directly into the SQL IN clause. Only rows with these scenarios,
    ''' e-archive included, appear in either view.
    ''' </summary>
    Const EScenaryolar As String = "('TEMELFATURA', 'TICARIFATURA', 'KAMU', 'IHRACAT', 'YOLCUBERABERFATURA', 'EARSIVFATURA')"
    ''' <summary>
    ''' Its Current row is what BtnDurum queries. BtnGonder sends its whole filtered list.
    ''' </summary>
    Dim bin As New BindingSource

    Private Sub FrmFaturaGidenKutusu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load, the refresh button and the checkbox all reload the list, so the grid always
        ' matches the checkbox state.
        Yenile()
    End Sub

    Private Sub BtnYenile_Click(sender As Object, e As EventArgs) Handles BtnYenile.Click
        Yenile()
    End Sub

    Private Sub ChkGonderilenler_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGonderilenler.CheckedChanged
        Yenile()
    End Sub

    ''' <summary>Lists the invoices waiting to be sent, or with ChkGonderilenler those sent, with their state.</summary>
    Public Sub Yenile()
        ' @Gonderilen chooses which half of the OR applies. 1 keeps rows with a non-empty status
        ' code, and 0 keeps rows whose code is null or empty, because ISNULL turns null into ''.
        ' Rows are ordered by date, then key, which is also the order in which they are sent.
        Dim komut As New SqlCommand("SELECT Primary_Key, Senaryo, Fatura_No, Tarih, Cari_Kodu, Cari_Adi, Etiket, Net_Tutar, UUID, Fatura_Durum_Kodu, Fatura_Durum_Aciklamasi FROM TBL_SGFATURA " &
                                    "WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Senaryo IN " & EScenaryolar & " AND ((@Gonderilen=1 AND ISNULL(Fatura_Durum_Kodu,'')<>'') OR (@Gonderilen=0 AND ISNULL(Fatura_Durum_Kodu,'')='')) ORDER BY Tarih, Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Gonderilen", If(ChkGonderilenler.Checked, 1, 0))
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        bin.DataSource = tablo
        ' Setting the data source again rebuilds the columns, so hiding the key column and
        ' renaming the header must be redone on every reload.
        DataGridView1.DataSource = bin
        If DataGridView1.Columns.Contains("Primary_Key") Then DataGridView1.Columns("Primary_Key").Visible = False
        If DataGridView1.Columns.Contains("UUID") Then DataGridView1.Columns("UUID").HeaderText = "ETTN"
    End Sub

    ''' <summary>Sends every listed invoice; one that the service refuses stays in the list with its answer shown.</summary>
    Private Sub BtnGonder_Click(sender As Object, e As EventArgs) Handles BtnGonder.Click
        ' Nothing is sent in the sent-invoices view or from an empty list.
        If ChkGonderilenler.Checked OrElse bin.Count = 0 Then Exit Sub
        ' Token_Al fills accessToken. If it is still empty afterwards, the service could not be
        ' reached.
        Token_Al()
        If accessToken = "" Then
            MsgBox("e-Fatura Servisine Bağlanılamadı. Lütfen Kullanıcı Bilgilerini Kontrol Ediniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim gonderilen As Integer = 0, hatalar As New List(Of String)
        ' Loops over a snapshot of the bound rows. The grid is reloaded only after the loop ends.
        For Each r As DataRowView In bin.List.Cast(Of DataRowView).ToList()
            Dim pk As Integer = CInt(r("Primary_Key"))
            Dim senaryo As String = r("Senaryo").ToString
            Dim uuid As String = r("UUID").ToString
            ' An existing UUID is reused. Otherwise a new GUID is made, and it is saved only once
            ' the service has accepted the invoice.
            If uuid = "" Then uuid = Guid.NewGuid.ToString
            ' The XML is written without indentation, encoded as UTF-8 and sent as Base64 text.
            Dim icerik As String = Convert.ToBase64String(Encoding.UTF8.GetBytes(UblTr(pk, uuid).ToString(SaveOptions.DisableFormatting)))
            ' EARSIVFATURA goes to the e-archive call and every other scenario to the e-invoice
            ' call. In both cases Etiket is the second argument.
            Dim cevap = If(senaryo = "EARSIVFATURA", Mim_EarsivFaturaGonder(icerik, r("Etiket").ToString), Mim_EFaturaGonder(icerik, r("Etiket").ToString))
            ' A refused invoice is recorded with its number and the response body. It gets no UUID
            ' and no status, so it stays in the waiting list.
            If Not cevap.IsSuccessful Then
                hatalar.Add(r("Fatura_No").ToString & " : " & cevap.Content)
                Continue For
            End If
            ' The UUID is stored first, and then DurumGuncelle writes the status code that moves
            ' the row into the sent view.
            Dim komut As New SqlCommand("UPDATE TBL_SGFATURA SET UUID=@UUID WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            komut.Parameters.AddWithValue("@UUID", uuid)
            komut.Parameters.AddWithValue("@Primary_Key", pk)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            komut.ExecuteNonQuery()
            FrmFaturalar.DurumGuncelle(uuid, pk, senaryo)
            gonderilen += 1
        Next
        ' Counts only the invoices the service accepted.
        LblDurum.Text = gonderilen & " Fatura Gönderildi."
        If hatalar.Count > 0 Then MsgBox("Gönderilemeyen Faturalar :" & vbCr & String.Join(vbCr, hatalar), MsgBoxStyle.Exclamation, "Cyletix Yazılım")
        ' Reloads so the sent invoices drop out of the waiting list.
        Yenile()
    End Sub

    Private Sub BtnDurum_Click(sender As Object, e As EventArgs) Handles BtnDurum.Click
        If bin.Current Is Nothing Then Exit Sub
        Dim r As DataRowView = bin.Current
        ' A row without a UUID has never been sent, so there is nothing to query.
        If r("UUID").ToString = "" Then Exit Sub
        ' The token is fetched before the status query, as in BtnGonder.
        Token_Al()
        FrmFaturalar.DurumGuncelle(r("UUID").ToString, CInt(r("Primary_Key")), r("Senaryo").ToString)
        Yenile()
    End Sub

    ''' <summary>
    ''' The invoice as plain UBL-TR: header, the company (TBLSRKT) as supplier, the account (TBLCARI)
    ''' as customer, the taxes per VAT rate, the totals and one line per goods line (TBL_SDFATURA;
    ''' a discount line becomes an allowance on the line it follows).
    ''' </summary>
    Function UblTr(pk As Integer, uuid As String) As XElement
        ' Rows(0) requires the key to exist; a missing key throws.
        Dim fatura As DataRow = Tablo("SELECT * FROM TBL_SGFATURA WHERE Primary_Key=@p0", pk).Rows(0)
        Dim sirket As DataTable = Tablo("SELECT * FROM TBLSRKT WHERE Sirket_Kodu=@p0", FrmGiris.txtsubekodu.Text)
        Dim cari As DataTable = Tablo("SELECT * FROM TBLCARI WHERE Cari_Kod=@p0 AND Sirket_Kodu=@p1", fatura("Cari_Kodu").ToString, FrmGiris.txtsubekodu.Text)
        Dim kalemler As DataTable = Tablo("SELECT * FROM TBL_SDFATURA WHERE IslemNo=@p0 AND Sirket_Kodu=@p1 AND F=0 ORDER BY Primary_Key", fatura("IslemNo").ToString, FrmGiris.txtsubekodu.Text)
        ' An empty currency or "TL" becomes the ISO code TRY. Any other value is passed through
        ' unchanged.
        Dim para As String = If(fatura("Para_Birimi").ToString = "" OrElse fatura("Para_Birimi").ToString = "TL", "TRY", fatura("Para_Birimi").ToString)
        Dim cbc As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
        Dim cac As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
        ' Builds an amount element with the currency attribute and a two-decimal value.
        Dim tutar = Function(ad As String, deger As Object) New XElement(cbc + ad, New XAttribute("currencyID", para), Sayi(deger))

        Dim satirlar As New List(Of XElement)
        ' Keyed by VAT rate, so the subtotals come out in ascending rate order. Element 0 is the
        ' taxable base and element 1 the VAT.
        Dim vergiler As New SortedDictionary(Of Double, Double())
        Dim toplam As Double = 0
        ' The last goods line, kept so a following discount line can attach to it.
        Dim son As XElement = Nothing
        For Each k As DataRow In kalemler.Rows
            ' A discount becomes an AllowanceCharge of its absolute amount, placed right after the
            ' previous line's quantity. It adds nothing to vergiler or toplam. A discount before
            ' any goods line is dropped.
            If k("Tur").ToString = "Indirim" Then
                If son IsNot Nothing Then son.Element(cac + "InvoicedQuantity").AddAfterSelf(New XElement(cac + "AllowanceCharge",
                    New XElement(cbc + "ChargeIndicator", "false"), tutar("Amount", Math.Abs(Deger(k("Tutar"))))))
                Continue For
            End If
            ' Lines at 20% with Tutar 100 and 50 and Kdv_Tutari 20 and 10 give vergiler(20) =
            ' {150, 30} and toplam = 150.
            Dim oran As Double = Deger(k("Kdv"))
            If Not vergiler.ContainsKey(oran) Then vergiler(oran) = {0, 0}
            vergiler(oran)(0) += Deger(k("Tutar"))
            vergiler(oran)(1) += Deger(k("Kdv_Tutari"))
            toplam += Deger(k("Tutar"))
            son = New XElement(cac + "InvoiceLine",
                New XElement(cbc + "ID", satirlar.Count + 1),
                New XElement(cbc + "InvoicedQuantity", New XAttribute("unitCode", BirimKodu(k("Birim").ToString)), Sayi(k("Miktar"))),
                tutar("LineExtensionAmount", k("Tutar")),
                VergiToplami(cbc, cac, para, Deger(k("Kdv_Tutari")), {New KeyValuePair(Of Double, Double())(oran, {Deger(k("Tutar")), Deger(k("Kdv_Tutari"))})}),
                New XElement(cac + "Item", New XElement(cbc + "Name", k("Stok_Adi").ToString),
                    New XElement(cac + "SellersItemIdentification", New XElement(cbc + "ID", k("Stok_Kodu").ToString))),
                New XElement(cac + "Price", tutar("PriceAmount", k("Birim_Fiyat"))))
            satirlar.Add(son)
        Next
        ' Sums the VAT over all rates: {150, 30} at 20% and {10, 0.1} at 1% give 30.1.
        Dim kdv As Double = vergiler.Values.Sum(Function(v) v(1))

        ' IssueTime defaults to 00:00:00 and the type to SATIS. Only the non-empty notes are
        ' added. The supplier reads Vergi_D_No for both number fields. TaxInclusiveAmount is the
        ' line total plus kdv, while AllowanceTotalAmount and PayableAmount come from the stored
        ' header values, not from a recalculation.
        Return New XElement(XNamespace.Get("urn:oasis:names:specification:ubl:schema:xsd:Invoice-2") + "Invoice",
            New XAttribute(XNamespace.Xmlns + "cac", cac.NamespaceName), New XAttribute(XNamespace.Xmlns + "cbc", cbc.NamespaceName),
            New XElement(cbc + "UBLVersionID", "2.1"),
            New XElement(cbc + "CustomizationID", "TR1.2"),
            New XElement(cbc + "ProfileID", fatura("Senaryo").ToString),
            New XElement(cbc + "ID", fatura("Fatura_No").ToString),
            New XElement(cbc + "CopyIndicator", "false"),
            New XElement(cbc + "UUID", uuid),
            New XElement(cbc + "IssueDate", CDate(fatura("Tarih")).ToString("yyyy-MM-dd")),
            New XElement(cbc + "IssueTime", If(fatura("Zaman").ToString = "", "00:00:00", fatura("Zaman").ToString)),
            New XElement(cbc + "InvoiceTypeCode", If(fatura("Fatura_Tipi").ToString = "", "SATIS", fatura("Fatura_Tipi").ToString)),
            {fatura("Aciklama").ToString, fatura("Notlar1").ToString, fatura("Notlar2").ToString}.Where(Function(n) n <> "").Select(Function(n) New XElement(cbc + "Note", n)),
            New XElement(cbc + "DocumentCurrencyCode", para),
            New XElement(cbc + "LineCountNumeric", satirlar.Count),
            New XElement(cac + "AccountingSupplierParty", Taraf(cbc, cac, If(sirket.Rows.Count > 0, sirket.Rows(0), Nothing), "Vergi_D_No", "Vergi_D_No", "Sirket_Adi", "Ad", "Soyad", "Adres", "Ilce", "Il", "Vergi_Dairesi", "E_Posta")),
            New XElement(cac + "AccountingCustomerParty", Taraf(cbc, cac, If(cari.Rows.Count > 0, cari.Rows(0), Nothing), "Vergi_Kimlik_No", "TC_Kimlik_No", "Cari_Adi", "Ad", "Soyad", "Adres", "Ilce", "Il", "Vergi_Dairesi", "E_Posta")),
            VergiToplami(cbc, cac, para, kdv, vergiler.ToArray),
            New XElement(cac + "LegalMonetaryTotal",
                tutar("LineExtensionAmount", toplam),
                tutar("TaxExclusiveAmount", toplam),
                tutar("TaxInclusiveAmount", toplam + kdv),
                tutar("AllowanceTotalAmount", fatura("T_Indirim")),
                tutar("PayableAmount", fatura("Net_Tutar"))),
            satirlar)
    End Function

    ''' <summary>
    ''' Used both per line, with a single rate pair, and for the whole invoice, with all rates. Each
    ''' pair becomes one TaxSubtotal.
    ''' </summary>
    Private Function VergiToplami(cbc As XNamespace, cac As XNamespace, para As String, kdv As Double, oranlar As KeyValuePair(Of Double, Double())()) As XElement
        Return New XElement(cac + "TaxTotal", New XElement(cbc + "TaxAmount", New XAttribute("currencyID", para), Sayi(kdv)),
            oranlar.Select(Function(o) New XElement(cac + "TaxSubtotal",
                New XElement(cbc + "TaxableAmount", New XAttribute("currencyID", para), Sayi(o.Value(0))),
                New XElement(cbc + "TaxAmount", New XAttribute("currencyID", para), Sayi(o.Value(1))),
                New XElement(cbc + "Percent", Sayi(o.Key)),
                New XElement(cac + "TaxCategory", New XElement(cac + "TaxScheme", New XElement(cbc + "Name", "KDV"), New XElement(cbc + "TaxTypeCode", "0015"))))))
    End Function

    ''' <summary>A party: VKN (10 digits) or TCKN (11 digits, with the person's name), name, address and tax office.</summary>
    Private Function Taraf(cbc As XNamespace, cac As XNamespace, r As DataRow, vknAlani As String, tcknAlani As String, adAlani As String, kisiAdi As String, kisiSoyadi As String,
                           adres As String, ilce As String, il As String, vergiDairesi As String, eposta As String) As XElement
        ' Returns "" when the row or the column is missing, so a missing company or account gives
        ' empty elements instead of an exception.
        Dim s = Function(alan As String) If(r Is Nothing OrElse Not r.Table.Columns.Contains(alan), "", r(alan).ToString.Trim)
        ' The tax number is used when present. The ID-number field is read only when the tax
        ' number is empty.
        Dim no As String = If(s(vknAlani) <> "", s(vknAlani), s(tcknAlani))
        Dim parti As New XElement(cac + "Party",
            New XElement(cac + "PartyIdentification", New XElement(cbc + "ID", New XAttribute("schemeID", If(no.Length = 11, "TCKN", "VKN")), no)),
            New XElement(cac + "PartyName", New XElement(cbc + "Name", s(adAlani))),
            New XElement(cac + "PostalAddress", New XElement(cbc + "StreetName", s(adres)), New XElement(cbc + "CitySubdivisionName", s(ilce)),
                New XElement(cbc + "CityName", s(il)), New XElement(cac + "Country", New XElement(cbc + "Name", "Türkiye"))),
            New XElement(cac + "PartyTaxScheme", New XElement(cac + "TaxScheme", New XElement(cbc + "Name", s(vergiDairesi)))),
            New XElement(cac + "Contact", New XElement(cbc + "ElectronicMail", s(eposta))))
        ' An 11-character number gets schemeID TCKN and a Person element. Any other length, such
        ' as a 10-digit number, is marked VKN and has no Person element.
        If no.Length = 11 Then parti.Add(New XElement(cac + "Person", New XElement(cbc + "FirstName", s(kisiAdi)), New XElement(cbc + "FamilyName", s(kisiSoyadi))))
        Return parti
    End Function

    ''' <summary>The UN/ECE unit code of the program's unit names (piece when unknown).</summary>
    Private Function BirimKodu(birim As String) As String
        ' Upper-casing uses the Turkish culture, so "kilogram" becomes "KİLOGRAM" with a dotted İ.
        ' That is why the dotted spellings are listed as cases.
        Select Case birim.ToUpper(New CultureInfo("tr-TR")).Trim
            Case "KG", "KILOGRAM", "KİLOGRAM" : Return "KGM"
            Case "GR", "GRAM" : Return "GRM"
            Case "LT", "LITRE", "LİTRE" : Return "LTR"
            Case "MT", "METRE" : Return "MTR"
            Case "M2", "METREKARE" : Return "MTK"
            Case "KOLI", "KOLİ", "KUTU" : Return "BX"
            Case Else : Return "C62"
        End Select
    End Function

    Private Function Deger(v As Object) As Double
        ' Null and DBNull count as 0. Any other value goes through CDbl.
        Return If(v Is Nothing OrElse IsDBNull(v), 0, CDbl(v))
    End Function

    Private Function Sayi(v As Object) As String
        ' Rounds to two places and formats with the invariant culture, so the separator is a dot
        ' and there is no grouping: 1234.5678 gives "1234.57".
        Return Math.Round(Deger(v), 2).ToString("0.00", CultureInfo.InvariantCulture)
    End Function

    Private Function Tablo(sql As String, ParamArray degerler() As Object) As DataTable
        Dim komut As New SqlCommand(sql, baglanti)
        For i = 0 To degerler.Length - 1
            ' Parameters are named @p0, @p1 and so on, in the order the values are given, which
            ' matches the placeholders in the callers' SQL.
            komut.Parameters.AddWithValue("@p" & i, degerler(i))
        Next
        Dim t As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(t)
        Return t
    End Function
End Class
