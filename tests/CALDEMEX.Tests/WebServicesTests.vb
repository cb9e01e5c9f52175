Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The jobs that go through the outside web services, against stubs/WebServices (started by
''' tests/run.sh, which gives its data folder and port in WEBSERVICES_DATA / WEBSERVICES_PORT):
''' the e-invoice login, the customer e-invoice check, today's exchange rates, SMS sending and its
''' report, and the incoming e-invoice inbox with its reply and its import into a purchase invoice.
''' </summary>
Public Class WebServicesTests

    Private Shared ReadOnly Adres As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("WEBSERVICES_PORT"), "8099")
    ''' <summary>
    ''' Files in this folder are shared with the local service: mukellefler.txt and today.xml are
    ''' written here, and belgeler.json is read back to see what was sent. When WEBSERVICES_DATA is
    ''' unset, the folder is webservices under the temp path.
    ''' </summary>
    Private Shared ReadOnly Veri As String = If(Environment.GetEnvironmentVariable("WEBSERVICES_DATA"), Path.Combine(Path.GetTempPath(), "webservices"))

    ''' <summary>
    ''' A shared constructor runs once, before any test of this class touches a shared member. Every
    ''' test therefore sees the program's settings already pointed at Adres.
    ''' </summary>
    Shared Sub New()
        ' My.Settings is Friend: its addresses are pointed at this machine in memory, as a run does in CALDEMEX.exe.config.
        Dim ayarlar As Object = GetType(Module1).Assembly.GetType("CALDEMEX.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ' The settings object is reached by reflection and typed As Object, so each assignment is
        ' a late-bound call to its indexer by setting name. A misspelled name fails at run time,
        ' not at compile time.
        ayarlar("CALDEMEX_OztekWebServis_OztekSmsWebService") = Adres & "/webservis/service.php"
        ayarlar("EFaturaServisAdresi") = Adres & "/v1.0"
        ayarlar("DovizKurlariAdresi") = Adres & "/kurlar/today.xml"
    End Sub

    ''' <summary>A new e-invoice user of the stand-in: VKN, alias, title, user name, password.</summary>
    Private Shared Function Mukellef(unvan As String) As String()
        ' The hash modulo 1000000000 gives at most nine digits, and D9 pads them with zeros. For
        ' example, a hash of 12345 gives "9000012345", always ten characters starting with 9.
        Dim vkn = "9" & (Math.Abs(Guid.NewGuid().GetHashCode()) Mod 1000000000).ToString("D9")
        ' Callers rely on this order: index 0 is the VKN, 1 the alias, 2 the title, 3 the user
        ' name and 4 the password.
        Dim m = {vkn, "urn:mail:" & vkn & "@test", unvan, "u" & vkn, "p" & vkn}
        ' Each account becomes one LF-ended line of semicolon-separated fields in mukellefler.txt.
        ' Lines are only appended, so accounts from earlier tests stay registered.
        File.AppendAllText(Path.Combine(Veri, "mukellefler.txt"), String.Join(";", m) & vbLf)
        Return m
    End Function

    ''' <summary>The company's e-invoice account in TBLEFAT, encrypted as ElroVan's Form8 keeps it.</summary>
    Private Shared Sub EFaturaHesabi(m As String(), Optional sifre As String = Nothing)
        ' Class1 is the same cipher the program uses to read TBLEFAT. Every field is encrypted
        ' with the key "-", which the ElroVan test decrypts with the same key.
        Dim c As New Class1
        ' Clearing the table leaves exactly one account. Calling this again switches the program
        ' to another taxpayer, as the outbox test does for the customer.
        TestDb.Deger("DELETE FROM TBLEFAT")
        ' When sifre is given, it replaces the real password m(4), so the login can be made to
        ' fail while the user name and alias stay valid.
        TestDb.Deger("INSERT INTO TBLEFAT (Kullanici_Adi, Sifre, Gonderici_Etiket, Dev) VALUES (@p0, @p1, @p2, @p3)",
                     c.EncryptString128Bit(m(3), "-"), c.EncryptString128Bit(If(sifre, m(4)), "-"), c.EncryptString128Bit(m(1), "-"), c.EncryptString128Bit("dev", "-"))
    End Sub

    ''' <summary>
    ''' The customer is saved as a buyer with scenario TICARI FATURA under the test company. Only
    ''' the VKN decides whether the service knows it as an e-invoice user.
    ''' </summary>
    Private Shared Sub Cari(kod As String, vkn As String)
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Vergi_Kimlik_No, Cari_Tipi, TIG_Kodu, Senaryo, Sirket_Kodu) VALUES (@p0, @p1, @p2, 'ALICI', '', 'TICARI FATURA', @p3)",
                     kod, kod & " AŞ", vkn, TestDb.SirketKodu)
    End Sub

    ''' <summary>Sends an e-invoice to the stand-in as another company would (the test is that company).</summary>
    Private Shared Sub BaskaFirmaGonderir(gonderen As String(), alici As String(), faturaNo As String, uuid As String)
        ' The test logs in with the sender's own user name and password, outside the program,
        ' through the same /v1.0 API.
        Dim cevap = Istek("POST", "/account/auth", "", "{""username"":""" & gonderen(3) & """,""password"":""" & gonderen(4) & """}")
        ' The token is the first run of word characters after access_token. If the reply has none,
        ' the value is empty, and Istek then sends the invoice with no Authorization header.
        Dim jeton = Regex.Match(cevap, """access_token"":""(\w+)""").Groups(1).Value
        ' Each line amount is quantity times price. Vida is 2 × 100 = 200 and Somun is 3 × 40 =
        ' 120; seller item codes are S1 and S2.
        Dim satir = Function(no As Integer, ad As String, miktar As Integer, fiyat As Integer) "<cac:InvoiceLine><cbc:ID>" & no & "</cbc:ID><cbc:InvoicedQuantity unitCode=""C62"">" & miktar &
            "</cbc:InvoicedQuantity><cbc:LineExtensionAmount currencyID=""TRY"">" & miktar * fiyat & "</cbc:LineExtensionAmount><cac:Item><cbc:Name>" & ad &
            "</cbc:Name><cac:SellersItemIdentification><cbc:ID>S" & no & "</cbc:ID></cac:SellersItemIdentification></cac:Item><cac:Price><cbc:PriceAmount currencyID=""TRY"">" & fiyat &
            "</cbc:PriceAmount></cac:Price></cac:InvoiceLine>"
        ' A party is identified only by VKN (index 0) and named by its title (index 2). The import
        ' later finds the supplier's customer card by that VKN.
        Dim taraf = Function(m As String()) "<cac:Party><cac:PartyIdentification><cbc:ID schemeID=""VKN"">" & m(0) & "</cbc:ID></cac:PartyIdentification><cac:PartyName><cbc:Name>" & m(2) & "</cbc:Name></cac:PartyName></cac:Party>"
        ' IssueDate is today, which is why the inbox tests set Calisma_Yili to the current year.
        Dim ubl = "<Invoice xmlns=""urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"" xmlns:cac=""urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"" xmlns:cbc=""urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"">" &
            "<cbc:ProfileID>TICARIFATURA</cbc:ProfileID><cbc:ID>" & faturaNo & "</cbc:ID><cbc:UUID>" & uuid & "</cbc:UUID><cbc:IssueDate>" & Now.ToString("yyyy-MM-dd") & "</cbc:IssueDate><cbc:IssueTime>10:30:00</cbc:IssueTime>" &
            "<cbc:InvoiceTypeCode>SATIS</cbc:InvoiceTypeCode><cbc:DocumentCurrencyCode>TRY</cbc:DocumentCurrencyCode>" &
            "<cac:AccountingSupplierParty>" & taraf(gonderen) & "</cac:AccountingSupplierParty><cac:AccountingCustomerParty>" & taraf(alici) & "</cac:AccountingCustomerParty>" &
            "<cac:LegalMonetaryTotal><cbc:PayableAmount currencyID=""TRY"">360</cbc:PayableAmount></cac:LegalMonetaryTotal>" & satir(1, "Vida", 2, 100) & satir(2, "Somun", 3, 40) & "</Invoice>"
        ' The UBL travels base64-encoded from UTF-8 in the JSON content field, addressed from the
        ' sender's alias to the receiver's alias.
        Istek("POST", "/einvoice", jeton, "{""content"":""" & Convert.ToBase64String(Encoding.UTF8.GetBytes(ubl)) & """,""sender_alias"":""" & gonderen(1) & """,""receiver_alias"":""" & alici(1) & """}")
    End Sub

    ''' <summary>A control of the form by name (the SMS forms keep theirs Private).</summary>
    Private Shared Function Kontrol(f As Form, ad As String) As Control
        ' Find searches nested containers too. Single throws when the name is missing or matches
        ' more than one control.
        Return f.Controls.Find(ad, True).Single()
    End Function

    ''' <summary>
    ''' Every path is taken relative to /v1.0 on Adres. The token goes in as a bearer header only
    ''' when it is not empty.
    ''' </summary>
    Private Shared Function Istek(yontem As String, yol As String, jeton As String, govde As String) As String
        Using w As New WebClient With {.Encoding = Encoding.UTF8}
            w.Headers("Content-Type") = "application/json"
            If jeton <> "" Then w.Headers("Authorization") = "bearer " & jeton
            ' WebClient throws a WebException on an error status, so a refused request fails the
            ' test right here.
            Return w.UploadString(Adres & "/v1.0" & yol, yontem, govde)
        End Using
    End Function

    <Fact>
    Public Sub EFatura_girisi_TBLEFAT_bilgileriyle_jeton_alir_yanlis_sifreyle_alamaz()
        TestDb.Ac()
        Dim m = Mukellef("BIZIM FIRMA")
        EFaturaHesabi(m, "yanlis")
        ' Clearing the shared token first means a token left by an earlier test cannot make the
        ' failed login look like a success.
        Module1.accessToken = ""
        Module1.Token_Al()
        Assert.True(String.IsNullOrEmpty(Module1.accessToken))

        EFaturaHesabi(m)
        Module1.Token_Al()
        ' A good login must leave 32 lowercase hex characters in Module1.accessToken.
        Assert.Matches("^[0-9a-f]{32}$", Module1.accessToken)
    End Sub

    <Fact>
    Public Sub Satis_faturasinda_cari_efatura_kullanicisiysa_etiketleri_degilse_earsiv_gelir()
        TestDb.Ac()
        TestDb.Yetkiler("1100", "1200")
        EFaturaHesabi(Mukellef("BIZIM FIRMA"))
        Module1.Token_Al()
        Dim musteri = Mukellef("MUSTERI")
        Cari("C1", musteri(0))
        ' The VKN 1111111111 is never written to mukellefler.txt, so the service does not know C2
        ' as an e-invoice user.
        Cari("C2", "1111111111")

        Dim f As New FrmSatisFaturasi
        f.Show()
        f.Label30.Text = "1" : f.txtcarikod.Text = "C1"
        f.Cari_Efatura_Kontrol()
        Assert.Contains("TICARI FATURA", f.CBoxSenaryo.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        ' A known customer offers exactly one alias, the one registered for it.
        Assert.Equal({musteri(1)}, f.ComboEtiket.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())

        f.Label30.Text = "1" : f.txtcarikod.Text = "C2"
        f.Cari_Efatura_Kontrol()
        ' An unknown customer falls back to the e-archive scenario.
        Assert.Equal("EARSIV FATURA", f.CBoxSenaryo.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Listeden_secilen_efatura_carisine_satis_faturasi_efatura_olarak_gonderilir()
        SalesTests.Hazirla("315", "316", "1100", "1200")
        Dim biz = Mukellef("BIZIM FIRMA"), musteri = Mukellef("MUSTERI")
        EFaturaHesabi(biz)
        Module1.Token_Al()
        ' The company's tax number is set to our account's VKN, so the sender on the invoice is
        ' the logged-in taxpayer.
        TestDb.Deger("UPDATE TBLSRKT SET Vergi_D_No=@p0", biz(0))
        TestDb.Deger("UPDATE TBLCARI SET Vergi_Kimlik_No=@p0, Senaryo='TICARI FATURA' WHERE Cari_Kod='M001'", musteri(0))
        Dim liste = SalesTests.ListeAc()
        liste.ComboBox1.Text = "[02] SATIS FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Dim f = CALDEMEX.My.MyProject.Forms.FrmSatisFaturasi
        ' the customer is picked from the customer list
        f.Button1.PerformClick()
        CALDEMEX.My.MyProject.Forms.FrmCariListe.TextBox1.Text = "M001"
        CALDEMEX.My.MyProject.Forms.FrmCariListe.Gonder()
        SalesTests.Satirlar(f.DataGridKalemler, fiyat2:=True)
        f.Satirtoplamlarial()
        Dim islemNo = f.TxtIslemNo.Text
        f.SfBtnKaydet.PerformClick()
        ' The saved scenario has no space (TICARIFATURA), unlike the TICARI FATURA stored on the
        ' customer card.
        Assert.Equal("TICARIFATURA", TestDb.Deger("SELECT Senaryo FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))
        Assert.Equal(musteri(1), TestDb.Deger("SELECT Etiket FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo))

        ' the outbox, in the menu as the licence's e-invoice modules (14/26) show it, sends it
        Dim ana As New MDIAna
        ana.Show()
        ana.FaturaGidenKutusuMenuItem.Visible = True
        ana.FaturaGidenKutusuMenuItem.PerformClick()
        CALDEMEX.My.MyProject.Forms.FrmFaturaGidenKutusu.BtnGonder.PerformClick()
        ' The invoice's UUID is only known after the outbox has sent it.
        Dim uuid = TestDb.Deger("SELECT UUID FROM TBL_SGFATURA WHERE IslemNo=@p0 AND F=0", islemNo).ToString
        ' belgeler.json in Veri holds what the service received. Finding this uuid under the
        ' einvoice type proves the outbox really sent the document.
        Assert.Contains("""tur"":""einvoice"",""uuid"":""" & uuid & """", File.ReadAllText(Path.Combine(Veri, "belgeler.json")))
        ' the customer finds it in its incoming list
        EFaturaHesabi(musteri)
        ' After EFaturaHesabi(musteri) the program logs in as the customer, and the incoming list
        ' is asked with the customer's token.
        Module1.Token_Al()
        Assert.Contains(uuid, Module1.Mim_GelenTransfer().items.Select(Function(i) i.uuid))
        ana.Dispose()
    End Sub

    <Fact>
    Public Sub Doviz_kartinda_gunun_kurlari_alinir_ve_TBLDOVKURa_kaydedilir()
        TestDb.Ac()
        TestDb.Yetkiler("820", "823")
        ' today.xml is served at DovizKurlariAdresi. The USD buying rate has four decimals, so any
        ' rounding on load or save would change the value read back.
        File.WriteAllText(Path.Combine(Veri, "today.xml"),
            "<?xml version=""1.0"" encoding=""UTF-8""?><Tarih_Date Tarih=""15.03.2024"" Date=""03/15/2024"">" &
            "<Currency CrossOrder=""0"" Kod=""USD"" CurrencyCode=""USD""><Unit>1</Unit><Isim>ABD DOLARI</Isim><ForexBuying>32.1234</ForexBuying><ForexSelling>32.2</ForexSelling><BanknoteBuying>32.0</BanknoteBuying><BanknoteSelling>32.3</BanknoteSelling></Currency>" &
            "<Currency CrossOrder=""9"" Kod=""EUR"" CurrencyCode=""EUR""><Unit>1</Unit><Isim>EURO</Isim><ForexBuying>35.5</ForexBuying><ForexSelling>35.6</ForexSelling><BanknoteBuying>35.4</BanknoteBuying><BanknoteSelling>35.7</BanknoteSelling></Currency></Tarih_Date>")
        Dim f As FrmDovizKarti = CALDEMEX.My.MyProject.Forms.FrmDovizKarti
        f.Show()
        f.Button3.PerformClick()
        f.Button1.PerformClick()
        ' The save is expected to leave three rows for the company.
        Assert.Equal(3, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDOVKUR WHERE Sirket_Kodu=@p0", TestDb.SirketKodu)))
        Assert.Equal(32.1234D, CDec(TestDb.Deger("SELECT Tur_1 FROM TBLDOVKUR WHERE Sembol='USD'")))
        Assert.Equal("EURO", TestDb.Deger("SELECT Para_Adi FROM TBLDOVKUR WHERE Sembol='EUR'"))
        ' opened again and saved unchanged, the rate keeps its four decimals
        f.Dispose()
        f = CALDEMEX.My.MyProject.Forms.FrmDovizKarti
        f.Show()
        f.Button1.PerformClick()
        Assert.Equal(32.1234D, CDec(TestDb.Deger("SELECT Tur_1 FROM TBLDOVKUR WHERE Sembol='USD'")))
        ' a rate that is no number stops the save, and the stored rates stay as they were
        f.Show()
        ' Row 2, column Column3 of the rate grid gets a non-numeric value.
        f.DataGridView5("Column3", 2).Value = "abc"
        ' The exception leaves through PerformClick, so the test can assert it directly.
        Assert.ThrowsAny(Of Exception)(Sub() f.Button1.PerformClick())
        Assert.Equal(3, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDOVKUR WHERE Sirket_Kodu=@p0", TestDb.SirketKodu)))
        Assert.Equal(32.1234D, CDec(TestDb.Deger("SELECT Tur_1 FROM TBLDOVKUR WHERE Sembol='USD'")))
    End Sub

    <Fact>
    Public Sub SMS_gonderilir_ve_gunluk_raporda_listelenir()
        TestDb.Ac()
        ' Eight hex characters of a new GUID give the SMS account a K_No no other run has used.
        Dim kno = Guid.NewGuid().ToString("N").Substring(0, 8)
        TestDb.Deger("INSERT INTO TBLSMSAYR (K_No, K_Adi, Sifre, Orjinator, Sirket_Kodu) VALUES (@p0, 'kadi', 'sifre', 'FIRMA', @p1)", kno, TestDb.SirketKodu)
        Dim f As New SMSGondermeFormu
        f.Show()
        Assert.Contains("Gönderilen SMS: 0", Kontrol(f, "txtBakiye").Text)
        ' ticked customers give the numbers, one with no mobile number is passed over, and
        ' unticking them all empties the box
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cep_Telefonu, Sirket_Kodu) VALUES ('S1', 'AHMET', '0532 123 45 67', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Sirket_Kodu) VALUES ('S2', 'BEKIR', @p0)", TestDb.SirketKodu)
        f.Carileri_Getir("*")
        Dim g = CType(Kontrol(f, "DataGridView1"), DataGridView)
        g.Item("StIrsSec", 0).Value = "True" : g.Item("StIrsSec", 1).Value = "True"
        f.NumaralariGetir()
        ' The number "0532 123 45 67" comes out as "5321234567", with the spaces and the leading 0
        ' dropped. S2 has no mobile number and adds nothing.
        Assert.Equal("5321234567", Kontrol(f, "txtnumaralar").Text)
        g.Item("StIrsSec", 0).Value = "False" : g.Item("StIrsSec", 1).Value = "False"
        f.NumaralariGetir()
        Assert.Equal("", Kontrol(f, "txtnumaralar").Text)
        Kontrol(f, "txtnumaralar").Text = "5321234567,5331112233"
        Kontrol(f, "mesaj").Text = "Kampanya başladı"
        CType(Kontrol(f, "gonder"), Button).PerformClick()
        ' The reply box is expected to start with "ID:", as the service reports a sent message.
        Assert.StartsWith("ID:", Kontrol(f, "cevap").Text)
        f.Close()

        Dim r As New SmsRaporu
        r.Show()
        ' Setting the date to today makes the report cover the message just sent.
        CType(Kontrol(r, "ttarih"), DateTimePicker).Value = Now
        CType(Kontrol(r, "btarih"), Button).PerformClick()
        Dim satirlar = Kontrol(r, "cevap").Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Two non-empty lines, one per number sent. The second line is for the second number,
        ' 5331112233.
        Assert.Equal(2, satirlar.Length)
        Assert.Contains("5331112233;FIRMA;İletildi;Kampanya başladı", satirlar(1))
        r.Close()
    End Sub

    <Fact>
    Public Sub Gelen_efatura_kutusunda_listelenir_indirilir_ve_alim_faturasina_aktarilir()
        TestDb.Ac()
        TestDb.Yetkiler("1100", "329")
        ' Calisma_Yili must match the year of the invoice's IssueDate.
        TestDb.Deger("UPDATE TBLSRKT SET Calisma_Yili=@p0", Now.Year)
        Dim biz = Mukellef("BIZIM FIRMA"), tedarikci = Mukellef("TEDARIKCI AŞ")
        EFaturaHesabi(biz)
        Module1.Token_Al()
        Cari("T1", tedarikci(0))
        Dim uuid = Guid.NewGuid().ToString()
        BaskaFirmaGonderir(tedarikci, biz, "TED2024000000007", uuid)
        ' This parameter names the field the import checks, GelenUrunAdi, the column read back
        ' further down.
        TestDb.Deger("INSERT INTO TBLPRMTR (Parametre_Adi, Parametre_Degeri, Sirket_Kodu) VALUES ('Ice Aktarilan Fatura Kontrol Alani', 'GelenUrunAdi', @p0)", TestDb.SirketKodu)

        Dim liste As FrmFaturalar = CALDEMEX.My.MyProject.Forms.FrmFaturalar
        liste.Show()
        liste.Kaydedilecekler()
        Dim g = liste.DataGridGelenFaturalar
        ' Single fails the test if the uuid is missing or listed twice.
        Dim satir = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("uuid").Value) = uuid)
        Assert.Equal("TED2024000000007", satir.Cells("Fat_No").Value)
        Assert.Equal(tedarikci(0), satir.Cells("GonVKN").Value)
        g.CurrentCell = satir.Cells("uuid")
        ' the PDF goes into the Gelen Faturalar folder that comes with the program
        Dim pdf = Path.Combine(Application.StartupPath, "Gelen Faturalar", "TED2024000000007.pdf")
        ' An old PDF is deleted first, so the check below can only pass on a new download.
        If File.Exists(pdf) Then File.Delete(pdf)
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedTab = liste.TabGelenKutusu
        liste.FaturaIndirToolStripMenuItem.PerformClick()
        ' Every PDF file starts with the header %PDF.
        Assert.StartsWith("%PDF", File.ReadAllText(pdf))
        ' the import reads the product pairs from the urunler.txt that comes with the program
        liste.MenuItemIceAktar.PerformClick()

        Dim gelen As FrmGelenFatura = CALDEMEX.My.MyProject.Forms.FrmGelenFatura
        ' The grid shows the supplier's own item names, in line order.
        Assert.Equal({"Vida", "Somun"}, Enumerable.Range(0, 2).Select(Function(i) CStr(gelen.DataGridKalemler("GelenUrunAdi", i).Value)).ToArray())
        gelen.CBoxFaturaTipi.Text = "ALIM"
        gelen.BtnAktar.PerformClick()
        Dim alim As FrmAlimFaturasi = CALDEMEX.My.MyProject.Forms.FrmAlimFaturasi
        Assert.Equal("TED2024000000007", alim.txtfaturano.Text)
        ' txtETTN carries the invoice UUID, and the supplier is matched to customer T1 through its
        ' VKN.
        Assert.Equal(uuid, alim.txtETTN.Text)
        Assert.Equal("T1", alim.txtcarikod.Text)
    End Sub

    <Fact>
    Public Sub Gelen_kutusunda_Yanitla_faturayi_kabul_ve_gerekceyle_red_eder()
        TestDb.Ac()
        TestDb.Yetkiler("1100", "323")
        TestDb.Deger("UPDATE TBLSRKT SET Calisma_Yili=@p0", Now.Year)
        Dim biz = Mukellef("BIZIM FIRMA"), tedarikci = Mukellef("TEDARIKCI AŞ")
        EFaturaHesabi(biz)
        Module1.Token_Al()
        ' Two invoices, each with its own uuid: index 0 is accepted and index 1 is rejected.
        Dim uuidler = {Guid.NewGuid().ToString(), Guid.NewGuid().ToString()}
        BaskaFirmaGonderir(tedarikci, biz, "TED2024000000001", uuidler(0))
        BaskaFirmaGonderir(tedarikci, biz, "TED2024000000002", uuidler(1))

        Dim liste As FrmFaturalar = CALDEMEX.My.MyProject.Forms.FrmFaturalar
        liste.Show()
        liste.Kaydedilecekler()
        CType(liste.Controls.Find("TabControl1", True)(0), TabControl).SelectedTab = liste.TabGelenKutusu
        Dim g = liste.DataGridGelenFaturalar
        For i = 0 To 1
            Dim cevap = {"Kabul", "Red"}(i)
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("uuid").Value) = uuidler(i)).Cells("uuid")
            ' the context menu over the inbox (WM_CONTEXTMENU, as the menu key or a right-click sends it)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {Message.Create(g.Handle, &H7B, g.Handle, New IntPtr(-1))})
            Assert.True(liste.YanıtlaToolStripMenuItem.Visible)
            liste.YanıtlaToolStripMenuItem.PerformClick()
            ' Closing the menu after the click means the next pass opens it afresh over the next
            ' row.
            liste.ContextMenuStrip2.Close()
            Assert.True(liste.Panel_FtCevap.Visible)
            ' The panel shows the sender's title, the invoice number and the uuid. For i = 0 the
            ' number is "TED202400000000" & 1 = TED2024000000001.
            Assert.Equal({"TEDARIKCI AŞ", "TED202400000000" & (i + 1), uuidler(i)}, {liste.Label8.Text, liste.Label9.Text, liste.Label10.Text})
            liste.ComboBox2.Text = cevap
            ' A reason is typed only when rejecting; acceptance goes with an empty text.
            liste.TextBox1.Text = If(cevap = "Red", "Eksik teslim", "")
            liste.Button3.PerformClick()
        Next
        ' the stand-in keeps each answer for its invoice
        Assert.Equal("KABUL", Module1.Mim_EFaturaDurumSorgula(uuidler(0)).reply.status)
        Dim red = Module1.Mim_EFaturaDurumSorgula(uuidler(1)).reply
        Assert.Equal({"RED", "Eksik teslim"}, {red.status, red.message})
    End Sub

End Class
