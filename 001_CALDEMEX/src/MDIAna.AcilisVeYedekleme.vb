' Code behind the main MDI window: the backup command, startup permission checks, the clock
' labels, stock warnings and the buttons that open child forms and reports. Most buttons follow
' one pattern: Yetki_Sorgula fills a Boolean for a permission code, and the form opens only when
' that flag is True; otherwise the same refusal message appears. Company-scoped values are read
' through SirketDegeriGetir, which binds the company code typed on FrmGiris and runs on the shared
' connection baglanti. Yedekle chains a server-side BACKUP, local zipping with Ziple and an
' optional FTP upload, all tied together by one timestamp. The fields seri, kod1, ayrac and kod2
' carry document numbers from Numara_Getir to Numara_Kaydet.
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports Ionic.Zip
Imports Tulpep.NotificationWindow
Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    Private Sub OnerimVarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnerimVarToolStripMenuItem.Click
        FrmGeriBildirim.Show()
    End Sub

    Private Sub YedeklemeIslemiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YedeklemeIslemiToolStripMenuItem.Click
        Yedekle()
    End Sub
    ''' <summary>
    ''' Backs up the current database to up to two folders, zips each .bak beside it, then uploads
    ''' the zips by FTP if an FTP address is stored. Each stored folder is used only when it is
    ''' non-empty, so a company with no folders set gets only the success message.
    ''' </summary>
    Sub Yedekle()
        Dim yedekyer1 As String
        Dim yedekyer2 As String
        ' The time is taken once, so the .bak, the .zip and the FTP name are the same file's names
        ' however long the backup and its message take. The ':' of HH:mm becomes '.', because ':'
        ' is not allowed in Windows file names; 14:07 gives 14.07.
        Dim yedekzamani As String = Now.ToString("dd.MM.yyyy HH:mm").Replace(":", ".")
        ' Only directory creation, the folder lookups and the BACKUP statements are inside this
        ' Try. An error here shows its message and leaves through Exit Sub, so no zipping or
        ' upload is tried. Exceptions from Ziple or the FTP steps are not caught here.
        Try
            ' Only the default Backup folder under the program directory is created here. The
            ' folders read from TBLSRKT are not created, so they must already exist.
            If Directory.Exists(Application.StartupPath & "\Backup") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Backup")

            End If
            yedekyer1 = CStr(SirketDegeriGetir("SELECT YedekAdresi1 FROM TBLSRKT WHERE Sirket_Kodu=@SirketKodu", ""))
            ' The stored value is appended directly to the program path, and the file name is
            ' appended directly after it. The stored value must therefore start and end with a
            ' separator. For example, "\Backup\" gives <startup>\Backup\<catalog>-<time>.bak.
            If yedekyer1 <> "" Then yedekyer1 = Application.StartupPath & yedekyer1
            yedekyer2 = CStr(SirketDegeriGetir("SELECT YedekAdresi2 FROM TBLSRKT WHERE Sirket_Kodu=@SirketKodu", ""))
            If yedekyer2 <> "" Then yedekyer2 = Application.StartupPath & yedekyer2
            If yedekyer1 = "" Then
            Else
                ' BACKUP DATABASE writes the file on the machine running SQL Server. Ziple later
                ' reads the same path from this program's machine, so both must resolve to the
                ' same place. WITH FORMAT starts a fresh media set in that file.
                Sorgu_Calistir("BACKUP DATABASE " & FrmGiris.initialcatalog & " TO DISK ='" & yedekyer1 & FrmGiris.initialcatalog & "-" & yedekzamani & ".bak' WITH FORMAT , NAME='" & FrmGiris.initialcatalog & " Yedegi' ")
            End If
            If yedekyer2 = "" Then
            Else
                Sorgu_Calistir("BACKUP DATABASE " & FrmGiris.initialcatalog & " TO DISK ='" & yedekyer2 & FrmGiris.initialcatalog & "-" & yedekzamani & ".bak' WITH FORMAT , NAME='" & FrmGiris.initialcatalog & " Yedegi' ")
            End If

            ' The success message appears once the BACKUP statements finish, before zipping and
            ' uploading begin. The user can therefore see it while those later steps still run or
            ' fail.
            MsgBox("Yedekleme işlemi başarıyla tamamlanmıştır.", MsgBoxStyle.Information, "Cyletix Yazılım")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Cyletix Yazılım")
            Exit Sub
        End Try
        If yedekyer1 = "" Then
        Else
            ' The .zip is written next to its .bak with the same base name and timestamp. The FTP
            ' code below opens exactly this path.
            Ziple(yedekyer1 & FrmGiris.initialcatalog & "-" & yedekzamani & ".bak", yedekyer1 & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip")
        End If
        If yedekyer2 = "" Then
        Else
            Ziple(yedekyer2 & FrmGiris.initialcatalog & "-" & yedekzamani & ".bak", yedekyer2 & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip")
        End If
        Dim ftpyer As String
        ' An empty or missing Ftp_Adres turns off the whole upload branch. The user name and
        ' password are read only when an address exists.
        ftpyer = CStr(SirketDegeriGetir("SELECT Ftp_Adres FROM TBLBLTYDKAYR WHERE Sirket_Kodu=@SirketKodu", ""))

        If ftpyer = "" Then

        Else
            Dim kullanici As String
            kullanici = CStr(SirketDegeriGetir("SELECT Kullanici_Adi FROM TBLBLTYDKAYR WHERE Sirket_Kodu=@SirketKodu", ""))
            Dim sifre As String
            sifre = CStr(SirketDegeriGetir("SELECT Sifre FROM TBLBLTYDKAYR WHERE Sirket_Kodu=@SirketKodu", ""))
            Dim request As FtpWebRequest = CType(WebRequest.Create(ftpyer & "/" & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip"), FtpWebRequest)
            request.Credentials = New NetworkCredential(kullanici, sifre)
            request.Method = WebRequestMethods.Ftp.UploadFile
            If yedekyer1 = "" Then
            Else
                Using sourceStream As Stream = File.OpenRead(yedekyer1 & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip")
                    Using destinationStream As Stream = request.GetRequestStream()
                        ' The zip is streamed straight into the upload request stream. The request
                        ' is completed when the Using blocks dispose that stream.
                        sourceStream.CopyTo(destinationStream)
                    End Using
                End Using
            End If

            If yedekyer2 = "" Then
            Else
                ' A FtpWebRequest can be sent only once, so the second zip needs a newly created
                ' request with its credentials and method set again. It targets the same remote
                ' file name as the first upload.
                request = CType(WebRequest.Create(ftpyer & "/" & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip"), FtpWebRequest)
                request.Credentials = New NetworkCredential(kullanici, sifre)
                request.Method = WebRequestMethods.Ftp.UploadFile
                Using sourceStream As Stream = File.OpenRead(yedekyer2 & FrmGiris.initialcatalog & "-" & yedekzamani & ".zip")
                    Using destinationStream As Stream = request.GetRequestStream()
                        sourceStream.CopyTo(destinationStream)
                    End Using
                End Using
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes one file into a new zip archive. The empty directory argument to AddFile places the
    ''' file at the archive root, without the folders from SourcePath.
    ''' </summary>
    Sub Ziple(ByVal SourcePath As String, ByVal DestinationPath As String)
        Using zip As New ZipFile
            zip.AddFile(SourcePath, "")
            zip.Save(DestinationPath)
        End Using

    End Sub
    Private Function SirketDegeriGetir(sorgu As String, varsayilan As Object) As Object
        Using komut As New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim sonuc As Object = komut.ExecuteScalar()
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then
                Return varsayilan
            End If
            Return sonuc
        End Using
    End Function
    Private Sub ProgramHakkındaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramHakkındaToolStripMenuItem.Click
        SplashScreen1.Show()
    End Sub

    Private Sub VeritabanıIslemleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VeritabanıIslemleriToolStripMenuItem.Click
        FrmVtKur.Show()
    End Sub
    ''' <summary>
    ''' Sets menu and button visibility from permissions, fills the clock labels, then shows stock
    ''' popups if the company has them switched on. One Boolean is reused for each menu check, so
    ''' each Visible line reads the result of the check just before it.
    ''' </summary>
    Private Sub MDIAna_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim yetki As Boolean
        'STOK MENÜ YETKİ KONTROL
        Yetki_Sorgula("100", yetki)
        StokToolStripMenuItem.Visible = yetki
        'CARİ MENÜ YETKİ KONTROL
        Yetki_Sorgula("200", yetki)
        CariToolStripMenuItem.Visible = yetki
        'FATURA MENÜ YETKİ KONTROL
        Yetki_Sorgula("300", yetki)
        FaturaToolStripMenuItem.Visible = yetki
        'KASA MENÜ YETKİ KONTROL
        Yetki_Sorgula("500", yetki)
        KasaToolStripMenuItem.Visible = yetki
        'Hızlı satış Menü yetki kontrol
        Yetki_Sorgula("800", yetki)
        HizliSatisToolStripMenuItem.Visible = yetki
        'Admin Yetkisi kontrol
        Dim adminYetkiliMi As Boolean
        Yetki_Sorgula("1", adminYetkiliMi)
        ' The non-admin case runs after the earlier checks. It hides the cash menu even when that
        ' menu's own check passed. With two buttons hidden, the quick-sale and exit buttons are
        ' moved left to close the gap.
        If adminYetkiliMi = False Then
            KasaToolStripMenuItem.Visible = False
            HızlıSatısFisleriToolStripMenuItem.Visible = False
            ToolsMenu.Visible = False
            BtnKasaislemler.Visible = False
            BtnZrapor.Visible = False
            BtnHizliSatis.Location = New Point(327, 3)
            BtnCikis.Location = New Point(408, 3)
        End If

        ' Fills the clock labels at once, so they are not blank before Timer1 first fires.
        Tarih()
        Dim durum1 As Boolean
        ' A missing or NULL setting falls back to False, so the warning stays off unless the
        ' column holds a true value.
        durum1 = CBool(SirketDegeriGetir("SELECT KSUyarisi FROM TBLSRKT WHERE Sirket_Kodu=@SirketKodu", False))
        If durum1 Then
            Kritikseviyeuyarisiver()
        End If

        Dim durum2 As Boolean
        durum2 = CBool(SirketDegeriGetir("SELECT TETTUyarisi FROM TBLSRKT WHERE Sirket_Kodu=@SirketKodu", False))
        If durum2 Then
            TETTuyarisiver()
        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Tarih()
    End Sub
    ''' <summary>
    ''' Refreshes the date and time labels from Now. The month name and day name follow the current
    ''' culture, so they appear in the user's Windows language.
    ''' </summary>
    Sub Tarih()
        Dim dilBilgisi = Globalization.CultureInfo.CurrentCulture
        lblgun.Text = Format(Now, "dd")
        lblayyil.Text = Format(Now, "MMMM yyyy")
        Dim gun As DayOfWeek = dilBilgisi.Calendar.GetDayOfWeek(Date.Today)
        lblgunadi.Text = dilBilgisi.DateTimeFormat().GetDayName(gun)
        lblsaat.Text = Format(Now, "HH:mm")
        lblsaniye.Text = Format(Now, "ss")
    End Sub
    Private Sub BtnStokKarti_Click(sender As Object, e As EventArgs) Handles BtnStokKarti.Click
        Dim yetki As Boolean
        Yetki_Sorgula("151", yetki)
        If yetki = True Then
            ' This form is opened without MdiParent, so it appears as a separate window rather
            ' than a tiled child.
            FrmHizliStokKarti.Show()

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If

    End Sub

    Private Sub BtnCarikart_Click(sender As Object, e As EventArgs) Handles BtnCarikart.Click
        Dim yetki As Boolean
        Yetki_Sorgula("201", yetki)
        If yetki = True Then
            FrmCariKart.MdiParent = Me
            FrmCariKart.Show()
            ' Tiling vertically after Show rearranges every open child form side by side,
            ' including the one just opened.
            Me.LayoutMdi(MdiLayout.TileVertical)

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If


    End Sub

    Private Sub Btnalimfatura_Click(sender As Object, e As EventArgs) Handles Btnalimfatura.Click
        Dim yetki As Boolean
        Yetki_Sorgula("314", yetki)
        If yetki = True Then
            FrmAlimFaturasi.MdiParent = Me
            FrmAlimFaturasi.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
            FrmAlimFaturasi.TxtIslemNo.Text = IslemNoGetir()
            ' Numara_Getir fills the shared fields seri, kod1, ayrac and kod2, which are then
            ' passed to Numara_Kaydet. Numara_Kaydet is called as soon as the form opens, not when
            ' the invoice is saved. The text box shows the four parts joined with no extra
            ' separator.
            Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
            FrmAlimFaturasi.txtfaturano.Text = seri & kod1 & ayrac & kod2


        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If


    End Sub

    Private Sub Btnsatisfatura_Click(sender As Object, e As EventArgs) Handles Btnsatisfatura.Click
        Dim yetki As Boolean
        Yetki_Sorgula("314", yetki)
        If yetki = True Then
            FrmSatisFaturasi.MdiParent = Me
            FrmSatisFaturasi.StartPosition = FormStartPosition.Manual
            FrmSatisFaturasi.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
            FrmSatisFaturasi.TxtIslemNo.Text = IslemNoGetir()
            ' The explicit location is set after LayoutMdi, so it replaces the position tiling
            ' gave this form. The Manual start position is what lets the value take effect.
            FrmSatisFaturasi.Location = New Point(10, 10)
            Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
            FrmSatisFaturasi.txtfaturano.Text = seri & kod1 & ayrac & kod2

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If

    End Sub

    Private Sub BtnKasaislemler_Click(sender As Object, e As EventArgs) Handles BtnKasaislemler.Click
        Dim yetki As Boolean
        Yetki_Sorgula("504", yetki)
        If yetki = True Then
            FrmKasaIslemleri.MdiParent = Me
            FrmKasaIslemleri.StartPosition = FormStartPosition.Manual
            FrmKasaIslemleri.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If

    End Sub

    Private Sub BtnHizliSatis_Click(sender As Object, e As EventArgs) Handles BtnHizliSatis.Click

        Dim yetki As Boolean
        Yetki_Sorgula("801", yetki)

        If yetki = True Then
            Dim parametreTamMi As Boolean
            ' The flag filled by TeraziPortBilgileriGetir must be True before the sales screen may
            ' open. A False value stops here with a request to edit the quick-sale parameters.
            TeraziPortBilgileriGetir(parametreTamMi)
            If parametreTamMi = False Then
                MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
                Exit Sub
            End If
            ' A new shift is offered only when CalismaZamaniIcinde returns False. Answering No or
            ' Cancel skips shift creation, but the sales screen still opens below.
            If CalismaZamaniIcinde() = False Then
                Dim gelen = MsgBox("Uyarı : " & vbCr & "Yeni Vardiya Oluşturulacaktır. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Hızlı Satış\Vardiya", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "© Cyletix Yazılım")
                If gelen = MsgBoxResult.Yes Then
                    Numara_Getir("VARDIYA", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    Numara_Kaydet(seri, kod1, ayrac, kod2, "VARDIYA", FrmGiris.txtsubekodu.Text)
                    Dim vardiyano = seri & kod1 & ayrac & kod2
                    ' The batch first clears Focus on every shift of the company, then inserts the
                    ' new one with Focus set. This leaves the new shift as the only focused one.
                    ' VB writes the Booleans as 'False' and 'True', which SQL Server converts to
                    ' bit. The time is written as a yyyy-MM-dd HH:mm:ss literal.
                    Dim kod3 = "UPDATE [TBLVARD] SET [Focus]='" & False & "' WHERE Sirket_Kodu=@SirketKodu " &
                    " INSERT INTO [TBLVARD] ([Vardiya_No],[Kasiyer_Ad_Soyad],[Tarih],[Modul],[Sirket_Kodu],[Focus]) VALUES (@VardiyaNo,@KasiyerAdSoyad,'" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "','HIZLI SATIS',@SirketKodu,'" & True & "')"

                    Dim komuttt As New SqlCommand(kod3, baglanti)
                    komuttt.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                    komuttt.Parameters.AddWithValue("@VardiyaNo", vardiyano)
                    ' The cashier column gets the shift number plus the creation time, for example
                    ' "<shift no> - dd-MM-yyyy HH:mm:ss".
                    komuttt.Parameters.AddWithValue("@KasiyerAdSoyad", vardiyano & " - " & Format(Now(), "dd-MM-yyyy HH:mm:ss"))
                    komuttt.ExecuteNonQuery()
                    MsgBox("Yeni Vardiya İşlemi Tamamlandı.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                End If
            End If

            ' TabKontrol is called before Show, so the sales screen is prepared before it becomes
            ' visible.
            FrmSatisEkrani.TabKontrol()
            FrmSatisEkrani.Show()

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If






    End Sub

    Private Sub BtnCikis_Click(sender As Object, e As EventArgs) Handles BtnCikis.Click
        Kapanmakta()
    End Sub

    Private Sub BtnZrapor_Click(sender As Object, e As EventArgs) Handles BtnZrapor.Click
        Dim yetki As Boolean
        Yetki_Sorgula("1", yetki)
        If yetki = True Then
            ' Vardiya_No is the displayed member, so ComboBox1.Text later holds the shift number
            ' that BtnTamamVardiya passes to the Z report.
            ComboBox1.DisplayMember = "Vardiya_No"
            ComboBox1.ValueMember = "Kasiyer_Ad_Soyad"
            ComboBox1.DataSource = Vardiyalar()
            ' The panel's corner is placed at a third of the form's size. The division gives a
            ' Double that is converted to Integer, so a width of 1000 gives X = 333.
            MetroPanel3.Location = New Point(Width / 3, Height / 3)
            MetroPanel3.Visible = True


        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub MetroButton1_Click(sender As Object, e As EventArgs) Handles BtnTamamVardiya.Click
        ' Builds and shows the Z report for the shift number selected in the combo box, then hides
        ' the selection panel.
        ZRaporu_Hazırla("show", ComboBox1.Text)
        MetroPanel3.Visible = False
    End Sub

    Private Sub MetroButton2_Click(sender As Object, e As EventArgs) Handles BtnKapatVardiya.Click
        MetroPanel3.Visible = False
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' MdiChildren returns an array, so closing forms during the loop does not change the
        ' collection being iterated.
        For Each childForm As Form In Me.MdiChildren
            childForm.Close()
        Next
    End Sub
    Sub Kritikseviyeuyarisiver()
        Dim sorgu As String
        ' Counts the rows the table-valued function returns for the company. Any count above zero
        ' shows the popup.
        sorgu = "SELECT COUNT(Stokkodu) FROM [dbo].[fn_KritikSeviyeKontrol] (@SirketKodu)"
        Dim tankrit As String = sorgu
        Dim komut0 As New SqlCommand(tankrit, baglanti)
        komut0.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim krit As Integer = komut0.ExecuteScalar

        If krit > 0 Then
            YeniMesaj("Kritik Seviye Uyarısı", "Miktarı, kritik seviyenin altına düşen ürünler vardır." & vbCr & " Stok > Raporlar > Kritik Seviye Stok Raporu")

        End If

    End Sub
    Sub TETTuyarisiver()

        Dim adet As Integer
        ' COUNT(*) returns a number even when no row matches. The -1 default applies only if no
        ' value comes back, and it also keeps the popup off.
        adet = CInt(SirketDegeriGetir("SELECT COUNT(*) sayi FROM TBLSTOK WHERE  GETDATE()>TETT AND Sirket_Kodu=@SirketKodu", -1))


        If adet > 0 Then
            YeniMesaj("TETT/SKT Uyarısı", "Son kullanım tarihi geçmiş ürünler vardır." & vbCr & "Lütfen kontrol ediniz." & vbCr & " Stok > Raporlar > TETT - SKT Geçen Ürünler Raporu")

        End If
    End Sub
    Sub YeniMesaj(baslik As String, mesaj As String)


        ' A new notifier is created on each call, so the two startup warnings can show as separate
        ' popups.
        Dim popupNotifier1 As New PopupNotifier
        popupNotifier1.Image = My.Resources.info__2_
        popupNotifier1.TitleText = baslik
        popupNotifier1.ContentText = mesaj
        popupNotifier1.Popup()


    End Sub

    Private Sub SatışRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatışRaporuToolStripMenuItem.Click

        Dim yetki As Boolean
        Yetki_Sorgula("833", yetki)

        'Yetkisi varsa verilen sorguya göre raporu düzenle göster
        If yetki = True Then
            VardiyaSatisRaporu_Hazırla("show")

        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If
    End Sub
    ''' <summary>
    ''' Loads the shift sales report template, binds the query result to it, then either shows the
    ''' report or opens the designer. Any value of goruntu other than "show" opens the designer.
    ''' </summary>
    Sub VardiyaSatisRaporu_Hazırla(goruntu As String)
        Dim bagla As New BindingSource
        Dim dstk As New DataSet

        Dim sorgu As String
        ' Rows are grouped per day, month, cash register, currency and company. The CASE turns the
        ' month number into a Turkish month name. HAVING filters on Sirket_Kodu, which is in the
        ' GROUP BY, so each remaining group belongs to the given company. Only rows with F=0 are
        ' summed.
        sorgu = " SELECT      CONVERT(date,isl.Tarih,104), SUM(isl.Borc) AS Toplam_Borc,  " & vbCr &
                " CASE MONTH(isl.Tarih) " & vbCr &
                " WHEN '1' THEN 'OCAK' " & vbCr &
                " WHEN '2' THEN 'SUBAT' " & vbCr &
                " WHEN '3' THEN 'MART' " & vbCr &
                " WHEN '4' THEN 'NISAN' " & vbCr &
                " WHEN '5' THEN 'MAYIS' " & vbCr &
                " WHEN '6' THEN 'HAZIRAN' " & vbCr &
                " WHEN '7' THEN 'TEMMUZ' " & vbCr &
                " WHEN '8' THEN 'AGUSTOS' " & vbCr &
                " WHEN '9' THEN 'EYLÜL' " & vbCr &
                " WHEN '10' THEN 'EKİM' " & vbCr &
                " WHEN '11' THEN 'KASIM' " & vbCr &
                " WHEN '12' THEN 'ARALIK' " & vbCr &
                " ELSE 'BILINMIYOR' END AS AYLAR , " & vbCr &
                " ks.Kasa_Adi , " & vbCr &
                " ks.Doviz_Turu " & vbCr &
                " ,isl.Sirket_Kodu FROM        dbo.TBLKASAISL isl " & vbCr &
                " INNER JOIN TBLKASA ks ON isl.Kasa_Kodu=ks.kasa_kodu " & vbCr &
                " WHERE (F=0)  " & vbCr &
                " GROUP BY  CONVERT(date,Tarih,104),MONTH(isl.Tarih),ks.Kasa_Adi,ks.Doviz_Turu,isl.Sirket_Kodu  " & vbCr &
                "    HAVING(isl.Sirket_Kodu = @SirketKodu) " &
                "  ORDER BY CONVERT(date,isl.Tarih,104) DESC "

        Dim cmtk As New SqlCommand(sorgu, baglanti)
        cmtk.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim datask As New SqlDataAdapter(cmtk)
        cmtk.ExecuteNonQuery()
        Dim tabletk As New DataTable
        datask.Fill(tabletk)
        ' report1 is a shared field, and each call replaces it with a new report.
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\VardiyaSatisRpr.frx")
        ' The name "Kasa Toplamları" must match the data source name inside the .frx file, because
        ' GetDataSource looks it up by that name before enabling it.
        report1.RegisterData(tabletk, "Kasa Toplamları")
        report1.GetDataSource("Kasa Toplamları").Enabled = True
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub
    Private Sub DovizMenuItem_Click(sender As Object, e As EventArgs) Handles DovizMenuItem.Click
        ' The currency card opens as an MDI child with no permission check.
        FrmDovizKarti.MdiParent = Me
        FrmDovizKarti.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MenuItemSatisFisiIptal_Click_1(sender As Object, e As EventArgs) Handles MenuItemSatisFisiIptal.Click
        Dim yetki As Boolean
        Yetki_Sorgula("840", yetki)
        If yetki = True Then
            FrmIptal.MdiParent = Me
            FrmIptal.Text = "Hızlı Satış Fişi Iptal İşlemi"
            ' The other document types are disabled and the quick-sale slip option is preselected,
            ' so this form can only cancel quick-sale slips.
            FrmIptal.RadioFatura.Enabled = False
            FrmIptal.RadioIrsaliye.Enabled = False
            FrmIptal.RadioSiparis.Enabled = False
            FrmIptal.RadioHizliSatisFisi.Checked = True
            FrmIptal.Show()
            ' Focus is set after Show because a control can take focus only once its form is
            ' visible.
            FrmIptal.TxtNo.Focus()
        Else

            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If

    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
        ' The rapor field picks which report to build, compared against exact strings. Each branch
        ' passes the text of the focused list item as the report's parameter.
        If rapor = "kritikseviye" Then
            ' FocusedItem is Nothing when no item has focus; the error is then shown.
            ListView1.Select()
            KritikSeviyeStokRaporuHazirla(ListView1.FocusedItem.Text, "show")

        End If
        If rapor = "teraziürünleri" Then
            ListView1.Select()
            ' Builds the scale products report for the focused item, in show mode.
            Terazi_Raporu_Hazırla(ListView1.FocusedItem.Text, "show")
        End If

        If rapor = "TETT-SKT Raporu" Then
            ListView1.Select()
            ' Builds the TETT/SKT report for the focused item, in show mode.
            TETTSKTRaporuHazirla(ListView1.FocusedItem.Text, "show")

        End If
        Catch ex As Exception
            ' Any error from selecting an item or building a report is shown as its plain message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
