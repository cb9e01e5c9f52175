Imports System.Data.SqlClient

''' <summary>
''' The purchase side: the invoice list FrmFaturalar and the forms it opens, the purchase waybill
''' and its conversion into a purchase invoice through FrmIrsaliyeler, on the SQL Server stand-in.
''' </summary>
Public Class PurchaseTests

    ''' <summary>Grants the permission codes the way the login fills them (FrmGiris.DataGridView2: Kod, Onay).</summary>
    Private Shared Sub Yetkiler(ParamArray kodlar() As String)
        Dim g = CALDEMEX.My.MyProject.Forms.FrmGiris.DataGridView2
        g.DataSource = Nothing
        If Not g.Columns.Contains("Kod") Then g.Columns.Add("Kod", "Kod")
        If Not g.Columns.Contains("Onay") Then g.Columns.Add("Onay", "Onay")
        For Each kod In kodlar
            Dim i = g.Rows.Add()
            g.Rows(i).Cells("Kod").Value = kod
            g.Rows(i).Cells("Onay").Value = True
        Next
    End Sub

    ''' <summary>A supplier account and two stock cards.</summary>
    Private Shared Sub Kayitlar()
        TestDb.Deger("INSERT INTO TBLCARI (Cari_Kod, Cari_Adi, Cari_Tipi, Kilit, Sirket_Kodu) VALUES (@p0, @p1, 'Satıcı', 'Pasif', @p2)", "S001", "TEDARIKCI A.S.", TestDb.SirketKodu)
        For Each s In {"ST1", "ST2"}
            TestDb.Deger("INSERT INTO TBLSTOK (Stok_Kodu, Stok_Adi, Fiyat_Birimi, Sirket_Kodu) VALUES (@p0, @p1, 'ADET', @p2)", s, "URUN " & s, TestDb.SirketKodu)
        Next
    End Sub

    <Fact>
    Public Sub Fatura_listesi_acilir_ve_her_alis_turu_ondan_acilir()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("314", "315", "316")
        Dim liste As FrmFaturalar = CALDEMEX.My.MyProject.Forms.FrmFaturalar
        liste.Show()
        TestOrtam.Bekle(200)
        ' Shown lists the sales tab (index 1) from TBL_SGFATURA.
        Assert.Equal(1, liste.ComboBox1.SelectedIndex)
        Assert.True(liste.DataGridSatisFaturalari.Columns.Contains("Fatura_No"))
        liste.txtfiltre.Text = "X"
        Assert.Equal(0, liste.DataGridSatisFaturalari.Rows.Count)

        liste.ComboBox1.Text = "[01] ALIM FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        liste.ComboBox1.Text = "[03] ALINAN IADE FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        liste.ComboBox1.Text = "[04] ALINAN HIZMET FATURASI"
        liste.EkleToolStripMenuItem1.PerformClick()
        Assert.True(CALDEMEX.My.MyProject.Forms.FrmAlimFaturasi.Visible)
        Assert.True(CALDEMEX.My.MyProject.Forms.FrmAlinanIadeFaturasi.Visible)
        Dim hizmet = CALDEMEX.My.MyProject.Forms.FrmAlinanHizmetFaturasi
        Assert.True(hizmet.Visible)
        Assert.NotEqual("", hizmet.TxtIslemNo.Text)
        Assert.True(hizmet.DataGridKalemler.Columns.Contains("Doviz_Turu"))
    End Sub

    <Fact>
    Public Sub Alim_irsaliyesi_kaydedilir_listelenir_ve_alim_faturasina_donusur()
        TestDb.Ac()
        TestOrtam.Basla()
        Yetkiler("311", "312", "313")
        Kayitlar()
        Dim irs As FrmAlimIrsaliyesi = CALDEMEX.My.MyProject.Forms.FrmAlimIrsaliyesi
        irs.Show()
        TestOrtam.Bekle(100)
        irs.TxtIslemNo.Text = "IRS-1"
        irs.txtirsaliyeno.Text = "A-0001"
        irs.TxtCarikod.Text = "S001"
        irs.Txtcariadi.Text = "TEDARIKCI A.S."
        For i = 0 To 1
            irs.DataGridKalemler.Rows.Insert(i, 1)
            irs.DataGridKalemler.Item("Tur", i).Value = "Stok"
            irs.DataGridKalemler.Item("Stok_Kodu", i).Value = "ST" & (i + 1)
            irs.DataGridKalemler.Item("Stok_Adi", i).Value = "URUN ST" & (i + 1)
            irs.DataGridKalemler.Item("Miktar", i).Value = "2"
            irs.DataGridKalemler.Item("Birim", i).Value = "ADET"
            irs.DataGridKalemler.Item("Birim_Fiyat", i).Value = "10"
            irs.DataGridKalemler.Item("Kdv", i).Value = "18"
        Next
        irs.BtnKaydet.PerformClick()
        TestOrtam.Bekle(100)
        Assert.Equal("A-0001", TestDb.Deger("SELECT Irsaliye_No FROM TBL_AGIRSALIYE WHERE IslemNo='IRS-1' AND F=0"))
        Assert.Equal(2, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBL_ADIRSALIYE WHERE IslemNo='IRS-1' AND F=0")))

        Dim liste As FrmIrsaliyeler = CALDEMEX.My.MyProject.Forms.FrmIrsaliyeler
        liste.Show()
        liste.TabControl1.SelectedIndex = 0
        liste.ComboBox1.SelectedIndex = 1
        liste.YeniLoad()
        Assert.Equal(1, liste.DataGridAlimIrsaliyeler.Rows.Count)
        liste.DataGridAlimIrsaliyeler.CurrentCell = liste.DataGridAlimIrsaliyeler.Rows(0).Cells("Irsaliye_No")
        liste.SatısFaturasıToolStripMenuItem.PerformClick()
        Dim fat = CALDEMEX.My.MyProject.Forms.FrmAlimFaturasi
        Assert.Equal("S001", fat.txtcarikod.Text)
        Assert.Equal("Satıcı", fat.TextBox32.Text)
        Assert.Equal("ST2", fat.DataGridKalemler.Item("Stok_Kodu", 1).Value)
    End Sub
End Class
