Imports System.Data.SqlClient

''' <summary>
''' The account card (FrmCariKart) and the quick-sale POS screen (FrmSatisEkrani), on the SQL
''' Server stand-in.
''' </summary>
Public Class PosTests

    ''' <summary>Grants the permission codes the way the login fills them (FrmGiris.DataGridView2: Kod, Onay).</summary>
    Private Shared Sub Yetkiler(ParamArray kodlar() As String)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmGiris.DataGridView2
        g.DataSource = Nothing
        g.Rows.Clear()
        If Not g.Columns.Contains("Kod") Then g.Columns.Add("Kod", "Kod")
        If Not g.Columns.Contains("Onay") Then g.Columns.Add("Onay", "Onay")
        For Each kod In kodlar
            Dim i = g.Rows.Add()
            g.Rows(i).Cells("Kod").Value = kod
            g.Rows(i).Cells("Onay").Value = True
        Next
    End Sub

    Private Shared Sub Sayac(modul As String, seri As String)
        TestDb.Deger("INSERT INTO TBLNO (Modul, Seri, Kod1, Ayrac, Kod2, Kod2_Basamak_Sayisi, Sirket_Kodu) VALUES (@p0, @p1, 0, '-', 0, 4, @p2)", modul, seri, TestDb.SirketKodu)
    End Sub

    ''' <summary>Raises Click on a control that has no PerformClick (the tab control).</summary>
    Private Shared Sub Tikla(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function KartAc() As FrmCariKart
        Dim kart As New FrmCariKart
        kart.Show()
        TestOrtam.Bekle(300)
        Return kart
    End Function

    Private Shared Sub KartDoldur(kart As FrmCariKart, adi As String)
        kart.TxtCariAdi.Text = adi
        kart.TxtVKN.Text = "1234567890"
        kart.TxtVergiDaresi.Text = "MERKEZ"
        kart.TxtAdres.Text = "ATATURK CAD. 1"
        kart.CBoxUlkeKodu.Text = "TR" : kart.CBoxUlke.Text = "TÜRKİYE"
        kart.CBoxIl.Text = "ANKARA" : kart.CBoxIlce.Text = "CANKAYA"
        kart.TxtTelefon1.Text = "03121234567"
        kart.RadioButton1.Checked = True
    End Sub

    <Fact>
    Public Sub Cari_kart_olusturulur_duzeltilir_kopyalanir_silinir_ve_hareketleri_gosterir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("201", "202", "203", "204", "205")
        Sayac("CARI KOD", "C")
        Dim kart = KartAc()

        kart.BtnYeni.PerformClick()
        Assert.Equal("C0-001", kart.TxtCariKodu.Text)
        KartDoldur(kart, "MUSTERI A.S.")
        Assert.Equal("Alıcı", kart.TextBox25.Text)
        kart.BtnKaydet.PerformClick()
        TestOrtam.Bekle(300)
        Assert.Equal("MUSTERI A.S.", TestDb.Deger("SELECT Cari_Adi FROM TBLCARI WHERE Cari_Kod='C0-001'"))
        Assert.Equal("Alıcı", TestDb.Deger("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_Kod='C0-001'"))
        Assert.Equal(1, kart.DataGridCariListe.Rows.Count)

        ' A movement of the account, then a code change: the movement follows the new code.
        TestDb.Deger("INSERT INTO TBLCARIHAR (Cari_Kod, Cari_Adi, Tarih, Borc_Bakiye, Alacak_Bakiye, F, Sirket_Kodu) VALUES ('C0-001', 'MUSTERI A.S.', @p0, 150, 0, '0', @p1)", Now, TestDb.SirketKodu)
        kart.TxtCariKodu.Text = "C-YENI"
        kart.BtnDuzelt.PerformClick()
        TestOrtam.Bekle(300)
        Assert.Equal("C-YENI", TestDb.Deger("SELECT Cari_Kod FROM TBLCARI WHERE Cari_Adi='MUSTERI A.S.'"))
        Assert.Equal("C-YENI", TestDb.Deger("SELECT Cari_Kod FROM TBLCARIHAR WHERE Borc_Bakiye=150"))

        ' The movements tab sums the account's movements by month.
        kart.TabControl1.SelectedIndex = 5
        Tikla(kart.TabControl1)
        Assert.Equal(1, kart.DataGridView1.Rows.Count)
        Assert.Equal(150D, CDec(kart.DataGridView1.Item("ToplamBorc", 0).Value))

        ' Copy from the list's menu: a second account under the next code.
        kart.KopyalaToolStripMenuItem.PerformClick()
        Assert.Equal(2L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Adi='MUSTERI A.S.'")))
        Assert.Equal(1L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod='C0-002'")))

        kart.BtnSil.PerformClick()
        TestOrtam.Bekle(200)
        Assert.Equal(0L, CLng(TestDb.Deger("SELECT COUNT(*) FROM TBLCARI WHERE Cari_Kod='C-YENI'")))
        Assert.Equal(1, kart.DataGridCariListe.Rows.Count)
        kart.Close()
    End Sub

End Class
