''' <summary>
''' Other forms: cash vouchers, account vouchers, POS parameters,
''' currencies, invoice layout, document cancel, tax lists, official info, company IBANs, picture
''' viewer, salespeople, cash account codes, parcel-service orders, TIG codes.
''' </summary>
Public Class MiscTests

    ''' <summary>
    ''' Every test reaches its forms through this My.Forms collection, so within a test each F.X
    ''' call returns the same default instance; once a default form is closed and disposed, the next
    ''' access through it builds a new one.
    ''' </summary>
    Private Shared Function F() As CALDEMEX.My.MyProject.MyForms
        Return CALDEMEX.My.MyProject.Forms
    End Function

    ''' <summary>A fresh company with rights, number series, the TL currency, a cash box and two accounts.</summary>
    Private Shared Sub Baslat(ParamArray yetkiler() As String)
        ' voucher windows left open by earlier tests would carry their rows into this one
        For Each acik In Application.OpenForms.Cast(Of Form)().Where(Function(o) TypeOf o Is CALDEMEX.FrmHizliIslemFisi OrElse TypeOf o Is CALDEMEX.FrmKasaFisi OrElse TypeOf o Is CALDEMEX.FrmCariHesapFisi).ToList()
            ' ToList takes a snapshot first, because closing a form removes it from
            ' Application.OpenForms, and enumerating that live collection while it shrinks would
            ' fail.
            acik.Close()
        Next
        TestDb.Ac()
        ' When Baslat is called with no arguments, the ParamArray is an empty array, so those
        ' tests run with none of the numbered rights granted.
        TestDb.Yetkiler(yetkiler)
        ' These are the counters the forms draw numbers from. The salesperson test expects the
        ' first code taken from such a counter to read PN1.00001, and the TIG and package-service
        ' tests add their own counters the same way before they create records.
        TestDb.Sayaclar("CARI FIS NO", "ISLEM NO", "PLASIYER NO")
        ' The TL row gives the vouchers a currency to fall back on; the collection test expects a
        ' new quick-voucher line to arrive with Doviz_Turu already set to TL.
        TestDb.Deger("INSERT INTO TBLDOVKUR (Sembol, Para_Adi, Tur_1, Sirket_Kodu) VALUES ('TL', 'TURK LIRASI', 1, @p0)", TestDb.SirketKodu)
        ' K01 is the only cash box most tests have, so forms that fill in a cash box are expected
        ' to show K01 without the test typing it.
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Sirket_Kodu) VALUES ('K01', 'MERKEZ KASA', @p0)", TestDb.SirketKodu)
        ' Each entry splits on the pipe into code, name and account type. For example, "C001|ALICI
        ' TICARET|Alıcı" becomes p(0)="C001", p(1)="ALICI TICARET" and p(2)="Alıcı", which map
        ' onto the first three parameters of the insert.
        For Each c In {"C001|ALICI TICARET|Alıcı", "C002|SATICI SANAYI|Satıcı"}
            Dim p = c.Split("|"c)
            TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, Kilit, Sirket_Kodu) VALUES (@p0, @p1, @p2, 'Pasif', @p3)", p(0), p(1), p(2), TestDb.SirketKodu)
        Next
    End Sub

    ''' <summary>Runs a form's private event handler as its control would.</summary>
    Private Shared Sub Isle(form As Form, handler As String, ParamArray args() As Object)
        ' GetMethod with NonPublic and Instance finds the form's private handler by name. If no
        ' method has that name, GetMethod returns Nothing and the Invoke call throws a
        ' NullReferenceException. An exception thrown inside the handler reaches the test wrapped
        ' in a TargetInvocationException.
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, args)
    End Sub

    Private Shared Function Sayi(sql As String, ParamArray degerler() As Object) As Decimal
        ' The two-argument If turns a Nothing result into 0, and CDec turns COUNT or SUM results
        ' of any numeric type into Decimal. For example, a COUNT of 2 returns 2D, and a Nothing
        ' from Deger returns 0D.
        Return CDec(If(TestDb.Deger(sql, degerler), 0))
    End Function

    ''' <summary>
    ''' Opens a new voucher of the type from the voucher list and adds a line for each "code|name|amount", the amount
    ''' in the named column and 0 in the other amount columns.
    ''' </summary>
    Private Shared Function Cari_fisi_ekle(tur As String, alan As String, ParamArray satirlar() As String) As CALDEMEX.FrmCariHesapFisi
        ' The voucher list has to be shown and its type chosen before Ekle, because the new
        ' voucher takes its type from the list's ComboBox1 text at the moment of the click.
        Dim liste = F.FrmCariHesapFisleri
        liste.Show()
        liste.ComboBox1.Text = tur
        liste.EkleToolStripMenuItem.PerformClick()
        ' This helper relies on Ekle opening the default FrmCariHesapFisi instance: the rows are
        ' added to that instance's grid, and the same instance is returned.
        Dim g = F.FrmCariHesapFisi.DataGridView3
        For Each c In satirlar
            Dim p = c.Split("|"c)
            Dim r = g.Rows.Add()
            g.Item("Cari_Kodu", r).Value = p(0)
            g.Item("Cari_Adi", r).Value = p(1)
            ' Zeroing every amount column first means no amount cell is left empty. The named
            ' column then overrides its own zero. For example, "C001|ALICI TICARET|300" with
            ' alan="Alacak" leaves Alacak=300 and the other five columns at 0.
            For Each k In {"Borc", "Alacak", "Dovizli_Borc", "Dovizli_Alacak", "Tutar", "Kdv_Tutari"}
                g.Item(k, r).Value = 0
            Next
            ' CDec parses the amount text with the current culture; every caller passes whole
            ' numbers, so no decimal separator is involved.
            g.Item(alan, r).Value = CDec(p(2))
        Next
        Return F.FrmCariHesapFisi
    End Function

    ''' <summary>Opens the voucher list's first voucher again, as Incele does.</summary>
    Private Shared Sub Ilk_fisi_ac()
        Dim liste = F.FrmCariHesapFisleri
        ' Yenile reloads the list so that the voucher just saved is row 0. An empty list would
        ' make the Item call on the next line throw, so callers must have saved a voucher first.
        liste.Yenile()
        liste.DataGridView1.CurrentCell = liste.DataGridView1.Item("Fis_No", 0)
        liste.InceleToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Kasa_islemlerinden_gelir_fisi_kaydedilir_ve_silinir()
        ' This test covers a cash income voucher from save through delete: first without the
        ' delete right, then with it.
        Baslat("529")
        Dim islemler = F.FrmKasaIslemleri
        islemler.Show()
        ' The Gelir menu item opens the default FrmKasaFisi with the source cash box already
        ' filled; the assertion that follows checks that it is K01.
        islemler.GelirEkleToolStripMenuItem.PerformClick()
        Dim fis = F.FrmKasaFisi
        Assert.True(fis.Visible)
        Assert.Equal("K01", fis.txtkaynakkasakodu.Text)
        fis.txttutar.Text = "250"
        fis.txtaciklama.Text = "KIRA GELIRI"
        fis.BtnKaydet.PerformClick()
        ' Here the transaction number is read after the Kaydet click, and the same number is then
        ' used to find the saved row.
        Dim no = fis.txtIslemNo.Text
        ' Every query in this class filters on F=0. A row is counted only while that column is 0,
        ' which is how the tests check whether a record is still in effect after a delete or
        ' cancel.
        Assert.Equal(250D, Sayi("SELECT Borc FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K01' AND Islem_Turu='Gelir' AND F=0", no))

        islemler.Yenile()
        ' Yenile must run before the row is selected; a count of 1 shows that the grid holds
        ' exactly the income row just saved.
        Assert.Equal(1, islemler.DataGridKasaIslemler.RowCount)
        islemler.DataGridKasaIslemler.CurrentCell = islemler.DataGridKasaIslemler.Item("Islem_No", 0)
        ' without the delete right (531) the record stays
        islemler.SilToolStripMenuItem.PerformClick()
        ' TestOrtam.Mesajlar holds the texts of the messages the forms showed, and the check only
        ' needs one of them to contain the refusal text.
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Yetkiniz Yoktur"))
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0", no))
        ' The same Sil click is repeated once right 531 has been granted, so the only difference
        ' between the two attempts is the right.
        TestDb.Yetkiler("531")
        islemler.SilToolStripMenuItem.PerformClick()
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0", no))
    End Sub

    <Fact>
    Public Sub Kasa_islemlerinden_cari_tahsilat_hizli_islem_fisiyle_kaydedilir()
        Baslat("508")
        Dim islemler = F.FrmKasaIslemleri
        islemler.Show()
        ' A single Kaydet on the quick voucher is expected to write three tables: the voucher row
        ' in TBLNAKIT, the account movement in TBLCARIHAR and the cash movement in TBLKASAISL, all
        ' under one transaction number.
        islemler.CariHesapTahsilarıToolStripMenuItem.PerformClick()
        Dim fis = F.FrmHizliIslemFisi
        Dim g = fis.DataGridListe
        ' The menu item opens the voucher with its first line already set to the collection type
        ' and TL. These checks compare as objects, so the cells must hold these exact strings.
        Assert.Equal("NAKIT TAHSILAT", g.Item("Fis_Turu", 0).Value)
        Assert.Equal("TL", g.Item("Doviz_Turu", 0).Value)
        g.Item("Cari_Kodu", 0).Value = "C001"
        g.Item("Cari_Adi", 0).Value = "ALICI TICARET"
        g.Item("Tutar", 0).Value = 400
        ' Unlike the income test, this one reads the transaction number before saving and expects
        ' the save to keep it.
        Dim no = fis.TxtIslemNo.Text
        fis.BtnKaydet.PerformClick()
        Assert.Equal(400D, Sayi("SELECT Alacak FROM TBLNAKIT WHERE IslemNo=@p0 AND Cari_Kodu='C001' AND F=0", no))
        Assert.Equal(400D, Sayi("SELECT Alacak_Bakiye FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='C001' AND F=0", no))
        ' The collection is on the Alacak side for the account and on the Borc side for the cash
        ' box: 400 appears on each side.
        Assert.Equal(400D, Sayi("SELECT Borc FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K01' AND F=0", no))
    End Sub

    <Fact>
    Public Sub Cari_fis_listesinden_nakit_tahsilat_kasaya_islenir_ve_listeden_silinir()
        Baslat("213", "214", "215")
        ' This cash account is the one the voucher's ComboBox1 is set to below; the test later
        ' expects the same account to come back when the voucher is reopened.
        TestDb.Deger("INSERT INTO TBLKSHESAP (HesapKodu, HesapAdi, AnaHesap, SirketKodu) VALUES ('100.01', 'MERKEZ HESAP', '0', @p0)", TestDb.SirketKodu)
        ' two lines: each reaches the cash register
        Dim fis = Cari_fisi_ekle("NAKIT TAHSILAT", "Alacak", "C001|ALICI TICARET|300", "C002|SATICI SANAYI|200")
        Dim liste = F.FrmCariHesapFisleri
        Assert.Equal("K01", fis.TextBox12.Text)
        fis.ComboBox1.SelectedValue = "100.01"
        Dim fisNo = fis.TxtFisNo.Text
        Dim no = fis.txtIslemNo.Text
        ' Button1 is the voucher's save button in these tests.
        fis.Button1.PerformClick()
        Assert.Equal(300D, Sayi("SELECT Alacak FROM TBLNAKIT WHERE IslemNo=@p0 AND Fis_No=@p1 AND Cari_Kodu='C001' AND F=0", no, fisNo))
        Assert.Equal(300D, Sayi("SELECT Alacak_Bakiye FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='C001' AND F=0", no))
        ' The SUM adds the cash rows of both lines, 300 + 200 = 500, all booked to K01.
        Assert.Equal(500D, Sayi("SELECT SUM(Borc) FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K01' AND F=0", no))

        ' the voucher opened again and saved with No to the continue question stays as it was
        Ilk_fisi_ac()
        ' Enter in its voucher number box loads it once, as the list does
        Dim eklenen = 0
        ' The lambda closes over eklenen and counts every row the grid adds. The handler stays
        ' attached to the default voucher instance for as long as that instance lives.
        AddHandler F.FrmCariHesapFisi.DataGridView3.RowsAdded, Sub() eklenen += 1
        F.FrmCariHesapFisi.Bul_Goster()
        ' The count from Bul_Goster is kept as the reference, and the counter is reset so that the
        ' Enter key can be counted on its own.
        Dim birKez = eklenen : eklenen = 0
        ' Control.OnKeyDown is protected, so it is called through reflection on the number box;
        ' this raises the box's KeyDown as a real Enter key would. Equal counts show the voucher
        ' was loaded once, not twice.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.FrmCariHesapFisi.TxtFisNo, {New KeyEventArgs(Keys.Enter)})
        Assert.True(birKez > 0)
        Assert.Equal(birKez, eklenen)
        ' the account the cash row was booked to comes back with it
        Assert.Equal("100.01", F.FrmCariHesapFisi.ComboBox1.SelectedValue)
        ' TestOrtam.Cevaplar queues the answers that message boxes return. The No here answers the
        ' continue question that the reopened voucher asks on save.
        TestOrtam.Cevaplar.Enqueue(DialogResult.No)
        F.FrmCariHesapFisi.Button1.PerformClick()
        ' Still two rows after saving again: the rows were replaced, not added a second time.
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))

        ' deleting the voucher from the list takes its cash row with it
        liste.Yenile()
        liste.DataGridView1.CurrentCell = liste.DataGridView1.Item("Fis_No", 0)
        ' A single delete from the list is expected to clear the voucher's rows in all three
        ' tables, as the three checks that follow confirm.
        liste.SilToolStripMenuItem.PerformClick()
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", no))
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0", no))
    End Sub

    <Fact>
    Public Sub Cari_fis_borc_dekontu_acildigi_numarayla_kaydedilir_ve_duzeltilince_numarasini_korur()
        Baslat("213", "214", "215")
        ' A one-line debit note for C002, with 150 in the Borc column.
        Dim fis = Cari_fisi_ekle("BORC DEKONTU", "Borc", "C002|SATICI SANAYI|150")
        Dim fisNo = fis.TxtFisNo.Text
        Dim no = fis.txtIslemNo.Text
        fis.Button1.PerformClick()
        ' The voucher number shown when the voucher was opened must be the one stored, so the save
        ' does not draw a new number.
        Assert.Equal(fisNo, TestDb.Deger("SELECT Fis_No FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))

        ' opened again and saved, it keeps its number
        Ilk_fisi_ac()
        F.FrmCariHesapFisi.Button1.PerformClick()
        ' After the reopen and save, both the voucher row and the account movement must still
        ' carry the original number.
        Assert.Equal(fisNo, TestDb.Deger("SELECT Fis_No FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))
        Assert.Equal(fisNo, TestDb.Deger("SELECT Fis_No FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", no))
    End Sub

    <Fact>
    Public Sub Cari_fis_duzeltilirken_bir_satir_kaydedilemezse_eski_fis_yerinde_kalir()
        Baslat("213", "214", "215")
        ' Two debit lines, 100 + 40 = 140, both at rate 18, so the later checks can tell old rows
        ' from new ones by their rate and total.
        Dim fis = Cari_fisi_ekle("KUR FARKI FISI", "Borc", "C001|ALICI TICARET|100", "C002|SATICI SANAYI|40")
        For r = 0 To 1
            fis.DataGridView3.Item("Kdv_Orani", r).Value = 18
        Next
        Dim no = fis.txtIslemNo.Text
        fis.Button1.PerformClick()
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))

        ' opened again, a rate typed as "%20" on its second line stops the save: the voucher stays as it was
        Ilk_fisi_ac()
        fis = F.FrmCariHesapFisi
        ' "%20" is text that does not convert to a number, so saving this line fails partway
        ' through the voucher.
        fis.DataGridView3.Item("Kdv_Orani", 1).Value = "%20"
        ' ThrowsAny accepts an exception of any type, including derived ones, so the check does
        ' not depend on which conversion fails.
        Assert.ThrowsAny(Of Exception)(Sub() fis.Button1.PerformClick())
        ' Both old rows are still present at rate 18 with their 140 total. The failed save
        ' therefore did not leave the voucher with its old rows removed and no new ones written.
        Assert.Equal(140D, Sayi("SELECT SUM(Borc) FROM TBLNAKIT WHERE IslemNo=@p0 AND Kdv_Oranı=18 AND F=0", no))
        Assert.Equal(140D, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", no))
        ' and, loaded again, saves once the rate is typed right
        fis.Bul_Goster()
        Assert.Equal("18", CStr(fis.DataGridView3.Item("Kdv_Orani", 1).Value))
        fis.DataGridView3.Item("Kdv_Orani", 1).Value = "20"
        fis.Button1.PerformClick()
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo=@p0 AND F=0", no))
        ' Exactly one row now has rate 20; the first line keeps 18. The amounts were not changed,
        ' so the balance total stays at 140.
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo=@p0 AND Kdv_Oranı=20 AND F=0", no))
        Assert.Equal(140D, Sayi("SELECT SUM(Borc_Bakiye) FROM TBLCARIHAR WHERE IslemNo=@p0 AND F=0", no))
    End Sub

    ''' <summary>
    ''' The account list that comes up with a new voucher (its grid's CellEnter) writes the pick on the voucher's
    ''' first row, by Enter and, as Mono runs it, by a double-click, though Mono's grid has then no current cell.
    ''' </summary>
    <Fact>
    Public Sub Yeni_cari_fisle_acilan_listeden_secilen_hesap_ilk_satira_yazilir_ve_kaydedilir()
        ' This test goes through the main window, the account list and the voucher list, so that
        ' the account picker appears exactly as it does for the user.
        Baslat("206", "213", "214")
        Dim ana = AnaPencere()
        Try
            ana.CariHesaplarToolStripMenuItem.PerformClick()
            F.FrmCariHesaplar.BtnFisler.PerformClick()
            Dim liste = F.FrmCariHesapFisleri
            ' Each entry is voucher type | account to pick | amount column | balance column that
            ' should receive the amount.
            For Each tur In {"BORC DEKONTU|C002|Borc|Borc_Bakiye", "NAKIT TAHSILAT|C001|Alacak|Alacak_Bakiye"}
                Dim p = tur.Split("|"c)
                liste.ComboBox1.Text = p(0)
                liste.EkleToolStripMenuItem.PerformClick()
                Dim fis = F.FrmCariHesapFisi
                ' Ekle on a new voucher is expected to bring up the account list on its own.
                Assert.True(F.FrmCariListe.Visible)
                If p(1) = "C002" Then
                    Dim kutu = F.FrmCariListe.TextBox1
                    kutu.Text = "SATICI"
                    ' This sends a window message carrying Keys.Enter directly into the filter
                    ' box's WndProc, so the box's own key handling runs without the box needing
                    ' real keyboard focus. The "SATICI" filter leaves C002 as the row to pick.
                    GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(kutu, {Message.Create(kutu.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)})
                Else
                    ' The collection voucher takes the other route: a double-click on the C001 row
                    ' of the list's grid.
                    PickListTests.CiftTikla(F.FrmCariListe.DataGridView1, "Cari_Kod", p(1))
                End If
                Dim g = fis.DataGridView3
                Assert.Equal(p(1), g.Item("Cari_Kodu", 0).Value)
                g.Item(p(2), 0).Value = 300
                Dim no = fis.txtIslemNo.Text
                fis.Button1.PerformClick()
                ' Only the column name is concatenated into the SQL, and it comes from the fixed
                ' entries above; the values are passed as parameters.
                Assert.Equal(300D, Sayi("SELECT " & p(3) & " FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod=@p1 AND F=0", no, p(1)))
            Next
        Finally
            ' The Finally block closes the main window even when an assertion fails, so the next
            ' test does not find it still open.
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    ''' <summary>
    ''' An amount typed into a new NAKIT ODEME voucher and Kaydet clicked at once, with no Enter, is saved: focus
    ''' leaving the grid ends the edit and formats the row as leaving its cell does.
    ''' </summary>
    <Fact>
    Public Sub Nakit_odeme_fisinde_yazilan_tutar_enter_basilmadan_kaydedilir()
        Baslat("206", "213", "214")
        Dim ana = AnaPencere()
        Try
            ana.CariHesaplarToolStripMenuItem.PerformClick()
            F.FrmCariHesaplar.BtnFisler.PerformClick()
            F.FrmCariHesapFisleri.ComboBox1.Text = "NAKIT ODEME"
            F.FrmCariHesapFisleri.EkleToolStripMenuItem.PerformClick()
            Dim fis = F.FrmCariHesapFisi
            ' The account is picked by double-click first, so row 0 has an account before the
            ' amount is typed.
            PickListTests.CiftTikla(F.FrmCariListe.DataGridView1, "Cari_Kod", "C002")
            Dim g = fis.DataGridView3
            g.Focus()
            g.CurrentCell = g.Item("Borc", 0)
            g.BeginEdit(True)
            ' The amount is typed with a comma, and the assertions below expect it stored as
            ' 75.25. EndEdit is never called; the only thing that ends the edit is the focus move
            ' on the next line.
            g.EditingControl.Text = "75,25"
            ' Moving focus to the save button before clicking it is what commits the edit and
            ' formats the row.
            fis.Button1.Focus()
            Dim no = fis.txtIslemNo.Text
            fis.Button1.PerformClick()
            Assert.Equal(75.25D, Sayi("SELECT Borc FROM TBLNAKIT WHERE IslemNo=@p0 AND Cari_Kodu='C002' AND F=0", no))
            Assert.Equal(75.25D, Sayi("SELECT Borc_Bakiye FROM TBLCARIHAR WHERE IslemNo=@p0 AND Cari_Kod='C002' AND F=0", no))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Satis_ekrani_parametreleri_eklenir_duzeltilir_silinir()
        ' No rights are granted, and the parameters form is used directly without the main window.
        Baslat()
        Dim p = F.Satis_Ekrani_Parametreler
        p.Show()
        p.BtnYeni.PerformClick()
        p.TxtCariKod.Text = "C001" : p.TxtCariadi.Text = "ALICI TICARET"
        p.TxtNKasaKodu.Text = "K01" : p.TxtNKasaAdi.Text = "MERKEZ KASA"
        p.TxtDepoKodu.Text = "D01" : p.TxtDepoAdi.Text = "ANA DEPO"
        ' CBoxParity holds Parity enum values, so SelectedItem is set to the enum value itself,
        ' not to its text.
        p.CBoxPort.Text = "/dev/ttyS0" : p.TxtDatabits.Text = "8" : p.TxtStopbits.Text = "1"
        p.CBoxParity.SelectedItem = IO.Ports.Parity.Odd
        p.CheckTerazi.Checked = False
        p.BtnKaydet.PerformClick()
        ' The row is looked up by account code, which shows that the cash box typed on the form is
        ' stored against that account.
        Assert.Equal("K01", TestDb.Deger("SELECT Nakit_Kasa_Kodu FROM TBL_HSSABIT WHERE Cari_Kod='C001' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
        Assert.Equal(1, p.DataGridView1.RowCount)

        ' the row comes back into the fields, its parity as the list index
        p.DataGridView1.CurrentCell = p.DataGridView1.Item("Cari_Kod", 0)
        ' bilgilerigetir loads the selected grid row back into the fields. It must run before the
        ' update below, which works on the loaded row.
        p.bilgilerigetir()
        Assert.Equal(IO.Ports.Parity.Odd, p.CBoxParity.SelectedItem)
        Assert.False(p.CheckTerazi.Checked)
        p.CBoxParity.SelectedItem = IO.Ports.Parity.Even
        p.TxtDepoKodu.Text = "D02"
        p.BtnDuzelt.PerformClick()
        Assert.Equal("D02", TestDb.Deger("SELECT Depo_Kodu FROM TBL_HSSABIT WHERE Sirket_Kodu=@p0", TestDb.SirketKodu))
        ' the POS screen reads the port settings back as numbers
        Dim tamam As Boolean
        ' tamam is passed ByRef. The check then reads the module-level fields that this call
        ' fills, comparing parity with the enum's integer value.
        CALDEMEX.Module1.TeraziPortBilgileriGetir(tamam)
        Assert.Equal(CInt(IO.Ports.Parity.Even), CALDEMEX.Module1.parity)
        Assert.Equal(8, CALDEMEX.Module1.databits)

        p.DataGridView1.CurrentCell = p.DataGridView1.Item("Cari_Kod", 0)
        p.BtnSil.PerformClick()
        ' Assert.Null shows that Deger returns Nothing when the query finds no row, so no
        ' parameter row is left for the company.
        Assert.Null(TestDb.Deger("SELECT Primary_Key FROM TBL_HSSABIT WHERE Sirket_Kodu=@p0", TestDb.SirketKodu))

        ' the update goes to the row whose fields were loaded, though the selection moved on since
        For Each kod In {"C001", "C002"}
            p.BtnYeni.PerformClick()
            p.TxtCariKod.Text = kod
            p.BtnKaydet.PerformClick()
        Next
        ' Both codes are read from the grid rather than assumed, because the test does not fix the
        ' order in which the two rows are listed.
        Dim yuklenen = CStr(p.DataGridView1.Item("Cari_Kod", 0).Value), secilen = CStr(p.DataGridView1.Item("Cari_Kod", 1).Value)
        p.DataGridView1.CurrentCell = p.DataGridView1.Item("Cari_Kod", 0)
        p.bilgilerigetir()
        ' The selection moves to the other row after loading, yet the update below must still go
        ' to the row that was loaded.
        p.DataGridView1.CurrentCell = p.DataGridView1.Item("Cari_Kod", 1)
        p.TxtDepoKodu.Text = "D03"
        p.BtnDuzelt.PerformClick()
        Assert.Equal("D03", TestDb.Deger("SELECT Depo_Kodu FROM TBL_HSSABIT WHERE Cari_Kod=@p0", yuklenen))
        ' The row that was only selected keeps an empty depot code, showing that the update did
        ' not touch it.
        Assert.Equal("", TestDb.Deger("SELECT Depo_Kodu FROM TBL_HSSABIT WHERE Cari_Kod=@p0", secilen))
    End Sub

    <Fact>
    Public Sub Doviz_tanimlari_eklenir_duzeltilir_silinir()
        Baslat()
        Dim d = F.FrmDovizTanimlama
        d.Show()
        d.TextBox1.Text = "USD" : d.TextBox2.Text = "DOLAR"
        ' Each AddNew click after the boxes are filled leaves one currency stored; after two
        ' clicks the count check expects exactly two rows for the company.
        d.BindingNavigatorAddNewItem.PerformClick()
        d.TextBox1.Text = "EUR" : d.TextBox2.Text = "AVRO"
        d.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM TBLDOV WHERE Sirket_Kodu=@p0", TestDb.SirketKodu))
        ' MoveLast brings the EUR record into the bound boxes; it is then renamed and saved with
        ' ToolStripButton1.
        d.BindingNavigatorMoveLastItem.PerformClick()
        Assert.Equal("EUR", d.TextBox1.Text)
        d.TextBox2.Text = "EURO"
        d.ToolStripButton1.PerformClick()
        Assert.Equal("EURO", TestDb.Deger("SELECT Para_Adi FROM TBLDOV WHERE Sembol='EUR' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
        ' USD keeps its name, so the save changed only the current record.
        Assert.Equal("DOLAR", TestDb.Deger("SELECT Para_Adi FROM TBLDOV WHERE Sembol='USD' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
        d.DataGridView1.CurrentCell = d.DataGridView1.Item("Sembol", 0)
        d.BindingNavigatorDeleteItem.PerformClick()
        ' After deleting row 0 (USD), the boxes are expected to move on to EUR. This query has no
        ' company filter, so it checks that no USD row is left at all.
        Assert.Null(TestDb.Deger("SELECT Sembol FROM TBLDOV WHERE Sembol='USD'"))
        Assert.Equal("EUR", d.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Fatura_dizayni_ve_sabit_degerleri_kaydedilir()
        Baslat()
        ' the rows a new company gets from the setup program
        TestDb.Deger("INSERT INTO TBLDZYNTXT (Dizayn_Turu, Alan_Adi, X, Y, Sirket_Kodu) VALUES ('FATURA', 'Cari Adı', 10, 20, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLDZYNTXTSABIT (Dizayn_Turu, Deger_Adi, Degeri, String_Deger, Artis_Orani, Sirket_Kodu) VALUES ('FATURA', 'Ust Font Boyut', '10', '', 0, @p0)", TestDb.SirketKodu)
        Dim d = F.FrmFaturaDizayn
        d.Show()
        ' The design form opens on FATURA, the type of the rows inserted above.
        Assert.Equal("FATURA", d.ComboBox1.Text)
        d.DataGridView1.Item("X", 0).Value = 55
        d.Button1.PerformClick()
        ' Grid row 0 is the single FATURA row, so its new X of 55 must reach that row in the
        ' database.
        Assert.Equal(55, CInt(TestDb.Deger("SELECT X FROM TBLDZYNTXT WHERE Alan_Adi='Cari Adı' AND Dizayn_Turu='FATURA' AND Sirket_Kodu=@p0", TestDb.SirketKodu)))
        ' the preview's page prints when a font size is not stored: FATURA has no 'Alt Font Boyut', IRSALIYE no sizes at all
        For Each tur In {"FATURA", "IRSALIYE"}
            d.ComboBox1.Text = tur
            ' The bitmap is a page-sized canvas to draw on. Using disposes the Graphics and the
            ' bitmap in reverse order of creation when the block ends.
            Using resim As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(resim)
                Dim alan As New Drawing.Rectangle(0, 0, 850, 1100)
                ' This calls the page handler directly, with the same rectangle as margin and page
                ' bounds and no page settings, so no printer is needed. The test passes as long as
                ' the handler does not throw for either design type.
                Isle(d, "PrintDocument1_PrintPage", d.PrintDocument1, New Drawing.Printing.PrintPageEventArgs(g, alan, alan, Nothing))
            End Using
        Next

        Dim s = F.FrmFaturaDizaynSabit
        s.Show()
        ' The grid shows the single constant inserted above.
        Assert.Equal(1, s.DataGridView1.RowCount)
        s.DataGridView1.Item("Degeri", 0).Value = "12"
        s.Button1.PerformClick()
        Assert.Equal("12", TestDb.Deger("SELECT Degeri FROM TBLDZYNTXTSABIT WHERE Deger_Adi='Ust Font Boyut' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
    End Sub

    <Fact>
    Public Sub Tirnakli_sirket_kodunun_fatura_dizayni_yazdirilir()
        Baslat()
        ' The login form's branch box is set to a code that contains an apostrophe, and the
        ' constants below are stored under that same code.
        F.FrmGiris.txtsubekodu.Text = "A'1"
        For Each d In {"Ust", "Alt"}
            ' Inside the SQL literal, 'A''1' is the escaped form of A'1, so the rows carry exactly
            ' the code typed into the login box.
            TestDb.Deger("INSERT INTO TBLDZYNTXTSABIT (Dizayn_Turu, Deger_Adi, Degeri, String_Deger, Sirket_Kodu) VALUES ('FATURA', @p0, '10', '', 'A''1')", d & " Font Boyut")
        Next
        Dim dizayn = F.FrmFaturaDizayn
        dizayn.Show()
        ' the page as the preview prints it
        Using resim As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(resim)
            Dim alan As New Drawing.Rectangle(0, 0, 850, 1100)
            Isle(dizayn, "PrintDocument1_PrintPage", dizayn.PrintDocument1, New Drawing.Printing.PrintPageEventArgs(g, alan, alan, Nothing))
        End Using
        ' Closing the form here means the next test that uses the design form gets a new instance.
        dizayn.Close()
    End Sub

    ''' <summary>The main window as the login leaves it (the rights are already in FrmGiris).</summary>
    Private Shared Function AnaPencere() As CALDEMEX.MDIAna
        ' Show has to come before the default instance is returned, so the menu items the tests
        ' click belong to a window that is actually shown.
        F.MDIAna.Show()
        Return F.MDIAna
    End Function

    <Fact>
    Public Sub Iptal_satis_faturasini_kasasiyla_ve_hizli_satis_fisini_iptal_eder()
        Baslat("318", "840")
        ' Invoice type '02' is expected to show in the cancel grid as "SATIS FATURASI".
        TestDb.Deger("INSERT INTO TBL_SGFATURA (Fatura_Turu, Fatura_No, IslemNo, Tarih, F, Sirket_Kodu) VALUES ('02', 'SF-1', 'I-9', GETDATE(), 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBL_SDFATURA (Fatura_No, IslemNo, Stok_Kodu, F, Sirket_Kodu) VALUES ('SF-1', 'I-9', 'S1', 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, IslemNo, Borc_Bakiye, F, Sirket_Kodu) VALUES ('C001', 'I-9', 100, 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLKASAISL (Islem_No, Kasa_Kodu, Borc, F, Sirket_Kodu) VALUES ('I-9', 'K01', 100, 0, @p0)", TestDb.SirketKodu)
        ' A second transaction, I-10, is set up as a quick-sale receipt with its own cash row; it
        ' is cancelled later from a different menu.
        TestDb.Deger("INSERT INTO TBL_HSGFIS (Fis_No, IslemNo, Net_Tutar, Tarih, F, Sirket_Kodu) VALUES ('HS-1', 'I-10', 50, GETDATE(), 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLKASAISL (Islem_No, Kasa_Kodu, Borc, F, Sirket_Kodu) VALUES ('I-10', 'K01', 50, 0, @p0)", TestDb.SirketKodu)
        Dim ana = AnaPencere()
        Try
            ana.FaturaIrsaliyeIptalToolStripMenuItem.PerformClick()
            Dim iptal = F.FrmIptal
            Assert.True(iptal.Visible AndAlso iptal.RadioFatura.Checked)
            iptal.TxtNo.Text = "SF-1"
            iptal.BtnGoster.PerformClick()
            Assert.Equal("SATIS FATURASI", iptal.DataGridView1.Item("Fatura_Turu", 0).Value)
            TestOrtam.Basla()
            iptal.BtnIptalEt.PerformClick()
            ' These three tables name the transaction column IslemNo, while the cash table calls
            ' it Islem_No, which is why the cash table is checked separately.
            For Each t In {"TBL_SGFATURA", "TBL_SDFATURA", "TBLCARIHAR"}
                Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM " & t & " WHERE IslemNo='I-9' AND F=0"))
            Next
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No='I-9' AND F=0"))
            iptal.Close()

            ana.MenuItemSatisFisiIptal.PerformClick()
            iptal = F.FrmIptal
            ' The sales-receipt menu opens the cancel form on the quick-sale option with the
            ' invoice option disabled.
            Assert.True(iptal.RadioHizliSatisFisi.Checked AndAlso Not iptal.RadioFatura.Enabled)
            iptal.TxtNo.Text = "HS-1"
            iptal.BtnGoster.PerformClick()
            iptal.BtnIptalEt.PerformClick()
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBL_HSGFIS WHERE IslemNo='I-10' AND F=0"))
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No='I-10' AND F=0"))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Satis_faturasina_vergi_tevkifat_muafiyet_resmi_bilgi_ve_iban_secilir()
        Baslat()
        TestDb.Deger("INSERT INTO TBLVERGILER (Vergi_Kodu, Vergi_Aciklamasi, Vergi_Orani, Istisna_Zorunlulugu) VALUES ('0015', 'KDV', 18, 0)")
        TestDb.Deger("INSERT INTO TBLVERGILER (Vergi_Kodu, Vergi_Aciklamasi, Vergi_Orani, Istisna_Zorunlulugu) VALUES ('9015', 'KDV TEVKIFAT', 0, 1)")
        TestDb.Deger("INSERT INTO TBLTVKFT (Kod, Aciklama, Oran) VALUES ('602', 'ETUT PROJE', 90)")
        TestDb.Deger("INSERT INTO TBLMUAFIYET (Kod, Aciklama, Tur) VALUES ('301', 'MAL IHRACATI', 'KDV')")
        TestDb.Deger("INSERT INTO TBLRSMBLG (Resmi_Bilgi_Kodu, Resmi_Bilgi_Degeri, Sirket_Kodu) VALUES ('MERSISNO', '0123456789', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSRKTBNK (Iban, Banka_Adi, Sube_Adi, Para_Birimi, Sirket_Kodu) VALUES ('TR000000000000000000000001', 'ZIRAAT', 'MERKEZ', 'TL', @p0)", TestDb.SirketKodu)
        ' The invoice form gets an Ayarlar folder under the startup path. CreateDirectory does
        ' nothing if the folder already exists.
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "Ayarlar"))
        Dim fatura = F.FrmSatisFaturasi
        fatura.Show()
        Dim g = fatura.DataGridKalemler
        Dim r = g.Rows.Add()
        g.Item("Stok_Kodu", r).Value = "S1" : g.Item("Stok_Adi", r).Value = "KALEM" : g.Item("Tur", r).Value = "Malzeme"
        ' a double click on an empty tax code cell opens the tax list for this invoice
        g.CurrentCell = g.Item("Vergi_Kodu", r)
        ' The double-click handler is called directly with the tax code cell's column and row, as
        ' the grid would pass them.
        Isle(fatura, "DataGridkalemler_CellDoubleClick", g, New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, r))
        Dim vergi = F.FrmVergiListesi
        Assert.True(vergi.Visible)
        ' TextBox1 shows which invoice type opened the tax list.
        Assert.Equal("Satıs Faturası", vergi.TextBox1.Text)
        ' Row 1 is the second tax inserted, code 9015, as the assertion that follows confirms.
        vergi.DataGridView1.CurrentCell = vergi.DataGridView1.Item("Vergi_Kodu", 1)
        vergi.Gonder()
        Assert.Equal("9015", g.Item("Vergi_Kodu", r).Value)
        ' code 9015 asks for the withholding reason
        Dim tevkifat = F.FrmKdvTevkifatListesi
        Assert.True(tevkifat.Visible)
        tevkifat.DataGridView1.CurrentCell = tevkifat.DataGridView1.Item("Kod", 0)
        tevkifat.Gonder()
        Assert.Equal("602", g.Item("ReasonCode", r).Value)
        ' The withholding row's rate of 90 lands in the line's tax rate cell; CSng makes the
        ' comparison independent of the cell's numeric type.
        Assert.Equal(90.0F, CSng(g.Item("Vergi_Orani", r).Value))

        ' Button6 opens the exemption list. The code picked from it goes into TextBox8 rather than
        ' into a grid line.
        fatura.Button6.PerformClick()
        TestOrtam.Bekle(100)
        Dim muafiyet = F.FrmMuafiyetler
        muafiyet.DataGridView1.CurrentCell = muafiyet.DataGridView1.Item("Kod", 0)
        muafiyet.Gonder()
        Assert.Equal("301", fatura.TextBox8.Text)

        ' AddNew on the invoice's navigator brings up the official-info list, and the pick fills
        ' row 0 of the official-info grid with its code and value.
        fatura.BindingNavigatorAddNewItem.PerformClick()
        Dim resmi = F.FrmResmiBilgiler
        resmi.DataGridView1.CurrentCell = resmi.DataGridView1.Item("Resmi_Bilgi_Kodu", 0)
        resmi.gonder()
        Assert.Equal("MERSISNO", fatura.DataGridResmiBilgiler.Item("Ad", 0).Value)
        Assert.Equal("0123456789", fatura.DataGridResmiBilgiler.Item("Degeri", 0).Value)

        ' the button sits on a tab page that is not shown
        Isle(fatura, "BtnIbanBilgileri_Click", fatura.BtnIbanBilgileri, EventArgs.Empty)
        ' The IBAN list's double-click handler is also called directly; the pick fills the
        ' invoice's IBAN, bank and currency boxes together.
        Dim iban = F.FrmSirketIbanListesi
        iban.DataGridIban.CurrentCell = iban.DataGridIban.Item("Iban", 0)
        Isle(iban, "DataGridIban_CellDoubleClick", iban.DataGridIban, New DataGridViewCellEventArgs(0, 0))
        Assert.Equal("TR000000000000000000000001", fatura.txtIban.Text)
        Assert.Equal("ZIRAAT", fatura.txtBankaAdi.Text)
        Assert.Equal("TL", fatura.txtParaBirimi.Text)
    End Sub

    <Fact>
    Public Sub Plasiyer_karti_eklenir_adi_degisince_belgelere_yayilir_ve_silinir()
        Baslat()
        Dim ana = AnaPencere()
        Try
            ana.PlasiyerKartiToolStripMenuItem.PerformClick()
            Dim k = F.FrmPlasiyerKarti
            TestOrtam.Bekle(100)
            k.BtnYeni.PerformClick()
            ' A new card takes the first code from the counter.
            Assert.Equal("PN1.00001", k.TxtPlasiyerKodu.Text)
            k.TxtPlasiyerAdi.Text = "AHMET"
            k.BtnKaydet.PerformClick()
            Assert.Equal("AHMET", TestDb.Deger("SELECT Plasiyer_Adi FROM TBLPLSYR WHERE Plasiyer_Kodu='PN1.00001' AND Sirket_Kodu=@p0", TestDb.SirketKodu))

            ' An account and an invoice are tied to this salesperson directly in the database, so
            ' the rename below has records to carry the change to.
            TestDb.Deger("UPDATE TBLCARI SET Plasiyer_Kodu='PN1.00001', Plasiyer_Adi='AHMET' WHERE Cari_Kod='C001'")
            TestDb.Deger("INSERT INTO TBL_SGFATURA (Fatura_No, IslemNo, Plasiyer_Kodu, Plasiyer_Adi, F, Sirket_Kodu) VALUES ('SF-1', 'I-1', 'PN1.00001', 'AHMET', 0, @p0)", TestDb.SirketKodu)
            k.DataGridListe.CurrentCell = k.DataGridListe.Item("Plasiyer_Kodu", 0)
            ' CellClick loads the selected salesperson into the boxes, and the update that follows
            ' applies to that card.
            Isle(k, "DataGridListe_CellClick", k.DataGridListe, New DataGridViewCellEventArgs(0, 0))
            k.TxtPlasiyerKodu.Text = "P2" : k.TxtPlasiyerAdi.Text = "AHMET YILMAZ"
            k.BtnDuzelt.PerformClick()
            ' Both the code and the name changed, and the queries filter on the new code P2, so
            ' both values must have reached the account and the invoice.
            Assert.Equal("AHMET YILMAZ", TestDb.Deger("SELECT Plasiyer_Adi FROM TBLCARI WHERE Cari_Kod='C001' AND Plasiyer_Kodu='P2'"))
            Assert.Equal("AHMET YILMAZ", TestDb.Deger("SELECT Plasiyer_Adi FROM TBL_SGFATURA WHERE Fatura_No='SF-1' AND Plasiyer_Kodu='P2'"))

            k.DataGridListe.CurrentCell = k.DataGridListe.Item("Plasiyer_Kodu", 0)
            k.BtnSil.PerformClick()
            ' This count has no company filter, so the deleted card must be the only salesperson
            ' row that existed.
            Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLPLSYR"))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Plasiyer_raporu_temsilcinin_faturalarini_ve_primini_gosterir()
        Baslat()
        TestDb.Deger("INSERT INTO TBLPLSYR (Plasiyer_Kodu, Plasiyer_Adi, Sirket_Kodu) VALUES ('P1', 'AHMET', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLPLSYR (Plasiyer_Kodu, Plasiyer_Adi, Sirket_Kodu) VALUES ('P2', 'MEHMET', @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Birim_Puan, Puan_Degeri, Sirket_Kodu) VALUES ('S1', 'KALEM', 2, 1.5, @p0)", TestDb.SirketKodu)
        For Each fat In {"SF-1|P1", "SF-2|P2"}
            Dim p = fat.Split("|"c)
            ' Each invoice uses its number as its transaction number too (@p0 appears twice). SF-1
            ' belongs to P1 and SF-2 to P2.
            TestDb.Deger("INSERT INTO TBL_SGFATURA (Fatura_No, IslemNo, Tarih, Plasiyer_Kodu, F, Sirket_Kodu) VALUES (@p0, @p0, GETDATE(), @p1, 0, @p2)", p(0), p(1), TestDb.SirketKodu)
            TestDb.Deger("INSERT INTO TBL_SDFATURA (Fatura_No, IslemNo, Stok_Kodu, Miktar, F, Sirket_Kodu) VALUES (@p0, @p0, 'S1', 4, 0, @p1)", p(0), TestDb.SirketKodu)
        Next
        Dim r = F.FrmPlasiyerRaporu
        r.Show()
        r.CBoxPlasiyer.SelectedValue = "P1"
        r.BtnYenile.PerformClick()
        ' Filtering on P1 leaves only its own invoice in the grid.
        Assert.Equal(1, r.DataGridListe.RowCount)
        Assert.Equal("SF-1", r.DataGridListe.Item("Fatura_No", 0).Value)
        r.BtnYazdir.PerformClick()
        r.BtnOnizlemeBankaKredileri.PerformClick()
        ' The report window is found by its title text; Last takes the most recently opened match.
        ' Controls("TxtRapor") looks only among the window's direct children.
        Dim pencere = Application.OpenForms.Cast(Of Form)().Last(Function(o) o.Text.Contains("PlasiyerRpr"))
        Dim metin = pencere.Controls("TxtRapor").Text
        pencere.Close()
        ' The section is cut from "[Faturalar]" up to the next "[". The search starts at index 2
        ' so that it skips the section's own opening bracket at index 0. With no later header,
        ' IndexOf returns -1 and Substring throws.
        Dim faturalar = metin.Substring(metin.IndexOf("[Faturalar]"))
        faturalar = faturalar.Substring(0, faturalar.IndexOf("[", 2))
        Assert.Contains("SF-1", faturalar)
        Assert.DoesNotContain("SF-2", faturalar)
        ' bonus: Birim_Puan x Puan_Degeri x Miktar = 2 x 1,5 x 4
        Assert.Contains("12", metin.Substring(metin.IndexOf("[FaturaDetaylari]")))
        Assert.Contains("İlişki Faturalar: Faturalar(Fatura_No) -> FaturaDetaylari(Fatura_No)", metin)
    End Sub

    <Fact>
    Public Sub Resim_goster_resmi_secilen_boyutta_gosterir()
        Baslat()
        ' The account table is emptied before the card opens.
        TestDb.Deger("DELETE FROM TBLCARI")
        Dim kart = F.FrmCariKart
        kart.Show()
        ' A small 40x30 bitmap is enough for the picture box to hold an image that the viewer can
        ' be checked against.
        kart.PicBoxResim.Image = New Drawing.Bitmap(40, 30)
        Isle(kart, "BtnResimBuyut_Click", kart.BtnResimBuyut, EventArgs.Empty)
        Dim g = F.FrmResimGoster
        Assert.True(g.Visible)
        ' Assert.Same requires the viewer to show the very same Image object, not a copy of it.
        Assert.Same(kart.PicBoxResim.Image, g.PictureBox1.Image)
        ' Choosing "Zoom" by its text is expected to set the picture box's SizeMode to the
        ' matching enum value.
        g.ComboBox1.SelectedItem = "Zoom"
        Assert.Equal(PictureBoxSizeMode.Zoom, g.PictureBox1.SizeMode)
    End Sub

    <Fact>
    Public Sub Kasa_hesap_kartlari_ana_ve_alt_hesapla_bakiyesini_gosterir()
        Baslat()
        Dim ana = AnaPencere()
        Try
            ana.HesapKartlariToolStripMenuItem.PerformClick()
            Dim liste = F.FrmHesapKartları
            liste.AnaHesapEkleToolStripMenuItem.PerformClick()
            F.FrmHesapKartiEkle.TxtHesapKodu.Text = "770"
            F.FrmHesapKartiEkle.TxtHesapAdi.Text = "GIDERLER"
            ' The main account 770 is saved first so that the sub account can choose it as its
            ' parent.
            F.FrmHesapKartiEkle.Button1.PerformClick()
            liste.HesapEkleToolStripMenuItem.PerformClick()
            Dim ekle = F.FrmHesapKartiEkle
            ekle.TxtHesapKodu.Text = "770.01"
            ekle.TxtHesapAdi.Text = "KIRA"
            ekle.CboxAnaHesap.SelectedValue = "770"
            ekle.Button1.PerformClick()
            Assert.Equal("770", TestDb.Deger("SELECT AnaHesapKodu FROM TBLKSHESAP WHERE HesapKodu='770.01' AND SirketKodu=@p0", TestDb.SirketKodu))
            ' A cash row of 50 on the Alacak side and 0 on Borc is booked to the sub account.
            TestDb.Deger("INSERT INTO TBLKASAISL (Islem_No, Kasa_Kodu, Alacak, Borc, Hesap_Kodu, F, Sirket_Kodu) VALUES ('I-1', 'K01', 50, 0, '770.01', 0, @p0)", TestDb.SirketKodu)
            liste.Yenile()
            ' Row 1 is the sub account, below its main account. With 50 on the Alacak side and 0
            ' on Borc, it is expected to show -50.
            Assert.Equal(-50D, CDec(liste.DataGridView1.Item("Tutar", 1).Value))

            ' a sub account is opened, renamed and saved
            liste.DataGridView1.CurrentCell = liste.DataGridView1.Item("HesapKodu", 1)
            liste.MenuItemIncele.PerformClick()
            ekle = F.FrmHesapKartiEkle
            Assert.Equal("770.01", ekle.TxtHesapKodu.Text)
            ekle.TxtHesapAdi.Text = "KIRA GIDERI"
            ekle.Button1.PerformClick()
            ' Trim leaves out any spaces surrounding the stored name before comparing it with
            ' "KIRA GIDERI".
            Assert.Equal("KIRA GIDERI", Trim(TestDb.Deger("SELECT HesapAdi FROM TBLKSHESAP WHERE HesapKodu='770.01'")))
            liste.DataGridView1.CurrentCell = liste.DataGridView1.Item("HesapKodu", 1)
            liste.SilToolStripMenuItem.PerformClick()
            ' Deleting the sub account leaves only the main account 770.
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLKSHESAP"))
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Tig_kodu_eklenir_kod_degisince_carilere_yayilir_secilir_ve_silinir()
        Baslat("223", "224", "225", "226")
        ' The TIG counter is added on top of the ones Baslat creates, so the first new code is
        ' TK1.00001.
        TestDb.Sayaclar("TIG KODU")
        TestDb.Deger("DELETE FROM TBLCARI")
        Dim t = F.FrmTigKarti
        ' TextBox3 is set to "Cari Kart" before the form is shown; with that value, Gonder is
        ' expected to write the pick into the account card's TextBox40.
        t.TextBox3.Text = "Cari Kart"
        t.Show()
        t.BtnYeni.PerformClick()
        Dim kod = t.TxtTigKodu.Text
        Assert.Equal("TK1.00001", kod)
        t.TxtTigAdi.Text = "TOPTANCILAR"
        t.BtnKaydet.PerformClick()
        Assert.Equal("TOPTANCILAR", TestDb.Deger("SELECT TIG_Adi FROM TBL_TIG WHERE TIG_Kodu=@p0 AND Sirket_Kodu=@p1", kod, TestDb.SirketKodu))

        ' An account that uses the new TIG code is inserted, so changing the code has an account
        ' to carry the change to.
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, TIG_Kodu, Sirket_Kodu) VALUES ('C009', 'TOPTAN AS', @p0, @p1)", kod, TestDb.SirketKodu)
        t.DataGridTig.CurrentCell = t.DataGridTig.Item("TIG_Kodu", 0)
        t.TxtTigKodu.Text = "TOPTAN"
        t.BtnDuzelt.PerformClick()
        ' After the code is edited and BtnDuzelt clicked, the account now holds TOPTAN, not the
        ' old counter code.
        Assert.Equal("TOPTAN", TestDb.Deger("SELECT TIG_Kodu FROM TBLCARI WHERE Cari_Kod='C009'"))

        t.DataGridTig.CurrentCell = t.DataGridTig.Item("TIG_Kodu", 0)
        t.Gonder()
        Assert.Equal("TOPTAN", F.FrmCariKart.TextBox40.Text)

        ' The form is fetched again from the default instance and shown before the delete.
        t = F.FrmTigKarti
        t.Show()
        t.DataGridTig.CurrentCell = t.DataGridTig.Item("TIG_Kodu", 0)
        t.BtnSil.PerformClick()
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBL_TIG"))
    End Sub

    <Fact>
    Public Sub Paket_servis_musteriyi_kaydeder_ve_telefonla_acik_siparisini_bulur()
        Baslat()
        ' The package-service form draws new account codes from this counter, so the first
        ' customer becomes CK1.00001.
        TestDb.Sayaclar("CARI KOD")
        Dim ana = AnaPencere()
        Try
            ana.PaketServisToolStripMenuItem.PerformClick()
            Dim p = F.PaketServis_SiparisListesi
            p.TextBox6.Text = "AYSE KAYA" : p.TextBox7.Text = "2125550000" : p.TextBox11.Text = "CICEK SK. 5"
            ' Button1 saves the customer typed into the name, phone and address boxes as an
            ' account, which is then found by its phone number.
            p.Button1.PerformClick()
            Dim kod = CStr(TestDb.Deger("SELECT Cari_Kod FROM TBLCARI WHERE Telefon1='2125550000' AND Sirket_Kodu=@p0", TestDb.SirketKodu))
            Assert.Equal("CK1.00001", kod)
            ' the same number again updates that customer instead of adding one, and what this form does not show stays
            TestDb.Deger("UPDATE TBLCARI SET Vergi_Kimlik_No='1234567890', Hesap_Limiti=500, E_Fatura=1 WHERE Cari_Kod=@p0", kod)
            p.TextBox11.Text = "GUL SK. 7"
            p.Button1.PerformClick()
            ' Saving with the same phone number must update the one account rather than add a
            ' second.
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLCARI WHERE Telefon1='2125550000'"))
            Assert.Equal("GUL SK. 7", TestDb.Deger("SELECT Adres FROM TBLCARI WHERE Cari_Kod=@p0", kod))
            Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod=@p0 AND Vergi_Kimlik_No='1234567890' AND Hesap_Limiti=500 AND E_Fatura=1", kod))
            p.Close()

            ' a parked order of this customer
            TestDb.Deger("INSERT INTO TBLHSBLIST (Fis_No, IslemNo, Cari_Kod, Cari_Adi, F, Sirket_Kodu) VALUES ('HS-5', 'I-5', @p0, 'AYSE KAYA', 0, @p1)", kod, TestDb.SirketKodu)
            TestDb.Deger("INSERT INTO TBL_HSGFIS (Fis_No, IslemNo, Cari_Kodu, Cari_Adi, Tarih, zaman, F, Sirket_Kodu) VALUES ('HS-5', 'I-5', @p0, 'AYSE KAYA', GETDATE(), '12:30:00', 0, @p1)", kod, TestDb.SirketKodu)
            For Each satir In {"PIDE|2|10|20", "AYRAN|3|5|15"}
                Dim s = satir.Split("|"c)
                ' Each entry is item | quantity | unit price | line total; the totals 20 + 15 = 35
                ' are what the form is expected to show.
                TestDb.Deger("INSERT INTO TBL_HSDFIS (Fis_No, IslemNo, Cari_Kodu, Stok_Adi, Miktar, Birim, Birim_Fiyat, Kdv, Kdvli_Tutar, F, Sirket_Kodu) VALUES ('HS-5', 'I-5', @p0, @p1, @p2, 'ADET', @p3, 0, @p4, 0, @p5)", kod, s(0), CInt(s(1)), CInt(s(2)), CInt(s(3)), TestDb.SirketKodu)
            Next
            ana.PaketServisToolStripMenuItem.PerformClick()
            p = F.PaketServis_SiparisListesi
            p.TextBox7.Text = "2125550000"
            ' The KeyDown handler is called with Enter, as if Enter were pressed in the phone box.
            ' It must fill in the customer's name and load both order lines.
            Isle(p, "TextBox7_KeyDown", p.TextBox7, New KeyEventArgs(Keys.Enter))
            Assert.Equal("AYSE KAYA", p.TextBox6.Text)
            Assert.Equal(2, p.DataGridView1.RowCount)
            Assert.Equal("Durumu : Teslim Edilmedi", p.MetroLabel2.Text)
            ' FormatNumber formats 35 with two decimals in the current culture, the same way the
            ' form is expected to format it.
            Assert.Equal("Tutar: " & FormatNumber(35, 2), p.MetroLabel4.Text)
        Finally
            TestDb.AnaPencereyiKapat(ana)
        End Try
    End Sub

    <Fact>
    Public Sub Kasa_virmani_incelemeden_acilip_yeniden_kaydedilince_iki_kasayi_korur()
        Baslat("520")
        TestDb.Deger("INSERT INTO TBLKASA (Kasa_Kodu, Kasa_Adi, Sirket_Kodu) VALUES ('K02', 'SUBE KASA', @p0)", TestDb.SirketKodu)
        Dim islemler = F.FrmKasaIslemleri
        islemler.Show()
        islemler.CBoxKasa.SelectedValue = "K01"
        ' With K01 selected in the cash list, a debit transfer is started from K01 and sent to
        ' K02.
        islemler.VirmanBorcToolStripMenuItem.PerformClick()
        Dim fis = F.FrmKasaFisi
        fis.txthedefkasakodu.Text = "K02" : fis.txthedefkasaadi.Text = "SUBE KASA"
        fis.txttutar.Text = "100"
        fis.BtnKaydet.PerformClick()
        Dim no = fis.txtIslemNo.Text
        ' The voucher is closed so that the Incele click opens it again from the stored rows.
        fis.Close()

        islemler.Yenile()
        islemler.DataGridKasaIslemler.CurrentCell = islemler.DataGridKasaIslemler.Item("Islem_No", 0)
        islemler.IncelToolStripMenuItem.PerformClick()
        fis = F.FrmKasaFisi
        Assert.Equal(no, fis.txtIslemNo.Text)
        ' The target cash box and its name must come back from the stored rows when the transfer
        ' is opened again.
        Assert.Equal("K02", fis.txthedefkasakodu.Text)
        Assert.Equal("SUBE KASA", fis.txthedefkasaadi.Text)
        fis.txttutar.Text = "150"
        fis.BtnKaydet.PerformClick()
        ' The transfer is kept as two rows, one for each cash box, even after it is saved again
        ' with a new amount.
        Assert.Equal(2D, Sayi("SELECT COUNT(*) FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0", no))
        Assert.Equal(150D, Sayi("SELECT Borc FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0 AND Kasa_Kodu='K02' AND Kasa_Adi='SUBE KASA'", no))
        ' The new 150 appears on both sides: Borc on K02 and Alacak on K01, each row with its cash
        ' box name.
        Assert.Equal(150D, Sayi("SELECT Alacak FROM TBLKASAISL WHERE Islem_No=@p0 AND F=0 AND Kasa_Kodu='K01' AND Kasa_Adi='MERKEZ KASA'", no))
    End Sub

    <Fact>
    Public Sub Hizli_islem_fisinde_tutmayan_virman_kaydedilmez()
        Baslat()
        Dim fis = F.FrmHizliIslemFisi
        fis.Show()
        Dim g = fis.DataGridListe
        ' Two transfer lines, 500 for C001 and -300 for C002. These amounts do not match, so the
        ' save is expected to be refused.
        For Each tutar In {500, -300}
            Dim r = g.Rows.Add()
            g.Item("Fis_Turu", r).Value = "VIRMAN FISI"
            g.Item("Doviz_Turu", r).Value = "TL"
            g.Item("Cari_Kodu", r).Value = If(tutar > 0, "C001", "C002")
            g.Item("Tutar", r).Value = tutar
        Next
        fis.TxtIslemNo.Text = "V-1"
        fis.BtnKaydet.PerformClick()
        Assert.Contains(TestOrtam.Mesajlar, Function(m) m.Contains("Virman Fişlerinde Tutar Uyuşmazlıgı"))
        ' This query has no F filter: after a refused save, no row at all may exist under V-1.
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLNAKIT WHERE IslemNo='V-1'"))
        fis.Close()
    End Sub

    ''' <summary>Types an amount into a row's Tutar cell as the user does (ending the edit runs the form's CellEndEdit).</summary>
    Private Shared Sub TutarYaz(g As DataGridView, satir As Integer, tutar As String)
        g.CurrentCell = g.Item("Tutar", satir)
        g.BeginEdit(True)
        ' The text goes into the editing control itself, and EndEdit then commits it, just as it
        ' would when a user finishes typing in the cell.
        g.EditingControl.Text = tutar
        g.EndEdit()
    End Sub

    <Fact>
    Public Sub Hizli_islem_fisinde_tutar_yazilip_kaydedilir()
        Baslat()
        Dim fis = F.FrmHizliIslemFisi
        fis.Show()
        Dim g = fis.DataGridListe
        Dim r = g.Rows.Add()
        g.Item("Fis_Turu", r).Value = "NAKIT TAHSILAT"
        g.Item("Doviz_Turu", r).Value = "TL"
        g.Item("Cari_Kodu", r).Value = "C001"
        g.Item("Cari_Adi", r).Value = "ALICI TICARET"
        ' Going through TutarYaz means the amount passes through the form's CellEndEdit before
        ' Kaydet, rather than being written into the cell value directly.
        TutarYaz(g, r, "1250")
        fis.TxtIslemNo.Text = "H-1"
        fis.BtnKaydet.PerformClick()
        Assert.Equal(1250D, Sayi("SELECT Alacak FROM TBLNAKIT WHERE IslemNo='H-1' AND Cari_Kodu='C001' AND F=0"))
        fis.Close()
    End Sub

    <Fact>
    Public Sub Kasa_islemlerinden_bankaya_yatirilan_ve_bankadan_cekilen_kaydedilir()
        Baslat("504")
        AnaPencere().KasaIslemleriToolStripMenuItem.PerformClick()
        Dim islemler = F.FrmKasaIslemleri
        islemler.CBoxKasa.SelectedValue = "K01"
        For Each tur In {"BANKAYA YATIRILAN", "BANKADAN CEKILEN"}
            ' The two menu items are clicked in turn, and each opens a quick voucher already set
            ' to its bank type.
            If tur = "BANKAYA YATIRILAN" Then islemler.BankayaYatirilanToolStripMenuItem.PerformClick() Else islemler.BankadanCekilenToolStripMenuItem.PerformClick()
            Dim fis = F.FrmHizliIslemFisi
            Dim g = fis.DataGridListe
            Assert.Equal(tur, g.Item("Fis_Turu", 0).Value)
            ' For these bank types the voucher shows its Banka column, and the test fills in the
            ' bank and account there.
            Assert.True(g.Columns("Banka").Visible)
            g.Item("Banka", 0).Value = "ZIRAAT"
            g.Item("BankaHesap", 0).Value = "VADESIZ"
            TutarYaz(g, 0, "700")
            Dim no = fis.TxtIslemNo.Text
            fis.BtnKaydet.PerformClick()
            ' Borc+Alacak gives 700 whichever side each type uses. The row must also carry the
            ' bank name and TL.
            Assert.Equal(700D, Sayi("SELECT Borc+Alacak FROM TBLNAKIT WHERE IslemNo=@p0 AND Fis_Turu=@p1 AND Banka_Adi='ZIRAAT' AND Doviz='TL' AND F=0", no, tur))
            Assert.Equal(700D, Sayi("SELECT Borc+Alacak FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K01' AND F=0", no))
            fis.Close()
        Next
    End Sub

    <Fact>
    Public Sub Kasa_islemlerinden_firma_kredi_karti_fisi_kasaya_kaydedilir()
        Baslat("504")
        AnaPencere().KasaIslemleriToolStripMenuItem.PerformClick()
        Dim islemler = F.FrmKasaIslemleri
        islemler.CBoxKasa.SelectedValue = "K01"
        islemler.BankayaYatirilanToolStripMenuItem.PerformClick()
        Dim fis = F.FrmHizliIslemFisi
        Dim g = fis.DataGridListe
        ' The first line's type, opened as a bank deposit, is changed to the firm credit card type
        ' before the amount is typed.
        g.Item("Fis_Turu", 0).Value = "FIRMA KREDI KARTI FISI"
        g.Item("Cari_Kodu", 0).Value = "C002"
        g.Item("Banka", 0).Value = "ZIRAAT"
        TutarYaz(g, 0, "400")
        Dim no = fis.TxtIslemNo.Text
        fis.BtnKaydet.PerformClick()
        ' The amount must reach the cash box on its Borc side.
        Assert.Equal(400D, Sayi("SELECT Borc FROM TBLKASAISL WHERE Islem_No=@p0 AND Kasa_Kodu='K01' AND F=0", no))
        fis.Close()
    End Sub

    <Fact>
    Public Sub Kasa_islemlerinden_incelenen_banka_fisi_satirlariyla_acilir()
        Baslat("504")
        ' dated a day below 10, which the date's text writes with one digit
        TestDb.Deger("INSERT INTO TBLNAKIT (Tarih, Fis_Turu, IslemNo, Fis_No, Cari_Kodu, Cari_Adi, Aciklama, Doviz, Borc, Alacak, Banka_Kodu, Banka_Adi, Banka_Hesap_Kodu, Banka_Hesap_Adi, Tutar, Kasa_Kodu, Kasa_Adi, F, Sirket_Kodu) " &
                     "VALUES ('2026-03-04 10:30:00', 'BANKAYA YATIRILAN', 'B-1', 'F-1', '', '', 'YATAN', 'TL', 700, 0, 'ZB', 'ZIRAAT', 'ZH', 'VADESIZ', 700, 'K01', 'MERKEZ KASA', 0, @p0)", TestDb.SirketKodu)
        ' The matching cash row is inserted with the same transaction and document numbers, which
        ' is what lets the cash list find the voucher to open.
        TestDb.Deger("INSERT INTO TBLKASAISL (Tarih, Islem_No, Belge_No, Islem_Turu, Borc, Alacak, Tutar, Kasa_Kodu, Kasa_Adi, Hesap_Kodu, F, Sirket_Kodu) " &
                     "VALUES ('2026-03-04 10:30:00', 'B-1', 'F-1', 'BANKAYA YATIRILAN', 0, 700, 0, 'K01', 'MERKEZ KASA', '', 0, @p0)", TestDb.SirketKodu)
        AnaPencere().KasaIslemleriToolStripMenuItem.PerformClick()
        Dim islemler = F.FrmKasaIslemleri
        islemler.CBoxKasa.SelectedValue = "K01"
        islemler.Yenile()
        islemler.DataGridKasaIslemler.CurrentCell = islemler.DataGridKasaIslemler.Item("Islem_No", 0)
        islemler.IncelToolStripMenuItem.PerformClick()
        Dim fis = F.FrmHizliIslemFisi
        Dim g = fis.DataGridListe
        Assert.Equal("F-1", fis.TxtFisNo.Text)
        ' The voucher's date picker must show the stored date and time exactly.
        Assert.Equal(New Date(2026, 3, 4, 10, 30, 0), fis.DateTimePicker1.Value)
        Assert.Equal("BANKAYA YATIRILAN", g.Item("Fis_Turu", 0).Value)
        Assert.True(g.Columns("Banka").Visible)
        Assert.Equal("ZIRAAT", g.Item("Banka", 0).Value)
        Assert.Equal("VADESIZ", g.Item("BankaHesap", 0).Value)
        ' This compares as objects, so the cell must hold a Double of 700; a Decimal or a string
        ' would not be equal.
        Assert.Equal(700.0, g.Item("Tutar", 0).Value)
        fis.Close()
    End Sub

    <Fact>
    Public Sub Irsaliye_iptali_cari_ve_stok_hareketini_sirket_ayarina_gore_iptal_eder()
        Baslat("318")
        ' The company settings are changed before the cancel; the assertions at the end depend on
        ' them.
        TestDb.Deger("UPDATE TBLSRKT SET Ch_Irs_Degeri=0, IrsKalemleriDahil=1 WHERE Sirket_Kodu=@p0", TestDb.SirketKodu)
        ' Waybill type '16' is expected to show in the cancel grid as "Satış Irsaliyesi".
        TestDb.Deger("INSERT INTO TBL_SGIRSALIYE (Irsaliye_Turu, Irsaliye_No, IslemNo, D_Tarih, F, Sirket_Kodu) VALUES ('16', 'SI-1', 'I-20', GETDATE(), 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, IslemNo, Borc_Bakiye, F, Sirket_Kodu) VALUES ('C001', 'I-20', 70, 0, @p0)", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLSTHARK (Stok_Kodu, IslemNo, F, Sirket_Kodu) VALUES ('S1', 'I-20', 0, @p0)", TestDb.SirketKodu)
        Dim iptal = F.FrmIptal
        iptal.Show()
        ' The waybill option is chosen by hand here, because the form is shown directly rather
        ' than opened from a menu item.
        iptal.RadioIrsaliye.Checked = True
        iptal.TxtNo.Text = "SI-1"
        iptal.BtnGoster.PerformClick()
        Assert.Equal("Satış Irsaliyesi", iptal.DataGridView1.Item("Irsaliye_Turu", 0).Value)
        iptal.BtnIptalEt.PerformClick()
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBL_SGIRSALIYE WHERE IslemNo='I-20' AND F=0"))
        ' The stock movement is cancelled together with the waybill.
        Assert.Equal(0D, Sayi("SELECT COUNT(*) FROM TBLSTHARK WHERE IslemNo='I-20' AND F=0"))
        ' the company does not post waybills to accounts, so the account movement stays
        Assert.Equal(1D, Sayi("SELECT COUNT(*) FROM TBLCARIHAR WHERE IslemNo='I-20' AND F=0"))
    End Sub
End Class
