Imports System.IO

''' <summary>
''' The backup job: MDIAna "Yedekleme İşlemi" backs the database up (BACKUP DATABASE) to the company's
''' backup address under the program's folder, zips the .bak and uploads the zip to the branch's FTP
''' address, here the local FTP server that tests/run.sh starts (FTP_DATA, FTP_PORT).
''' </summary>
Public Class BackupTests

    Private Shared ReadOnly FtpKlasoru As String = Environment.GetEnvironmentVariable("FTP_DATA")
    Private Shared ReadOnly FtpAdresi As String = "ftp://127.0.0.1:" & Environment.GetEnvironmentVariable("FTP_PORT")

    ''' <summary>A fresh company whose first backup address is the program's folder ("\").</summary>
    Private Shared Sub Sirket(ftpSirketKodu As String)
        TestDb.Ac()
        TestDb.Deger("UPDATE TBLSRKT SET YedekAdresi1 = '\' WHERE Sirket_Kodu = @p0", TestDb.SirketKodu)
        TestDb.Deger("INSERT INTO TBLBLTYDKAYR (Ftp_Adres, Kullanici_Adi, Sifre, Sirket_Kodu) VALUES (@p0, 'caldemex', 'yedek', @p1)", FtpAdresi, ftpSirketKodu)
    End Sub

    ''' <summary>Presses "Yedekleme İşlemi" in the main window, opened behind the login, then closes it without another backup; the messages shown.</summary>
    Private Shared Function Yedekle() As String()
        Dim ana = CALDEMEX.My.MyProject.Forms.MDIAna
        ana.Show()
        Try
            TestOrtam.Basla()
            ana.YedeklemeIslemiToolStripMenuItem.PerformClick()
            Return TestOrtam.Mesajlar.ToArray()
        Finally
            TestOrtam.Basla()
            TestOrtam.Cevaplar.Enqueue(DialogResult.Yes)
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            ana.Close()
        End Try
    End Function

    Private Shared Function Dosyalar(klasor As String) As String()
        Return Directory.GetFiles(klasor, "*" & TestDb.Ad & "*")
    End Function

    <Fact>
    Public Sub Yedekleme_veritabanini_yedekler_zipler_ve_ftpye_yukler()
        Sirket(TestDb.SirketKodu)
        Assert.Equal({"Yedekleme işlemi başarıyla tamamlanmıştır."}, Yedekle())
        Dim bak = Directory.GetFiles(Application.StartupPath, TestDb.Ad & "-*.bak").Single()
        Dim zip = Path.ChangeExtension(bak, ".zip")
        Try
            Using z = Ionic.Zip.ZipFile.Read(zip)
                Assert.Equal(New FileInfo(bak).Length, z(Path.GetFileName(bak)).UncompressedSize)
            End Using
            Assert.Equal(File.ReadAllBytes(zip), File.ReadAllBytes(Path.Combine(FtpKlasoru, Path.GetFileName(zip))))
            ' the empty second address makes no backup (nor one beside the program's folder)
            Assert.Empty(Dosyalar(Path.GetDirectoryName(Application.StartupPath)))
        Finally
            Array.ForEach(Dosyalar(Application.StartupPath), AddressOf File.Delete)
        End Try
    End Sub

    <Fact>
    Public Sub Yedek_mesaji_sonraki_dakikada_kapansa_da_zip_ftpye_yuklenir()
        Sirket(TestDb.SirketKodu)
        Dim ana = CALDEMEX.My.MyProject.Forms.MDIAna
        ana.Show()
        ' the success message is answered only once the clock has passed into the next minute
        If Now.Second >= 58 Then Threading.Thread.Sleep(3000)
        Dim dakika = Now.Minute
        Dim saat = CType(GetType(TestOrtam).GetField("Saat", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Timer)
        Dim bekci As New Timer With {.Interval = 50}
        AddHandler bekci.Tick, Sub()
                                   If Now.Minute <> dakika Then bekci.Stop() : saat.Start()
                               End Sub
        saat.Stop() : bekci.Start()
        Try
            ana.YedeklemeIslemiToolStripMenuItem.PerformClick()
            Dim zip = Path.GetFileName(Path.ChangeExtension(Directory.GetFiles(Application.StartupPath, TestDb.Ad & "-*.bak").Single(), ".zip"))
            Assert.Equal(File.ReadAllBytes(Path.Combine(Application.StartupPath, zip)), File.ReadAllBytes(Path.Combine(FtpKlasoru, zip)))
        Finally
            bekci.Stop() : TestOrtam.Basla()
            TestOrtam.Cevaplar.Enqueue(DialogResult.Yes)
            TestOrtam.Cevaplar.Enqueue(DialogResult.No)
            ana.Close()
            Array.ForEach(Dosyalar(Application.StartupPath), AddressOf File.Delete)
        End Try
    End Sub

    <Fact>
    Public Sub Yedek_vt_yukle_ile_baska_adla_geri_yuklenir_ve_baglanilir()
        Sirket(TestDb.SirketKodu)
        Assert.Equal({"Yedekleme işlemi başarıyla tamamlanmıştır."}, Yedekle())
        Dim bak = Directory.GetFiles(Application.StartupPath, TestDb.Ad & "-*.bak").Single()
        Dim baglantiTxt = Path.Combine(Application.StartupPath, "Baglanti.txt")
        ' after its message the restore ends the program (End): a folder in the place of Baglanti.txt
        ' stops the click once the database is restored, before the file is written
        File.Delete(baglantiTxt) : Directory.CreateDirectory(baglantiTxt)
        Try
            Using vt As New FrmVtKur
                vt.Show()
                vt.Radiorestore.Checked = True
                vt.TxtDatasource.Text = TestDb.Sunucu : vt.txtinitialcatalog.Text = "master"
                vt.txtuserid.Text = TestDb.Kullanici : vt.txtpass.Text = TestDb.Parola
                vt.txtpath.Text = bak : vt.txtfilename.Text = TestDb.Ad & "Y"
                Assert.Throws(Of UnauthorizedAccessException)(Sub() vt.BtnTamam.PerformClick())
            End Using
            Module1.Baglanti_Kapat()
            Module1.Baglanti_Ac(TestDb.Sunucu, TestDb.Ad & "Y", TestDb.Kullanici, TestDb.Parola)
            Assert.Equal(FtpAdresi, TestDb.Deger("SELECT Ftp_Adres FROM TBLBLTYDKAYR WHERE Sirket_Kodu = @p0", TestDb.SirketKodu))
        Finally
            Directory.Delete(baglantiTxt)
            Array.ForEach(Dosyalar(Application.StartupPath), AddressOf File.Delete)
        End Try
    End Sub

    <Fact>
    Public Sub Yedek_alinamazsa_hatayi_gosterir_ve_zip_ile_yukleme_yapmaz()
        Sirket(TestDb.SirketKodu)
        ' a backup folder that doesn't exist
        TestDb.Deger("UPDATE TBLSRKT SET YedekAdresi1 = '\yok\' WHERE Sirket_Kodu = @p0", TestDb.SirketKodu)
        Assert.Contains("Cannot open backup device", Yedekle().Single())
        Assert.Empty(Dosyalar(FtpKlasoru))
    End Sub

    <Fact>
    Public Sub Baska_subenin_ftp_adresine_yedek_yuklenmez()
        Sirket("02")
        Assert.Equal({"Yedekleme işlemi başarıyla tamamlanmıştır."}, Yedekle())
        Try
            Assert.Equal(2, Dosyalar(Application.StartupPath).Length)
            Assert.Empty(Dosyalar(FtpKlasoru))
        Finally
            Array.ForEach(Dosyalar(Application.StartupPath), AddressOf File.Delete)
        End Try
    End Sub
End Class
