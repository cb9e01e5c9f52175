Imports System.Reflection

''' <summary>
''' Stock forms: the stock card, the group-based bulk edit, the Excel import and price
''' update, the counting cycle and the best-seller report, on a fresh database each.
''' </summary>
Public Class StockTests
    Implements IDisposable

    ''' <summary>
    ''' Short accessor for the VB default form instances, so each test reaches a form as F.FrmX.
    ''' Reading a property creates the form when it is missing, and Birak sets the properties back
    ''' to Nothing.
    ''' </summary>
    Private Shared Function F() As CALDEMEX.My.MyProject.MyForms
        Return CALDEMEX.My.MyProject.Forms
    End Function

    ''' <summary>Exceptions the forms' event handlers raised (Mono reports them here instead of throwing).</summary>
    Private Shared ReadOnly Hatalar As New List(Of Exception)
    ''' <summary>
    ''' Set once the ThreadException handler is attached. Hatalar and the handler are Shared, so
    ''' without this flag each Baslat would add one more handler and every exception would be
    ''' recorded once per test run so far.
    ''' </summary>
    Private Shared Dinleniyor As Boolean

    ''' <summary>Closes the forms these tests use (their default instances), so that each test, and the next test class, starts with fresh ones.</summary>
    Private Shared Sub Birak()
        ' In VB, setting a default form instance to Nothing disposes that form. The next read of
        ' the property then builds a new form with fresh controls, bindings and loaded data.
        With F()
            .FrmHizliStokKarti = Nothing : .FrmGrupStokListesi = Nothing : .FrmTransfer = Nothing : .FrmSayimGirisi = Nothing : .FrmSayimFisListesi = Nothing
            .FrmSayimHareketIsleme = Nothing : .FrmSayimIptal = Nothing : .FrmSayimSifirlama = Nothing : .FrmCokSatilanlar = Nothing : .FrmStokListesi = Nothing
            .FrmDepoListesi = Nothing : .FrmBirimKarti = Nothing : .FrmSatisRaporu = Nothing : .FrmTeraziUrunleri = Nothing : .FrmGrupKarti = Nothing : .FrmDepoKarti = Nothing : .FrmHizmetKarti = Nothing : .FrmHizmetListesi = Nothing : .FrmGrupListesi = Nothing
        End With
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so this
    ''' cleanup runs after every test, including a failed one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Birak()
        ' The OKC test turns this shared module flag on through Yetki_Sorgula. Clearing it here
        ' stops the till-section combo from staying enabled for the tests that run after it.
        Module1.Yetki_Okc = False
    End Sub

    ''' <summary>A fresh company with a unit, a group, a warehouse, the number series and the rights these jobs use.</summary>
    Private Shared Sub Baslat()
        ' Forms are released before the database is rebuilt, so no form left open by the last test
        ' still holds grids bound to the old data.
        Birak()
        TestDb.Ac()
        ' Grants the rights these forms check before they run. Tests that need more rights add
        ' them later with another TestDb.Yetkiler call.
        TestDb.Yetkiler("130", "131", "132", "134", "135", "136")
        TestDb.NoSerisi("STOK KODU", "S")
        TestDb.NoSerisi("ISLEM NO", "I")
        TestDb.NoSerisi("SAYIM FIS NO", "SY")
        ' Every product made by Urun refers to this unit, group and warehouse (ADET, G1,
        ' D1/MERKEZ). Each row is tied to the test company through TestDb.SirketKodu.
        TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES ('ADET', 'C62', '', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Aciklama, Sirket_Kodu) VALUES ('G1', 'GIDA', '', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Aciklama, Sirket_Kodu) VALUES ('D1', 'MERKEZ', '', @p0)", TestDb.SirketKodu)
        ' Creates the settings folder next to the executable, so that forms which read or write
        ' files under Ayarlar find the directory.
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "Ayarlar"))
        TestOrtam.Basla()
        ' Clears the exceptions kept from the last test before any form of this test runs, so
        ' HataYok reports only this test's failures.
        Hatalar.Clear()
        ' Application.ThreadException receives exceptions that escape UI event handlers.
        ' Collecting them here lets a handler's failure fail the test, instead of being lost
        ' inside a PerformClick.
        If Not Dinleniyor Then AddHandler Application.ThreadException, Sub(s, e) Hatalar.Add(e.Exception)
        Dinleniyor = True
    End Sub

    ''' <summary>Fails with the handlers' exceptions and the messages shown, if any handler threw.</summary>
    Private Shared Sub HataYok()
        ' The assertion message joins every caught exception with every message box text the
        ' environment recorded. A failing test therefore shows both the stack traces and what the
        ' form told the user.
        Assert.True(Hatalar.Count = 0, String.Join(vbLf, Hatalar.Select(Function(x) x.ToString())) & vbLf & String.Join(vbLf, TestOrtam.Mesajlar))
    End Sub

    ''' <summary>A product as the stock card and the Excel import save it, with its opening movement in warehouse D1.</summary>
    Private Shared Sub Urun(kod As String, adi As String, miktar As Double, Optional barkod As String = "", Optional fiyat As Decimal = 10)
        ' The fixed values are the product setup the tests rely on. VAT is 10 %, purchase price 1
        ' is 5, sale price 1 is the fiyat argument (10 by default), and the far TETT date keeps
        ' the product out of the expiry report unless a test changes it.
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Turu, Stok_Kodu, Stok_Adi, Barkod, Fiyat_Birimi, Birim1, Grup_Kodu, Kdv_Oran1, Alis_Fiyati1, Alis_Fiyati2, Alis_Fiyati3, Alis_Fiyati4, Satis_Fiyati1, Satis_Fiyati2, Satis_Fiyati3, Satis_Fiyati4, Sira, Plu_No, PLU_Tipi, OkcKisim, MuafiyetKodu, Risk, Zaman_Birimi, Asgari_Miktar, Azami_Miktar, Terazi, SKullanilan, YerliUretim, TETT, Sirket_Kodu) " &
                     "VALUES ('Ticari Mal', @p0, @p1, @p2, 'ADET', 'ADET', 'G1', 10, 5, 0, 0, 0, @p3, 0, 0, 0, 0, 0, 0, -1, '', 0, '', 0, 0, 0, 0, 0, '9998-12-31', @p4)", kod, adi, barkod, fiyat, TestDb.SirketKodu)
        ' Every product gets an opening movement, even with quantity 0. Later assertions that sum
        ' Giris_Miktari minus Cikis_Miktari start from this row, so Urun("A1", "SUT", 10) gives a
        ' D1 balance of 10.
        Hareket(kod, adi, "Acılıs", "", miktar, 0, Today)
    End Sub

    ''' <summary>
    ''' Writes one stock movement in warehouse D1 with F = 0. The tests read only F = 0 rows as live
    ''' movements when they check balances.
    ''' </summary>
    Private Shared Sub Hareket(kod As String, adi As String, islem As String, fisNo As String, giris As Double, cikis As Double, tarih As Date, Optional fiyat As Decimal = 0)
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Tarih, Fis_No, Islem, Fiyat, Birim, Giris_Miktari, Cikis_Miktari, Sirket_Kodu, Depo_Kodu, Depo_Adi, F) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'ADET', @p6, @p7, @p8, 'D1', 'MERKEZ', 0)", kod, adi, tarih, fisNo, islem, fiyat, giris, cikis, TestDb.SirketKodu)
    End Sub

    ''' <summary>A workbook with one sheet holding these rows (numbers as numbers, the rest as text), written as a minimal .xlsx.</summary>
    Private Shared Function Xlsx(ParamArray satirlar()() As Object) As String
        ' A random file name in the temp folder lets several workbooks of one test, such as the
        ' import and the price sheet, exist side by side.
        Dim yol = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Dim sayfa As New Text.StringBuilder("<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
        For Each satir In satirlar
            sayfa.Append("<row>")
            For Each h In satir
                ' Strings are written as inline strings, so the package needs no shared-strings
                ' part. SecurityElement.Escape turns characters such as & and < into XML entities,
                ' so any text stays well-formed.
                If TypeOf h Is String Then
                    sayfa.Append("<c t=""inlineStr""><is><t>").Append(Security.SecurityElement.Escape(CStr(h))).Append("</t></is></c>")
                Else
                    ' Numbers go into <v> elements formatted with the invariant culture. This
                    ' writes a decimal point whatever the machine's culture, which is what the
                    ' spreadsheet format expects. For example, 20 is written as 20.
                    sayfa.Append("<c><v>").Append(Convert.ToString(h, Globalization.CultureInfo.InvariantCulture)).Append("</v></c>")
                End If
            Next
            sayfa.Append("</row>")
        Next
        sayfa.Append("</sheetData></worksheet>")
        Const R = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Using zip As New Ionic.Zip.ZipFile
            ' These five entries are the smallest set of parts the reader needs: content types,
            ' the package relationship to the workbook, the workbook with its one sheet, the
            ' workbook relationship to the sheet, and the sheet.
            zip.AddEntry("[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>")
            zip.AddEntry("_rels/.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""" & R & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            ' The sheet is named Sayfa1 and is linked through rId1, the same id the workbook
            ' relationships part gives to worksheets/sheet1.xml.
            zip.AddEntry("xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""" & R & """><sheets><sheet name=""Sayfa1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
            zip.AddEntry("xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""" & R & "/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
            zip.AddEntry("xl/worksheets/sheet1.xml", sayfa.ToString())
            zip.Save(yol)
        End Using
        Return yol
    End Function

    ''' <summary>Answers the next file dialog with this file, as a user typing its name and pressing Open.</summary>
    Private Shared Sub DosyaSec(yol As String)
        ' The queued handler runs when the form opens its next file dialog. Call this before the
        ' click that opens the dialog, or the dialog finds nothing queued.
        TestOrtam.Diyaloglar.Enqueue(
            Sub(pencere)
                Dim b = BindingFlags.NonPublic Or BindingFlags.Instance
                ' The handler receives the dialog's window and gets the FileDialog from that
                ' window's non-public owner field. If the runtime's private field names differ,
                ' GetField returns Nothing and this line throws.
                Dim diyalog = pencere.GetType().GetField("owner", b).GetValue(pencere)
                ' Fills in the file-name box and then presses the dialog's own Open button. The
                ' dialog's FileName therefore comes from the same path a typed name would take.
                CType(GetType(FileDialog).GetField("fileNameComboBox", b).GetValue(diyalog), ComboBox).Text = yol
                CType(GetType(FileDialog).GetField("openSaveButton", b).GetValue(diyalog), Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>Types the column numbers into a mapping grid: field name -> column number in the sheet.</summary>
    Private Shared Sub Esle(grid As DataGridView, adKolonu As String, siraKolonu As String, ParamArray eslesme() As String)
        ' Each pair is split at its "=". The left part is matched against the grid's name column,
        ' and the right part, a 1-based column number as text, goes into the order column. For
        ' example, "Miktar=4" maps the quantity field to the sheet's fourth column.
        For Each e In eslesme
            Dim p = e.Split("="c)
            Dim satir = grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(adKolonu).Value) = p(0))
            ' An unknown field name stops the test. The exception lists every field the grid
            ' offers, plus the messages and handler errors so far, so a renamed field is easy to
            ' spot.
            If satir Is Nothing Then Throw New Exception(String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(adKolonu).Value))) & " / " & String.Join(vbLf, TestOrtam.Mesajlar) & String.Join(vbLf, Hatalar))
            satir.Cells(siraKolonu).Value = p(1)
        Next
    End Sub

    ''' <summary>Waits until the stock card's background reload of its product list has ended.</summary>
    Private Shared Sub Yuklenir(kart As FrmHizliStokKarti)
        ' The loop body runs at least once, so a reload that starts after the click still gets 100
        ' ms to begin before IsBusy is checked.
        Do
            TestOrtam.Bekle(100)
        Loop While kart.BackgroundWorker1.IsBusy
        ' The extra wait lets the worker's completion handler fill the grid after IsBusy has
        ' already turned false.
        TestOrtam.Bekle(100)
    End Sub

    <Fact>
    Public Sub Stok_karti_yapilir_duzeltilir_silinir()
        ' Creates a new product from the stock card, then edits it, then deletes it. Each step is
        ' checked in TBLSTOK and TBLSTHARK.
        Baslat()
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        ' an unknown barcode opens a new card with the next stock code
        kart.TxtBarkod.Text = "8690000000011"
        ' Nothing has this barcode yet, so the card opens a new product and draws the first code
        ' of the STOK KODU series with prefix S, giving S1-001.
        kart.barkodara()
        Assert.Equal("S1-001", kart.TxtStokKodu.Text)
        kart.TxtStokAdi.Text = "ELMA"
        kart.TxtStMiktar.Text = "5"
        ' Typed with a decimal comma, so the form parses the price with a culture that uses the
        ' comma as the decimal separator.
        kart.TxtSatisFiyati1.Text = "12,50"
        kart.BtnKaydet.PerformClick()
        Yuklenir(kart)
        Assert.Equal("ELMA", TestDb.Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Barkod='8690000000011'"))
        Assert.Equal("ADET", TestDb.Deger("SELECT Birim1 FROM TBLSTOK WHERE Stok_Kodu='S1-001'"))
        ' the price is typed with VAT (20 %) and kept without it
        Assert.Equal(10.4167D, CDec(TestDb.Deger("SELECT Satis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='S1-001'")))
        ' The typed quantity of 5 becomes an incoming movement in the warehouse selected on the
        ' card, D1, the only one that exists.
        Assert.Equal(5.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='S1-001' AND Depo_Kodu='D1'")))

        ' after the save the list shows the product; a click on its row loads it
        kart.DataGridStoklar.CurrentCell = kart.DataGridStoklar.Item("Stok_Adi", 0)
        kart.BilgileriGetir()
        Assert.Equal("ELMA", kart.TxtStokAdi.Text)
        kart.TxtStokAdi.Text = "YESIL ELMA"
        kart.BtnDuzelt.PerformClick()
        Yuklenir(kart)
        Assert.Equal("YESIL ELMA", TestDb.Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Stok_Kodu='S1-001'"))
        ' A rename must rewrite the product name on its existing movements as well. No movement of
        ' S1-001 may still carry the old name.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE Stok_Kodu='S1-001' AND Stok_Adi<>'YESIL ELMA'")))

        ' After the edit and reload, the grid's current row must still be the renamed product,
        ' because BtnSil deletes the row that is current.
        Assert.Equal("YESIL ELMA", kart.DataGridStoklar.Item("Stok_Adi", kart.DataGridStoklar.CurrentCell.RowIndex).Value)
        kart.BtnSil.PerformClick()
        Yuklenir(kart)
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTOK WHERE Stok_Kodu='S1-001'")))
        ' Only live movements (F = 0) are checked. The delete must leave none of them for the
        ' removed code.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE Stok_Kodu='S1-001' AND F=0")))
        kart.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_karti_hareketsiz_depodaki_miktari_devir_olarak_yazar()
        ' Checks how the card writes a quantity for a warehouse where the product has no movement
        ' yet.
        Baslat()
        Urun("A3", "SUT", 10)
        ' The second warehouse is added after Baslat, so A3 has movements in D1 only.
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Aciklama, Sirket_Kodu) VALUES ('D2', 'YAN DEPO', '', @p0)", TestDb.SirketKodu)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.DataGridStoklar.CurrentCell = kart.DataGridStoklar.Item("Stok_Adi", 0)
        kart.BilgileriGetir()
        ' a quantity given in a warehouse where the product never moved is written as a carry-over
        kart.CBoxDepo.SelectedValue = "D2"
        ' The card has no earlier stock in D2 to compare against, so the whole 4 is written as the
        ' count line's incoming quantity.
        kart.TxtStMiktar.Text = "4"
        kart.BtnDuzelt.PerformClick()
        Yuklenir(kart)
        Assert.Equal("DEVIR", TestDb.Deger("SELECT Aciklama FROM TBLSTHARK WHERE Islem='SAYIM' AND Depo_Kodu='D2'"))
        Assert.Equal(4.0, CDbl(TestDb.Deger("SELECT Giris_Miktari FROM TBLSTHARK WHERE Islem='SAYIM' AND Depo_Kodu='D2'")))
        kart.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_karti_resmi_okunamayan_urunu_resimsiz_getirir()
        ' A TBLSTMULT row with a NULL picture must load the product without an image and without
        ' an exception.
        Baslat()
        Urun("A1", "SUT", 10)
        TestDb.Deger("INSERT INTO TBLSTMULT (Stok_Kodu, Stok_Adi, Resim) VALUES ('A1', 'SUT', NULL)")
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.DataGridStoklar.CurrentCell = kart.DataGridStoklar.Item("Stok_Adi", 0)
        kart.BilgileriGetir()
        Assert.Equal("SUT", kart.TxtStokAdi.Text)
        ' No image is shown because the stored picture is NULL.
        Assert.Null(kart.PicBoxResim.Image)
        ' the picture's reader is closed, so the next command on the connection runs
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTMULT")))
        kart.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Yazarkasa_kismi_secilen_stok_karti_kismin_numarasiyla_kaydedilir()
        ' Picking a till section on the card must save that section's KisimId, not its position in
        ' the combo.
        Baslat()
        ' the till's sections, entered with SQL (README "Database"); a user with right 2700 picks one on the card
        TestDb.Deger("INSERT INTO TBLOKCKISIM (KisimId, KisimAd, Kdv) VALUES (7, 'GIDA', 10), (8, 'GENEL', 20)")
        TestDb.Yetkiler("2700")
        ' Sets the shared flag Module1.Yetki_Okc from right 2700. Dispose clears it again after
        ' this test.
        Yetki_Sorgula("2700", Module1.Yetki_Okc)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.TxtBarkod.Text = "8690000000028"
        kart.barkodara()
        kart.TxtStokAdi.Text = "KALEM"
        ' Index 1 is the second section inserted above, GENEL with KisimId 8. The saved OkcKisim
        ' must therefore be 8, not the index 1.
        kart.CBoxOkcKisim.SelectedIndex = 1
        kart.BtnKaydet.PerformClick()
        Yuklenir(kart)
        Assert.Equal(8, CInt(TestDb.Deger("SELECT OkcKisim FROM TBLSTOK WHERE Barkod='8690000000028'")))
        kart.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_karti_ayni_grubu_art_arda_kaydeder()
        ' Saves three new products one after another and checks that the group chosen for one save
        ' does not carry over to the next.
        Baslat()
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Aciklama, Sirket_Kodu) VALUES ('G2', 'ICECEK', '', @p0)", TestDb.SirketKodu)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        ' new products in a row: two given the group ICECEK from the list, then one given none
        For Each u In {"8690000000035|SU|G2", "8690000000042|COLA|G2", "8690000000059|AYRAN|"}
            Dim p = u.Split("|"c)
            kart.TxtBarkod.Text = p(0)
            kart.barkodara()
            kart.TxtStokAdi.Text = p(1)
            ' The third product, AYRAN, gets no group. The check below then expects the empty text
            ' "", showing that G2 from the previous save was not kept.
            If p(2) <> "" Then kart.CboxGrupKodu.SelectedValue = p(2)
            kart.BtnKaydet.PerformClick()
            Yuklenir(kart)
            Assert.Equal(p(2), TestDb.Deger("SELECT Grup_Kodu FROM TBLSTOK WHERE Barkod=@p0", p(0)))
        Next
        kart.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_listesinden_yeni_stok_karti_acilir()
        ' The new-card button of the product list must open the stock card itself, showing an
        ' empty card.
        Baslat()
        Urun("A1", "SUT", 10)
        F.FrmStokListesi.Show()
        F.FrmStokListesi.ToolStripButton1.PerformClick()
        Dim kart = F.FrmHizliStokKarti
        ' The card is shown by the list's button, not by the test, so the test only waits for the
        ' card's background load to end.
        Yuklenir(kart)
        Assert.True(kart.Visible)
        ' The header text shows that the card's grid was set up with its display headers, not left
        ' with raw column names.
        Assert.Equal("Stok Adı", kart.DataGridStoklar.Columns("Stok_Adi").HeaderText)
        Assert.Equal("", kart.TxtStokAdi.Text)
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_listesi_aramalari_kesme_ve_tire_iceren_kodlari_bulur()
        ' The codes, names and other fields used here contain apostrophes, brackets and hyphens. A
        ' search must treat these characters as plain text.
        Baslat()
        Urun("A'1", "KIZ'IN SUTU [1L]", 10, "8691")
        Urun("A-2", "SUT", 10, "869-2")
        ' Sets the other searchable fields for both products. A'1 gets apostrophes in every field;
        ' A-2 gets hyphens in its maker code, barcode and customer code.
        TestDb.Deger("UPDATE TBLSTOK SET Uretici_Kodu=@p0, Cari_Kod=@p1, Grup_Kodu=@p2 WHERE Stok_Kodu=@p3", "D'OR", "C'1", "G'1", "A'1")
        TestDb.Deger("UPDATE TBLSTOK SET Uretici_Kodu=@p0, Cari_Kod=@p1 WHERE Stok_Kodu=@p2", "UR-2", "120-02", "A-2")
        Dim liste = F.FrmStokListesi
        liste.Show()
        ' Reads the stock codes of the rows now listed, skipping the grid's blank new row. It is
        ' called again after each search, so it always reflects the latest filter.
        Dim kodlar = Function() liste.DataGridStoklar.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Stok_Kodu").Value)).ToArray()
        ' an apostrophe typed in any search box is searched for as typed
        liste.TextBox1.Text = "A'"
        Assert.Equal({"A'1"}, kodlar())
        liste.TextBox2.Text = "KIZ'"
        Assert.Equal({"A'1"}, kodlar())
        liste.TextBox3.Text = "8691'"
        ' The barcode 8691 contains no apostrophe, so searching "8691'" must find nothing. This
        ' shows the apostrophe is matched literally rather than dropped.
        Assert.Empty(kodlar())
        liste.TextBox4.Text = "D'OR"
        Assert.Equal({"A'1"}, kodlar())
        liste.TextBox5.Text = "C'1"
        Assert.Equal({"A'1"}, kodlar())
        liste.TextBox8.Text = "G'"
        Assert.Equal({"A'1"}, kodlar())
        ' and so is a bracket
        liste.TextBox2.Text = "[1L"
        Assert.Equal({"A'1"}, kodlar())
        ' a maker code, barcode or customer code with a hyphen is found by its exact text
        liste.TextBox4.Text = "UR-2"
        Assert.Equal({"A-2"}, kodlar())
        liste.TextBox3.Text = "869-2"
        Assert.Equal({"A-2"}, kodlar())
        liste.TextBox5.Text = "120-02"
        Assert.Equal({"A-2"}, kodlar())
        ' a search with no hits leaves no current row: Enter there sends nothing to the form that opened the list
        liste.TextBox6.Text = "Kar Raporu"
        liste.TextBox1.Text = "YOK"
        liste.Gonder()
        Assert.True(liste.Visible)
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_karti_ad_aramasi_yazilan_adla_suzer()
        ' Searching by name on the card keeps every product whose name contains the typed text,
        ' not only an exact match.
        Baslat()
        Urun("A1", "SUT", 10)
        Urun("A2", "FISTIK", 10)
        Urun("A3", "ANTEP FISTIK", 10)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.TxtStokAdi.Text = "FISTIK"
        ' A PictureBox has no PerformClick, so the protected Control.OnClick is invoked through
        ' reflection to raise its Click event.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kart.PBoxStokAdiAra, {EventArgs.Empty})
        Yuklenir(kart)
        Dim adlar = kart.DataGridStoklar.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("Stok_Adi").Value)).ToList()
        ' Both FISTIK and ANTEP FISTIK contain the text and SUT does not. The names are sorted
        ' before comparing, so the grid's order does not matter.
        Assert.Equal({"ANTEP FISTIK", "FISTIK"}, adlar.OrderBy(Function(x) x).ToArray())
        HataYok()
    End Sub

    <Fact>
    Public Sub Kayitli_barkod_karti_getirir_uyari_parametreyle_gelir()
        ' A barcode that is already saved loads its card. A warning about it is shown only when
        ' the company's TBLPRMTR row asks for one.
        Baslat()
        Urun("A1", "SUT", 10, "8691111111111")
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        ' without the TBLPRMTR row the known barcode opens the card with no warning
        kart.TxtBarkod.Text = "8691111111111"
        kart.barkodara()
        Assert.Equal("SUT", kart.TxtStokAdi.Text)
        Assert.Equal("A1", kart.TxtStokKodu.Text)
        ' The loaded product already exists, so saving it as new is disabled. Changes go through
        ' the edit button instead.
        Assert.False(kart.BtnKaydet.Enabled)
        Assert.Empty(TestOrtam.Mesajlar)
        TestDb.Deger("INSERT INTO TBLPRMTR (Parametre_Adi, Parametre_Degeri, Sirket_Kodu) VALUES ('Kayıtlı Urun Uyarısı', '1', @p0)", TestDb.SirketKodu)
        ' The same barcode is looked up again after the parameter row is added. The parameter is
        ' read at lookup time, so the second lookup shows the warning.
        kart.barkodara()
        Assert.Contains("Kayıtlı Ürün", TestOrtam.Mesajlar)
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_kartinin_resmi_kaydedilir_ve_geri_yuklenir()
        Baslat()
        ' Writes an 8 × 6 PNG to a temp file. Its width and height let the test tell the loaded
        ' picture apart from any other.
        Dim resim = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using bmp As New Drawing.Bitmap(8, 6)
            bmp.SetPixel(1, 1, Drawing.Color.Red)
            bmp.Save(resim, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.TxtBarkod.Text = "8693333333333"
        kart.barkodara()
        kart.TxtStokAdi.Text = "RESIMLI"
        DosyaSec(resim)
        ' The queued dialog answer picks the PNG. The picture box should then show it at its width
        ' of 8.
        kart.SfBtnResimEkle.PerformClick()
        Assert.Equal(8, kart.PicBoxResim.Image.Width)
        kart.BtnKaydet.PerformClick()
        Yuklenir(kart)
        ' Saving the card stores the picture in TBLSTMULT under the new code and the test company.
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTMULT WHERE Stok_Kodu='S1-001' AND Sirket_Kodu=@p0", TestDb.SirketKodu)))
        ' The image is cleared first, so the height of 6 checked below can only come from
        ' reloading the saved picture from the database.
        kart.PicBoxResim.Image = Nothing
        kart.DataGridStoklar.CurrentCell = kart.DataGridStoklar.Item("Stok_Adi", 0)
        kart.BilgileriGetir()
        Assert.Equal(6, kart.PicBoxResim.Image.Height)
        ' the picture goes with the deleted product
        kart.BtnSil.PerformClick()
        Yuklenir(kart)
        ' Deleting the product must also delete its TBLSTMULT row.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTMULT WHERE Stok_Kodu='S1-001'")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Stok_karti_baska_sirketin_ayni_koddaki_resmini_gostermez_silmez()
        ' Checks that a picture stored for the same stock code but under company 02 is neither
        ' shown nor deleted by this company's card.
        Baslat()
        Urun("A1", "SUT", 10)
        Dim ms As New IO.MemoryStream
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The picture row belongs to company 02, not to TestDb.SirketKodu, although the code A1
        ' matches this company's product.
        TestDb.Deger("INSERT INTO TBLSTMULT (Stok_Kodu, Stok_Adi, Resim, Sirket_Kodu) VALUES ('A1', 'SUT', @p0, '02')", ms.ToArray())
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.DataGridStoklar.CurrentCell = kart.DataGridStoklar.Item("Stok_Adi", 0)
        kart.BilgileriGetir()
        Assert.Null(kart.PicBoxResim.Image)
        kart.BtnDuzelt.PerformClick()
        Yuklenir(kart)
        kart.BtnSil.PerformClick()
        Yuklenir(kart)
        ' Deleting the product removes this company's only card. The other company's picture row
        ' must survive, so the TBLSTMULT count stays 1.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTOK")))
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTMULT")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Raf_ve_urun_etiketi_secili_urun_icin_yazdirilir()
        ' Label printing uses the selected product only. Without the shelf-label rights, the
        ' currency shelf-label preview is refused.
        Baslat()
        Urun("A1", "SUT", 10, "8691111111111")
        Urun("A2", "PEYNIR", 10, "8692222222222")
        TestDb.Deger("INSERT INTO TBLPRMTR (Parametre_Adi, Parametre_Degeri, Sirket_Kodu) VALUES ('Dovizli Raf Etiketi Kullanıma Acılsın', 'Evet', @p0)", TestDb.SirketKodu)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        ' the currency shelf label asks for the shelf label right too
        kart.BtnRafOnizleme.PerformClick()
        ' The company has the currency shelf-label parameter on but rights 152 and 153 are not
        ' granted yet, so exactly one refusal message is expected.
        Assert.Contains("Yetkiniz Yoktur", TestOrtam.Mesajlar.Single())
        TestOrtam.Mesajlar.Clear()
        TestDb.Yetkiler("152", "153")
        Dim satir = kart.DataGridStoklar.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Stok_Kodu").Value) = "A2")
        kart.DataGridStoklar.CurrentCell = satir.Cells("Stok_Adi")
        ' Printing in this environment writes the report's text to a .print.txt file beside its
        ' .frx. The file is deleted first, so the read below only sees this print.
        Dim raf = IO.Path.Combine(Application.StartupPath, "raporlar", "RafEtiketi.frx.print.txt")
        IO.File.Delete(raf)
        kart.BtnRafEtiketiYazdir.PerformClick()
        Dim metin = IO.File.ReadAllText(raf)
        Assert.Contains("PEYNIR", metin)
        ' PEYNIR (A2) is the current row, so the shelf label must hold only that product and not
        ' SUT.
        Assert.DoesNotContain("SUT", metin)
        ' the product label asks for the number of copies
        TestOrtam.Girdiler.Enqueue("3")
        kart.BtnUrunEtiketiYazdir.PerformClick()
        metin = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "raporlar", "UrunEtiketi.frx.print.txt"))
        Assert.Contains("Kopya: 3", metin)
        Assert.Contains("8692222222222", metin)
        HataYok()
    End Sub

    <Fact>
    Public Sub Ean13_barkodu_kontrol_basamagiyla_uretilir()
        Baslat()
        ' Seeds the EAN13 counter with the first 12 digits. Each click takes the counter's value
        ' and adds the EAN-13 check digit.
        TestDb.Deger("INSERT INTO TBLNO (Modul, Kod1, Sirket_Kodu) VALUES ('EAN13', 869000000001, @p0)", TestDb.SirketKodu)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.BtnBarkodHazirla.PerformClick()
        ' Check digit of 869000000001: weights alternate 1 and 3 from the left, 8·1 + 6·3 + 9·1 +
        ' 1·3 = 38, and (10 − 38 mod 10) mod 10 = 2.
        Assert.Equal("8690000000012", kart.TxtBarkod.Text)
        kart.BtnBarkodHazirla.PerformClick()
        ' The counter moved on to 869000000002. The last digit now weighs 2·3 = 6, so the sum is
        ' 41 and the check digit is 9.
        Assert.Equal("8690000000029", kart.TxtBarkod.Text)
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_bazli_liste_toplu_duzeltir()
        ' The group list edits every product of the chosen group in its grid, and one button saves
        ' all rows.
        Baslat()
        Urun("A1", "SUT", 0)
        Urun("A2", "PEYNIR", 0)
        Dim liste = F.FrmGrupStokListesi
        liste.Show()
        liste.CboxGrupAdi.SelectedValue = "G1"
        ' Selecting a group reloads the grid through the form's events. The short wait lets that
        ' reload finish before the rows are counted.
        TestOrtam.Bekle(100)
        Dim grid = liste.DataGridStoklar
        Assert.Equal(2, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Dim satir = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Stok_Kodu").Value) = "A1")
        ' prices are shown and typed with VAT (10 %) and saved without it
        Assert.Equal(11.0, CDbl(satir.Cells("Satis_Fiyati1").Value))
        satir.Cells("Stok_Adi").Value = "TAM YAGLI SUT"
        satir.Cells("Satis_Fiyati1").Value = "22"
        liste.Button2.PerformClick()
        Assert.Equal("TAM YAGLI SUT", TestDb.Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Stok_Kodu='A1'"))
        ' The typed 22 includes VAT and is stored as 22 / 1.10 = 20.
        Assert.Equal(20D, CDec(TestDb.Deger("SELECT Satis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='A1'")))
        ' A2 was not edited, so its name stays PEYNIR after the save.
        Assert.Equal("PEYNIR", TestDb.Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Stok_Kodu='A2'"))
        liste.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_listesi_tam_alis_fiyatini_kdvli_gosterir_ve_degistirmeden_kaydeder()
        Baslat()
        Urun("A1", "FISTIK", 0)
        TestDb.Deger("UPDATE TBLSTOK SET Alis_Fiyati1=1 WHERE Stok_Kodu='A1'")
        Dim liste = F.FrmGrupStokListesi
        liste.Show()
        liste.CboxGrupAdi.SelectedValue = "G1"
        TestOrtam.Bekle(100)
        ' purchase price 1 at VAT 10: 1 + 1*10/100 (money arithmetic keeps the fraction)
        Assert.Equal(1.1D, CDec(liste.DataGridStoklar.Item("Alis_Fiyati1", 0).Value))
        liste.Button2.PerformClick()
        ' Saving without changes must give back exactly 1, since 1.1 / 1.10 = 1. The VAT round
        ' trip must not drift.
        Assert.Equal(1D, CDec(TestDb.Deger("SELECT Alis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='A1'")))
        liste.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_listesi_stok_kartinin_kaydettigi_urunu_duzeltir()
        Baslat()
        ' the stock card saves the first purchase price only (Alis_Fiyati2..4 stay NULL)
        Dim kart = F.FrmHizliStokKarti
        kart.Show()
        Yuklenir(kart)
        kart.TxtBarkod.Text = "8690000000011"
        kart.barkodara()
        kart.TxtStokAdi.Text = "ELMA"
        ' The group is set by typing the code into the combo's text, not by choosing a list value.
        kart.CboxGrupKodu.Text = "G1"
        kart.BtnKaydet.PerformClick()
        Yuklenir(kart)
        Dim liste = F.FrmGrupStokListesi
        liste.Show()
        liste.CboxGrupAdi.SelectedValue = "G1"
        TestOrtam.Bekle(100)
        ' 24 includes VAT. The check below expects 20, which is 24 / 1.20 at the 20 % rate this
        ' card was saved with.
        liste.DataGridStoklar.Item("Satis_Fiyati1", 0).Value = "24"
        liste.Button2.PerformClick()
        Assert.Equal(20D, CDec(TestDb.Deger("SELECT Satis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='S1-001'")))
        ' CDec throws on DBNull, so this passes only if the group list's save wrote a number in
        ' place of the NULL the card left in Alis_Fiyati2.
        Assert.Equal(0D, CDec(TestDb.Deger("SELECT Alis_Fiyati2 FROM TBLSTOK WHERE Stok_Kodu='S1-001'")))
        liste.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_listesi_urun_etiketini_secili_urunle_yazdirir_bos_grupta_yazdirmaz()
        Baslat()
        Urun("A1", "SUT", 0, "8691111111111")
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Aciklama, Sirket_Kodu) VALUES ('G2', 'BOS', '', @p0)", TestDb.SirketKodu)
        ' Right 153 is the only label right needed for the product-label menu of the group list.
        TestDb.Yetkiler("153")
        Dim liste = F.FrmGrupStokListesi
        liste.Show()
        Dim dosya = IO.Path.Combine(Application.StartupPath, "raporlar", "UrunEtiketi.frx.print.txt")
        liste.CboxGrupAdi.SelectedValue = "G1"
        TestOrtam.Bekle(100)
        IO.File.Delete(dosya)
        ' The input queue answers the copy count prompt with 2 before the menu item is clicked.
        TestOrtam.Girdiler.Enqueue("2")
        liste.UrunEtiketiYazdırToolStripMenuItem1.PerformClick()
        Dim metin = IO.File.ReadAllText(dosya)
        Assert.Contains("Kopya: 2", metin)
        Assert.Contains("8691111111111", metin)
        ' an empty group has no current row: nothing is printed, and the menu doesn't crash
        liste.CboxGrupAdi.SelectedValue = "G2"
        TestOrtam.Bekle(100)
        ' G2 has no products, so the grid has no current cell. The product-label menu must then
        ' print nothing and raise no exception.
        Assert.Null(liste.DataGridStoklar.CurrentCell)
        IO.File.Delete(dosya)
        TestOrtam.Girdiler.Enqueue("2")
        liste.UrunEtiketiYazdırToolStripMenuItem1.PerformClick()
        ' The print file was deleted just before, so its absence proves nothing was printed.
        Assert.False(IO.File.Exists(dosya))
        liste.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Excel_urun_aktarimi_ve_fiyat_guncellemesi()
        Baslat()
        ' Eleven columns per row: barcode, stock code, name, quantity, unit, VAT, purchase price,
        ' sale price, warehouse code, warehouse name and group. The third row has an empty stock
        ' code and a negative quantity.
        Dim dosya = Xlsx(New Object() {"8691", "K1", "CAY", 7, "ADET", 20, 30, 45, "D1", "MERKEZ", "G2"},
                         New Object() {"8692", "K2", "KAHVE", 3, "ADET", 20, 50, 80, "D1", "MERKEZ", "G2"},
                         New Object() {"8693", "", "SEKER", -2, "ADET", 20, 40, 60, "D1", "MERKEZ", "G2"})
        Dim t = F.FrmTransfer
        t.Show()
        DosyaSec(dosya)
        ' Button1 opens the queued workbook. The mapping grid then lists the import fields, and
        ' Esle fills in their column numbers.
        t.Button1.PerformClick()
        Esle(t.DataGridView1, "Ad", "Sira", "Barkod Kodu=1", "Stok Kodu=2", "Stok Adı=3", "Miktar=4", "Fiyat Birimi=5", "Kdv Oran1=6",
             "Alış Fiyatı1=7", "Satış Fiyatı1=8", "Depo Kodu=9", "Depo Adı=10", "Grup Kodu=11")
        ' Button2 runs the import with the mapping typed above.
        t.Button2.PerformClick()
        Assert.Equal("KAHVE", TestDb.Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Barkod='8692'"))
        Assert.Equal("ADET", TestDb.Deger("SELECT Birim1 FROM TBLSTOK WHERE Stok_Kodu='K1'"))
        Assert.Equal(7.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='K1' AND Depo_Kodu='D1'")))
        ' The sheet names group G2, which Baslat never created. The import adds it to TBLSTGRUP.
        Assert.Equal("G2", TestDb.Deger("SELECT Grup_Kodu FROM TBLSTGRUP WHERE Grup_Kodu='G2'"))
        ' an empty stock code cell takes the next code on every row; a negative amount goes out of stock
        Dim seker = CStr(TestDb.Deger("SELECT Stok_Kodu FROM TBLSTHARK WHERE Stok_Adi='SEKER'"))
        ' SEKER had no stock code in the sheet, so it got the next code of the STOK KODU series.
        Assert.StartsWith("S1-", seker)
        Assert.Equal(seker, TestDb.Deger("SELECT Stok_Kodu FROM TBLSTOK WHERE Barkod='8693'"))
        ' The drawn code is the same in TBLSTHARK, TBLSTOK and TBLSTDEPO, so all three tables
        ' refer to one product.
        Assert.Equal(seker, TestDb.Deger("SELECT Stok_Kodu FROM TBLSTDEPO WHERE Stok_Adi='SEKER'"))
        ' A quantity of −2 is written as an outgoing movement, leaving the product's net balance
        ' at −2.
        Assert.Equal(-2.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari)-SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu=@p0", seker)))

        ' price update: the sheet's barcodes pick the products, the prices replace theirs
        Dim fiyatlar = Xlsx(New Object() {"8692", 55, 90, 91, 92, 93})
        t.TabControl1.SelectedTab = t.TabFiyat
        DosyaSec(fiyatlar)
        t.BtnDosyaacfiyat.PerformClick()
        Esle(t.DataGridAlanlarFiyat, "AdFiyat", "SiraFiyat", "Barkod Kodu=1", "Alış Fiyatı1=2", "Satış Fiyatı1=3", "Satış Fiyatı2=4", "Satış Fiyatı3=5", "Satış Fiyatı4=6")
        ' BtnGetir loads the sheet's rows with the mapping, and BtnFiyatBaslat writes them to the
        ' products found by barcode.
        t.BtnGetir.PerformClick()
        t.BtnFiyatBaslat.PerformClick()
        Assert.Equal(90D, CDec(TestDb.Deger("SELECT Satis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='K2'")))
        Assert.Equal(55D, CDec(TestDb.Deger("SELECT Alis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='K2'")))
        ' K1's barcode is not in the price sheet, so its sale price stays at the imported 45.
        Assert.Equal(45D, CDec(TestDb.Deger("SELECT Satis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu='K1'")))
        t.Close()
        HataYok()
    End Sub

    ''' <summary>Enters one count line in a new slip of warehouse D1, as the count entry form does.</summary>
    Private Shared Function Say(kod As String, adi As String, miktar As Double) As String
        ' Each call reuses the count form's default instance and starts a new slip. Two calls in
        ' one test therefore produce two slips.
        Dim g = F.FrmSayimGirisi
        g.Show()
        g.ToolStripButton3.PerformClick()
        g.TextBox1.Text = "D1" : g.TextBox2.Text = "MERKEZ"
        g.TextBox4.Text = kod : g.TextBox3.Text = adi
        g.ComboBox1.Text = "ADET"
        g.TextBox5.Text = CStr(miktar)
        ' Fills the book quantity for the chosen product and warehouse before the line is saved,
        ' as leaving the product field would.
        g.Fiili_Stok_goster()
        g.BindingNavigatorAddNewItem.PerformClick()
        ' TextBox8 holds the slip number drawn from the SAYIM FIS NO series. The caller uses it to
        ' post, reset or cancel that slip.
        Return g.TextBox8.Text
    End Function

    <Fact>
    Public Sub Sayim_girilir_islenir_ve_iptal_edilir()
        ' A count slip goes through its whole life here: it is entered, posted to stock movements,
        ' and then cancelled.
        Baslat()
        Urun("A1", "SUT", 10)
        Urun("A2", "PEYNIR", 4)
        ' Counting 12 of A1 against a book stock of 10 leaves a surplus of 2.
        Dim fis = Say("A1", "SUT", 12)
        Assert.Equal("SY1-001", fis)
        Assert.Equal(12.0, CDbl(TestDb.Deger("SELECT Miktar FROM TBLSTSAYIM WHERE Fis_No=@p0 AND Stok_Kodu='A1'", fis)))
        Assert.Equal("ADET", TestDb.Deger("SELECT Birim FROM TBLSTSAYIM WHERE Fis_No=@p0", fis))

        Dim isle = F.FrmSayimHareketIsleme
        isle.Show()
        isle.TextBox1.Text = fis
        isle.DateTimePicker1.Value = Today
        ' Posting writes the difference as a SAYIM movement. A1's net balance must become the
        ' counted 12, that is 10 + 2.
        isle.Button1.PerformClick()
        Assert.Equal("SAYIM FAZLASI", TestDb.Deger("SELECT Aciklama FROM TBLSTHARK WHERE Islem='SAYIM' AND Fis_No=@p0", fis))
        Assert.Equal(12.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari)-SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='A1' AND F=0")))
        ' Kontrol "1" marks the slip as posted. Cancelling it sets the mark back to "0".
        Assert.Equal("1", TestDb.Deger("SELECT Kontrol FROM TBLSTSAYIM WHERE Fis_No=@p0", fis))
        ' the posting draws a transaction number through IslemNoGetir, then the line's own through fn_islemnogetir
        Assert.Equal("2", TestDb.Deger("SELECT IslemNo FROM TBLSTHARK WHERE Islem='SAYIM' AND Fis_No=@p0", fis))

        Dim iptal = F.FrmSayimIptal
        iptal.Show()
        iptal.txtfisno.Text = fis
        iptal.DtTarih.Value = Today
        iptal.BtnTamam.PerformClick()
        ' The cancel removes every movement of the slip and returns A1's balance to its opening
        ' 10.
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE Fis_No=@p0", fis)))
        Assert.Equal("0", TestDb.Deger("SELECT Kontrol FROM TBLSTSAYIM WHERE Fis_No=@p0", fis))
        Assert.Equal(10.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari)-SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='A1' AND F=0")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Sayim_elle_girilen_her_urunun_fiili_stokunu_kaydeder()
        ' Count lines are entered here without calling Fiili_Stok_goster. The saved lines must
        ' still record each product's book stock and the difference from it.
        Baslat()
        Urun("A1", "SUT", 10)
        Urun("A2", "PEYNIR", 4)
        Dim g = F.FrmSayimGirisi
        g.Show()
        ' A2 gets a second unit, KOLI, holding 12 ADET, so one line can be counted in boxes.
        TestDb.Deger("UPDATE TBLSTOK SET Birim2='KOLI', Birim2_Miktar=12, Birim3='' WHERE Stok_Kodu='A2'")
        For Each u In {"A1|SUT|12|ADET", "A2|PEYNIR|3|ADET", "A2|PEYNIR|1|KOLI"}
            Dim p = u.Split("|"c)
            g.ToolStripButton3.PerformClick()
            g.TextBox1.Text = "D1" : g.TextBox2.Text = "MERKEZ"
            g.TextBox4.Text = p(0) : g.TextBox3.Text = p(1)
            g.ComboBox1.Text = p(3)
            g.TextBox5.Text = p(2)
            g.BindingNavigatorAddNewItem.PerformClick()
        Next
        Assert.Equal(10.0, CDbl(TestDb.Deger("SELECT Fiili_Miktar FROM TBLSTSAYIM WHERE Stok_Kodu='A1'")))
        ' A1 counted 12 against a book stock of 10, so the difference is 12 − 10 = 2.
        Assert.Equal(2.0, CDbl(TestDb.Deger("SELECT Fark FROM TBLSTSAYIM WHERE Stok_Kodu='A1'")))
        ' The A2 line counted in ADET is found by its Miktar of 3. It records the book stock of 4.
        Assert.Equal(4.0, CDbl(TestDb.Deger("SELECT Fiili_Miktar FROM TBLSTSAYIM WHERE Stok_Kodu='A2' AND Miktar=3")))
        ' a box of 12 counted against 4 in stock: 8 more, in the first unit
        Assert.Equal(8.0, CDbl(TestDb.Deger("SELECT Fark FROM TBLSTSAYIM WHERE Stok_Kodu='A2' AND Miktar=12")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Sayilmayan_urunler_sifirlanir()
        ' Resetting from a slip zeroes the products the slip does not count and leaves the counted
        ' ones as they are.
        Baslat()
        Urun("A1", "SUT", 10)
        Urun("A2", "PEYNIR", 4)
        Dim fis = Say("A1", "SUT", 10)
        Dim s = F.FrmSayimSifirlama
        s.Show()
        s.TextBox1.Text = fis
        s.Button1.PerformClick()
        ' A2 was not on the slip, so its balance of 4 is brought to 0.
        Assert.Equal(0.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari)-SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='A2' AND F=0")))
        ' A1 was counted at its book quantity of 10, so its balance stays 10.
        Assert.Equal(10.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari)-SUM(Cikis_Miktari) FROM TBLSTHARK WHERE Stok_Kodu='A1' AND F=0")))
        HataYok()
    End Sub

    <Fact>
    Public Sub En_cok_satilanlar_raporu_gosterilir()
        Baslat()
        Urun("A1", "SUT", 100)
        Urun("A2", "PEYNIR", 100)
        ' Sales today: 3 of A1 and 8 of A2, both at price 10. A third sale, 40 days back, falls
        ' outside the report's default range.
        Hareket("A1", "SUT", "Satıs Faturası", "F1", 0, 3, Now, 10)
        Hareket("A2", "PEYNIR", "Satıs Faturası", "F2", 0, 8, Now, 10)
        Hareket("A1", "SUT", "Satıs Faturası", "F3", 0, 2, Today.AddDays(-40), 10)
        Dim r = F.FrmCokSatilanlar
        r.Show() ' the pickers' default range: today to today
        r.RadioMiktar.Checked = True
        ' Open forms are listed before the preview, so the report window can be found afterwards
        ' as the new form that has a TxtRapor control.
        Dim once = Application.OpenForms.Cast(Of Form)().ToList()
        r.BtnOnizleme.PerformClick()
        Dim rapor = Application.OpenForms.Cast(Of Form)().First(Function(x) Not once.Contains(x) AndAlso x.Controls.ContainsKey("TxtRapor"))
        Dim satirlar = rapor.Controls("TxtRapor").Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("EnCokSatilanMiktar.frx", satirlar(0))
        ' Product rows start two lines after the [UrunBilgileri] marker, in descending order. A1
        ' shows 3, not 5, because the sale 40 days back is outside the range.
        Dim i = Array.IndexOf(satirlar, "[UrunBilgileri]")
        Assert.Equal("A2" & vbTab & "PEYNIR" & vbTab & "ADET" & vbTab & "8", satirlar(i + 2))
        Assert.Equal("A1" & vbTab & "SUT" & vbTab & "ADET" & vbTab & "3", satirlar(i + 3))
        rapor.Close()
        ' by amount: price with the card's VAT (10 %) times the quantity sold
        r.RadioTutar.Checked = True
        once = Application.OpenForms.Cast(Of Form)().ToList()
        r.BtnOnizleme.PerformClick()
        rapor = Application.OpenForms.Cast(Of Form)().First(Function(x) Not once.Contains(x) AndAlso x.Controls.ContainsKey("TxtRapor"))
        satirlar = rapor.Controls("TxtRapor").Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("EnCokSatilanTutar.frx", satirlar(0))
        i = Array.IndexOf(satirlar, "[UrunBilgileri]")
        ' By amount: 10 × 1.10 = 11 per unit. That gives 11 × 8 = 88 for PEYNIR and 11 × 3 = 33
        ' for SUT.
        Assert.Equal("A2" & vbTab & "PEYNIR" & vbTab & "88", satirlar(i + 2))
        Assert.Equal("A1" & vbTab & "SUT" & vbTab & "33", satirlar(i + 3))
        rapor.Close()
        r.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Sayim_urunu_ve_deposu_listelerden_secilir()
        ' The warehouse and the product of a count line can be picked from the warehouse and
        ' product lists, which send their current row back to the count form.
        Baslat()
        Urun("A1", "SUT", 10)
        Dim g = F.FrmSayimGirisi
        g.Show()
        g.ToolStripButton3.PerformClick()
        ' Button1 opens the warehouse list. Its Gonder sends the current row, here the only
        ' warehouse, back to the count form.
        g.Button1.PerformClick()
        F.FrmDepoListesi.DataGridView1.CurrentCell = F.FrmDepoListesi.DataGridView1.Item(1, 0)
        F.FrmDepoListesi.Gonder()
        Assert.Equal("D1", g.TextBox1.Text)
        Assert.Equal("MERKEZ", g.TextBox2.Text)
        ' the product list shows the columns the user chose
        TestDb.Deger("UPDATE TBLKLLNC SET StokListesiAlanlari='Stok_Kodu,Stok_Adi,Miktar'")
        g.Button2.PerformClick()
        Dim liste = F.FrmStokListesi
        liste.DataGridStoklar.CurrentCell = liste.DataGridStoklar.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        liste.Gonder()
        ' the unit offered is the card's unit; the book quantity is the warehouse's
        Assert.Equal("A1", g.TextBox4.Text)
        Assert.Equal("ADET", g.ComboBox1.Text)
        ' Book quantity 10 is A1's balance in D1 from its opening movement.
        Assert.Equal("10", g.TextBox7.Text)
        g.TextBox5.Text = "7"
        g.BindingNavigatorAddNewItem.PerformClick()
        ' Counted 7 against 10 in stock, so the difference is 7 − 10 = −3.
        Assert.Equal(-3.0, CDbl(TestDb.Deger("SELECT Fark FROM TBLSTSAYIM WHERE Stok_Kodu='A1'")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Sayim_hareketsiz_urunu_devir_olarak_isler()
        Baslat()
        Urun("A1", "SUT", 10)
        ' A3 is created and its opening movement deleted at once, so it has no movement in D1 at
        ' all.
        Urun("A3", "YENI URUN", 0)
        TestDb.Deger("DELETE FROM TBLSTHARK WHERE Stok_Kodu='A3'")
        Dim fis = Say("A1", "SUT", 12)
        ' The second slip is not posted. Only the slip in fis is posted below.
        Say("A3", "YENI URUN", 4)
        ' another branch's movement of the same code and warehouse is not this branch's stock
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, Stok_Adi, Birim, Giris_Miktari, Cikis_Miktari, Sirket_Kodu, Depo_Kodu, F) VALUES ('A1', 'SUT', 'ADET', 5, 0, '02', 'D1', 0)")
        Dim isle = F.FrmSayimHareketIsleme
        isle.Show()
        isle.TextBox1.Text = fis
        isle.Button1.PerformClick()
        ' an item with no movement in the warehouse is posted whole as a carry-over, not against the previous item's stock
        Assert.Equal("DEVIR", TestDb.Deger("SELECT Aciklama FROM TBLSTHARK WHERE Islem='SAYIM' AND Stok_Kodu='A3'"))
        Assert.Equal(4.0, CDbl(TestDb.Deger("SELECT Giris_Miktari FROM TBLSTHARK WHERE Islem='SAYIM' AND Stok_Kodu='A3'")))
        ' A1 counted 12 against this company's 10, so the posted incoming quantity is 2. Company
        ' 02's +5 was ignored.
        Assert.Equal(2.0, CDbl(TestDb.Deger("SELECT Giris_Miktari FROM TBLSTHARK WHERE Islem='SAYIM' AND Stok_Kodu='A1'")))
        HataYok()
    End Sub

    <Fact>
    Public Sub Birim_adi_degisince_urunlerin_birimi_de_degisir()
        ' Renaming a unit on the unit card must also rename it on the products that use it.
        Baslat()
        Urun("A1", "SUT", 10)
        TestDb.Yetkiler("105")
        Dim b = F.FrmBirimKarti
        b.Show()
        ' Column index 1 of the only unit row. Guncelle saves the text box values into that row.
        b.DataGridView1.CurrentCell = b.DataGridView1.Item(1, 0)
        b.TextBox1.Text = "KUTU"
        b.Guncelle()
        Assert.Equal("KUTU", TestDb.Deger("SELECT Birim FROM TBLSTBIRIM"))
        Assert.Equal("KUTU", TestDb.Deger("SELECT Fiyat_Birimi FROM TBLSTOK WHERE Stok_Kodu='A1'"))
        ' Both the price unit and the first unit of A1 held ADET, and both become KUTU.
        Assert.Equal("KUTU", TestDb.Deger("SELECT Birim1 FROM TBLSTOK WHERE Stok_Kodu='A1'"))
        b.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Birim_ve_depo_kartinin_son_satiri_silinir()
        Baslat()
        ' Rights 104 and 114 allow the deletes on the unit card and the warehouse card.
        TestDb.Yetkiler("104", "114")
        TestDb.Deger("INSERT INTO TBLSTBIRIM (Birim, Birim_Kodu, Aciklama, Sirket_Kodu) VALUES ('KG', 'KGM', '', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLDPSABIT (Depo_Kodu, Depo_Adi, Aciklama, Sirket_Kodu) VALUES ('D2', 'SUBE', '', @p0)", TestDb.SirketKodu)
        Dim b = F.FrmBirimKarti
        b.Show()
        Dim d = F.FrmDepoKarti
        d.Show()
        ' the last row of each list is deleted until the list is empty; the grids keep their layout
        For Each kalan In {1, 0}
            b.DataGridView1.CurrentCell = b.DataGridView1.Item(1, b.DataGridView1.RowCount - 1)
            b.BindingNavigatorDeleteItem.PerformClick()
            Assert.Equal(kalan, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTBIRIM")))
            Assert.Equal(kalan, b.DataGridView1.RowCount)
            ' After each delete and reload, the key column must still be hidden.
            Assert.False(b.DataGridView1.Columns("Primary_Key").Visible)
            d.DataGridView1.CurrentCell = d.DataGridView1.Item("Depo_Kodu", d.DataGridView1.RowCount - 1)
            ' Bilgileri_Getir loads the current row into the card, since BtnSil deletes the
            ' warehouse shown on the card.
            d.Bilgileri_Getir()
            d.BtnSil.PerformClick()
            Assert.Equal(kalan, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDPSABIT")))
            Assert.Equal(kalan, d.DataGridView1.RowCount)
        Next
        b.Close() : d.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Cari_bazda_aylik_satis_raporu()
        Baslat()
        ' Sales invoices as customer|date|net amount. Three belong to C1, and C2's one is there so
        ' the report is seen to filter by customer.
        For Each fatura In {"C1|2026-01-10|100", "C1|2026-01-20|50", "C1|2026-03-05|30", "C2|2026-01-11|999"}
            Dim p = fatura.Split("|"c)
            TestDb.Deger("INSERT INTO TBL_SGFATURA (Cari_Kodu, Cari_Adi, Tarih, Net_Tutar, F, Sirket_Kodu) VALUES (@p0, 'X', @p1, @p2, 0, @p3)", p(0), Date.Parse(p(1), Globalization.CultureInfo.InvariantCulture), CDec(p(2)), TestDb.SirketKodu)
        Next
        Dim r = F.FrmSatisRaporu
        r.Show()
        r.TextBox1.Text = "C1" : r.TextBox2.Text = "ALICI"
        ' Button1 builds the monthly totals for customer C1.
        r.Button1.PerformClick()
        Dim g = r.DataGridToplamlar
        Assert.Equal(2, g.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
        ' Months are shown by their Turkish names. January's total is 100 + 50 = 150.
        Assert.Equal("Ocak", g.Item("Ay", 0).Value)
        Assert.Equal(150D, CDec(g.Item("Toplam", 0).Value))
        Assert.Equal("Mart", g.Item("Ay", 1).Value)
        ' The grand total 150 + 30 = 180 is shown formatted to two decimals. C2's 999 is left out.
        Assert.Equal(FormatNumber(180, 2), r.TxtGenelToplam.Text)
        r.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_karti_yeni_grup_kaydeder_ve_kod_degisikligini_urunlere_tasir()
        Baslat()
        TestDb.Yetkiler("107", "108")
        ' The group card draws new codes from this series. The first one is G1-001.
        TestDb.NoSerisi("STOK GRUP KODU", "G")
        Urun("A1", "SUT", 0)
        Dim g = F.FrmGrupKarti
        g.Show()
        g.ToolStripButton1.PerformClick()
        Assert.Equal("G1-001", g.TextBox1.Text)
        ' The drawn code is overwritten with G2 before saving, so the saved group uses the typed
        ' code.
        g.TextBox1.Text = "G2" : g.TextBox2.Text = "ICECEK"
        g.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal("ICECEK", TestDb.Deger("SELECT Grup_Adi FROM TBLSTGRUP WHERE Grup_Kodu='G2'"))
        ' a new code for the selected group is carried to its products
        Dim satir = g.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Grup_Kodu").Value) = "G1")
        g.DataGridView1.CurrentCell = satir.Cells("Grup_Kodu")
        g.TextBox1.Text = "GIDA1" : g.TextBox2.Text = "GIDA"
        ' Guncelle saves the selected group G1 under the new code GIDA1 and carries the code to
        ' its products.
        g.Guncelle()
        Assert.Equal("GIDA1", TestDb.Deger("SELECT Grup_Kodu FROM TBLSTOK WHERE Stok_Kodu='A1'"))
        ' Exactly one GIDA1 row, so the group was renamed rather than added a second time.
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTGRUP WHERE Grup_Kodu='GIDA1'")))
        g.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Depo_karti_yeni_depo_kaydeder_ve_kod_degisikligini_hareketlere_tasir()
        Baslat()
        ' Rights 112, 113 and 115 allow the warehouse card's new, save and edit actions.
        TestDb.Yetkiler("112", "113", "115")
        TestDb.NoSerisi("DEPO KODU", "D")
        Urun("A1", "SUT", 5)
        Dim d = F.FrmDepoKarti
        d.Show()
        d.BtnYeni.PerformClick()
        d.TextBox2.Text = "SUBE DEPO"
        ' The new warehouse keeps the drawn code D1-001, because only its name was typed.
        d.BtnKaydet.PerformClick()
        Assert.Equal("SUBE DEPO", TestDb.Deger("SELECT Depo_Adi FROM TBLDPSABIT WHERE Depo_Kodu='D1-001'"))
        ' renaming D1 moves its stock movements with it
        Dim satir = d.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Depo_Kodu").Value) = "D1")
        d.DataGridView1.CurrentCell = satir.Cells("Depo_Kodu")
        d.Bilgileri_Getir()
        d.TextBox1.Text = "MRK" : d.TextBox2.Text = "MERKEZ DEPO"
        d.BtnDuzelt.PerformClick()
        ' A1's opening movement of 5 now carries the new code MRK and the new name MERKEZ DEPO.
        Assert.Equal(5.0, CDbl(TestDb.Deger("SELECT SUM(Giris_Miktari) FROM TBLSTHARK WHERE Depo_Kodu='MRK' AND Depo_Adi='MERKEZ DEPO'")))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE Depo_Kodu='D1'")))
        ' F4 on a new, unsaved card moves no movements of the warehouse shown before
        d.BtnYeni.PerformClick()
        ' Guncelle is what F4 calls. On a new, unsaved card it must not rename the movements of
        ' the warehouse shown before, MRK.
        d.Guncelle()
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTHARK WHERE Depo_Kodu='MRK'")))
        d.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Hizmet_listesinden_hizmet_karti_acilir_ve_kaydedilir()
        Baslat()
        ' The service card draws its codes from this series, so its first code is H1-001.
        TestDb.NoSerisi("HIZMET KODU", "H")
        Dim liste = F.FrmHizmetListesi
        liste.Show()
        ' The list's add menu opens the service card, and the card's new button draws the code.
        liste.EkleToolStripMenuItem.PerformClick()
        Dim kart = F.FrmHizmetKarti
        kart.BtnYeni.PerformClick()
        Assert.Equal("H1-001", kart.TxtHizmetKodu.Text)
        kart.TxtHizmetAdi.Text = "NAKLIYE" : kart.TxtKdv.Text = "20" : kart.CBoxBirim.Text = "ADET"
        kart.BtnKaydet.PerformClick()
        Assert.Equal("NAKLIYE", TestDb.Deger("SELECT Hizmet_Adi FROM TBLHZMT WHERE Hizmet_Kodu='H1-001'"))
        ' Yenile reloads the list, so the service saved on the card shows up in it.
        liste.Yenile()
        Assert.Equal("NAKLIYE", liste.DataGridView1.Item("Hizmet_Adi", 0).Value)
        kart.Close() : liste.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Grup_listesi_kullanilan_grubu_silmez_bosu_siler_ve_secileni_stok_listesine_verir()
        ' The group list opened from the product list refuses to delete a group still in use,
        ' deletes an unused one, and sends the chosen group back to the product list.
        Baslat()
        Urun("A1", "SUT", 0)
        TestDb.Deger("INSERT INTO TBLSTGRUP (Grup_Kodu, Grup_Adi, Aciklama, Sirket_Kodu) VALUES ('G2', 'BOS', '', @p0)", TestDb.SirketKodu)
        ' the group list is opened from the product list's group button
        F.FrmStokListesi.Show()
        ' The group button is on TabPage2, so that tab is selected on its tab control before the
        ' button is clicked.
        CType(F.FrmStokListesi.TabPage2.Parent, TabControl).SelectedTab = F.FrmStokListesi.TabPage2
        F.FrmStokListesi.Button5.PerformClick()
        Dim liste = F.FrmGrupListesi
        ' Makes the row whose Grup_Kodu equals the given code the current row, as a user click
        ' would.
        Dim sec = Sub(kod As String) liste.DataGridView1.CurrentCell = liste.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Grup_Kodu").Value) = kod).Cells("Grup_Kodu")
        sec("G1")
        liste.Sil()
        ' G1 is used by A1, so the delete is refused with a message and both groups remain.
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.StartsWith("Silmek Istediginiz Kayit Silinememektedir"))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTGRUP")))
        sec("G2")
        liste.Sil()
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTGRUP WHERE Grup_Kodu='G2'")))
        sec("G1")
        ' Gonder sends the selected G1 to the product list's group search box.
        liste.Gonder()
        Assert.Equal("G1", F.FrmStokListesi.TextBox8.Text)
        ' a search with no hits leaves no current row: the delete ends with its notice
        liste.TextBox2.Text = "YOK"
        liste.Sil()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kayıtlı Olmayan Bir Veriyi Silemezsiniz"))
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLSTGRUP")))
        ' and Enter there sends nothing to the product list that opened it
        liste.Label1.Text = "Stok Listesi"
        liste.Gonder()
        Assert.Equal("G1", F.FrmStokListesi.TextBox8.Text)
        HataYok()
    End Sub

    <Fact>
    Public Sub Depo_listesi_bos_aramada_silmeyi_uyariyla_bitirir_secileni_siler()
        ' On the warehouse list, a delete with no current row ends with a notice, and a delete
        ' with a selected row removes it.
        Baslat()
        Dim liste = F.FrmDepoListesi
        liste.Show()
        ' a search with no hits leaves no current row: the delete ends with its notice
        liste.TextBox2.Text = "YOK"
        liste.ToolStripButton8.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Kayıtlı Olmayan Bir Veriyi Silemezsiniz"))
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDPSABIT")))
        liste.TextBox2.Text = ""
        ' The search is cleared, so D1 is listed again and can be made current for the delete.
        liste.DataGridView1.CurrentCell = liste.DataGridView1.Item(1, 0)
        liste.ToolStripButton8.PerformClick()
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDPSABIT")))
        ' with nothing listed, the list opened from the count screen closes without sending a row
        liste.Label1.Text = "Stok Sayım Islemi"
        liste.Close()
        Assert.False(liste.Visible)
        HataYok()
    End Sub

    <Fact>
    Public Sub Terazi_urunleri_listelenir()
        Baslat()
        ' Two products with numeric barcodes, but only T1 is marked for the scale below.
        Urun("T1", "DOMATES", 0, "20001")
        Urun("T2", "ELMA", 0, "20002")
        ' T1 becomes a scale product with PLU 7, PLU type 1 and Risk 3. T2 keeps Terazi = 0 and is
        ' left out of the list.
        TestDb.Deger("UPDATE TBLSTOK SET Terazi=1, PLU_No=7, PLU_Tipi=1, Risk=3 WHERE Stok_Kodu='T1'")
        Dim t = F.FrmTeraziUrunleri
        t.Show()
        Assert.Equal(1, t.DataGridTeraziUrunleri.RowCount)
        ' PLU type 1 is shown with its number and its label.
        Assert.Equal("(1) Ağırlıklı", t.DataGridTeraziUrunleri.Item("PLU_Tipi", 0).Value)
        ' Sale price 10 with the card's 10 % VAT is shown as 10 × 1.10 = 11.
        Assert.Equal(11D, CDec(t.DataGridTeraziUrunleri.Item("SatisFiyati", 0).Value))
        ' the send ("Ürünleri Gönder") writes the scale's Access file through OleDb, which Mono does not implement: not run here
        t.Close()
        HataYok()
    End Sub

    <Fact>
    Public Sub Kritik_seviye_tett_skt_ve_terazi_raporlari_ana_pencereden_acilir()
        ' Each stock report opened from the main window lists A1 once. The company 02 card with
        ' the same code must not show up.
        Baslat()
        TestDb.Yetkiler("143", "144", "149")
        Urun("A1", "SUT", 2)
        ' A1 has 2 in stock against a minimum of 5, is a scale product, and has a TETT date in the
        ' past, so it belongs in all three reports.
        TestDb.Deger("UPDATE TBLSTOK SET Asgari_Miktar=5, Terazi=1, TETT='2000-01-01'")
        ' another company's card of the same code, below its own level
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Asgari_Miktar, Sirket_Kodu) VALUES ('A1', 'SUT', 5, '02')")
        ' each report from a fresh main window, where no other report has run before it
        For Each r In {({"KritikSvyStok", "KritikSeviyeUrunBilgileri"}), ({"TETTRpr", "TETT_SKT_GecenUrunBilgileri"}), ({"TeraziUrnlr", "UrunBilgileri"})}
            ' The report's design row is inserted just before its own run and removed after it, so
            ' each pass finds exactly one STOK design.
            TestDb.Deger("INSERT INTO TBLDZYN (Dizayn_Adi, Dizayn_Modul, Sirket_Kodu) VALUES (@p0, 'STOK', @p1)", r(0), TestDb.SirketKodu)
            Dim ana As New MDIAna
            ana.Show()
            Try
                ' Picks the menu item that matches the design name of this pass.
                Dim menu = If(r(0) = "KritikSvyStok", ana.KritikSeviyeStokRaporuToolStripMenuItem, If(r(0) = "TETTRpr", ana.TETTSKTGeçenÜrünlerRaporuToolStripMenuItem, ana.TeraziRaporuToolStripMenuItem))
                menu.PerformClick()
                ' The first design in the list is made the focused one, so Button15 previews that
                ' design.
                ana.ListView1.Items(0).Focused = True
                Dim once = Application.OpenForms.Cast(Of Form)().ToList()
                ana.Button15.PerformClick()
                Dim rapor = Application.OpenForms.Cast(Of Form)().First(Function(x) Not once.Contains(x) AndAlso x.Controls.ContainsKey("TxtRapor"))
                Dim metin = rapor.Controls("TxtRapor").Text
                rapor.Close()
                Assert.Contains(r(0) & ".frx", metin)
                ' Only the text after the data section marker is searched. It must hold A1/SUT
                ' exactly once, so company 02's card was not added.
                Assert.Single(System.Text.RegularExpressions.Regex.Matches(metin.Substring(metin.IndexOf("[" & r(1) & "]")), "A1" & vbTab & "SUT"))
            Finally
                ' Closes the main windows whether or not the checks passed, so the next pass and
                ' later tests start without them.
                TestDb.AnaPencereleriKapat()
            End Try
            ' Removes this pass's design row, so the next pass again has a single design to
            ' preview.
            TestDb.Deger("DELETE FROM TBLDZYN")
        Next
        ' Checks for caught handler exceptions once, after all three reports have run.
        HataYok()
    End Sub

End Class
