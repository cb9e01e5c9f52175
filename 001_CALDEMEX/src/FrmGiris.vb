Imports System
Imports System.IO
Imports System.Management
Imports Ionic.Zip
Imports System.Data.SqlClient
Public Class FrmGiris
    ''' <summary>
    ''' Fields for the connection settings, read from Baglanti.txt and hz.dat in Form70_Load and
    ''' passed to Baglanti_Ac; MetroButton1_Click replaces initialcatalog with the typed company
    ''' name before it reconnects.
    ''' </summary>
    Dim i As Integer
    Public KullaniciKodu, datasource, initialcatalog, userid, password As String
    ''' <summary>
    ''' Filled during login from the decrypted Lisansdt columns; Kullanici_Kontrolu later reads
    ''' moduller to decide which menu items to show.
    ''' </summary>
    Public veritabanibilgilabel, moduller, LisansBitis, LisansBaslangic, Sonkapanis As String
    Public P, L, ButtonE As String
    ''' <summary>
    ''' Shared instance used for every EncryptString128Bit and DecryptString128Bit call in this
    ''' form, always with "+" as the second argument.
    ''' </summary>
    Private sifre As Class1 = New Class1
    ''' <summary>
    ''' Set by the disk serial comparison in MetroButton1_Click; as a field it starts False and
    ''' keeps its value between login attempts on the same form instance.
    ''' </summary>
    Dim lisansbasarili As Boolean
    ''' <summary>
    ''' Shows FrmLis and hides this form, the same pair of steps the login path takes when the
    ''' license data is missing or expired.
    ''' </summary>
    Sub Gonder()
        FrmLis.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Runs after a login passes the license checks: it loads the user's permission rows, then asks
    ''' Yetki_Sorgula about codes 2700, 1100 and 1000, and code 1000 decides whether the main window
    ''' opens or the program ends.
    ''' </summary>
    Sub Kullanici_Kontrolu()
        ' Loads this user's permission rows into DataGridView2 before any Yetki_Sorgula call
        ' below.
        Yetkileri_Getir(KullaniciKodu)
        Call Yetki_Sorgula("2700", Yetki_Okc)
        Dim OtotokenOkc As Boolean
        Call Yetki_Sorgula("1100", OtotokenOkc)
        ' Code 1100 only adds the Token_Al call; the rest of the flow does not depend on it.
        If OtotokenOkc = True Then
            Call Token_Al()
        End If
        Dim yetki1000 As Boolean
        Call Yetki_Sorgula("1000", yetki1000)
        If yetki1000 = True Then
            Dim a As Integer
            Dim FaturaGiden As Boolean
            FaturaGiden = False
            ' Walks moduller two characters at a time, e.g. "691426" gives "69", "14", "26"; 69 is
            ' skipped and 14 shows the outgoing invoice menu item. Nothing here sets the item back
            ' to hidden.
            For a = 1 To Len(moduller) Step 2
                Select Case Mid(moduller, a, 2) 'substring rakam a dan gelişen 2 rakam
                    ' The two-character substring is compared with numeric cases, so VB converts
                    ' it to a number first, and "14" matches 14.
                    Case 69, 71, 72
                        Continue For
                    Case 14, 26
                        MDIAna.FaturaGidenKutusuMenuItem.Visible = True
                End Select
            Next
            Me.Hide()
            MDIAna.Show()
        Else
            Dim Dizin As String
            Dizin = Application.ExecutablePath
            ' Without code 1000 the user sees the install path in the message and End stops the
            ' whole process, not just this form.
            MsgBox("Uyarı : " & vbCr & "Kobi Yonetimi Kullanma Yetkiniz Yoktur." & vbCr & "Dizin : " & vbCr & Dizin & vbCr & "Gecerli Modul : Yönetim\Giris", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End
        End If
    End Sub
    ''' <summary>
    ''' Reads every permission code of one user, ordered by Kod, and binds it to DataGridView2
    ''' through a new BindingSource; it replaces whatever the grid held before, including the login
    ''' row put there by MetroButton1_Click.
    ''' </summary>
    Public Sub Yetkileri_Getir(ByVal KullaniciKodu As String)
        Dim bs As New BindingSource
        Dim ds As New DataSet
        Dim sorgu As String
        ' The CASE turns KodV '1' and '0' into the text 'True' and 'False' in the Onay column; any
        ' other KodV has no ELSE branch, so Onay comes back NULL.
        sorgu = " SELECT Kullanici_Kodu " & vbCr &
        " ,Kullanici_Adi " & vbCr &
        " ,Kod " & vbCr &
        " ,case " & vbCr &
        " KodV " & vbCr &
        " when '1' THEN 'True' " & vbCr &
        " when '0' then 'False' " & vbCr &
        " end Onay " & vbCr &
        " FROM TBLYETKI with(nolock) WHERE Kullanici_Kodu=@Kullanici_Kodu ORDER BY Kod ASC"
        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        ' A Nothing user code is sent as an empty string, which matches no user rather than
        ' failing the command.
        komut.Parameters.AddWithValue("@Kullanici_Kodu", If(KullaniciKodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLYETKILER2")
        bs.DataSource = ds.Tables("TBLYETKILER2")
        DataGridView2.DataSource = bs
        DataGridView2.Refresh()
    End Sub
    ''' <summary>
    ''' Writes today's date, encrypted, into Col2 of every TBLCRM row (there is no WHERE clause) and
    ''' then ends the process. The login reads Col2 back as Sonkapanis and refuses to continue when
    ''' it is later than the current date.
    ''' </summary>
    Private Sub MetroButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetroButton2.Click
        Sorgu_Calistir("UPDATE [TBLCRM]   SET [Col2] ='" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "'")
        End
    End Sub
    ''' <summary>
    ''' Reports through its ByRef argument; as written it always yields 0, so the caller's second
    ''' call is never reached.
    ''' </summary>
    Public Sub TraceKontrol(ByRef sonuc As Integer)
        sonuc = 0
    End Sub
    ''' <summary>
    ''' Creates a Backup folder, writes a full backup to each backup path stored for the company,
    ''' then runs the Updatedb script from the resources. The script runs after the Try block, so it
    ''' still runs when a backup throws; the error message is shown first.
    ''' </summary>
    Sub VeritabaniYukselt()
        Try
            If Not Directory.Exists(Application.StartupPath & "\Backup") Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\Backup")
            End If
            Dim Yedek1, Yedek2 As String
            ' An empty result leaves Yedek1 or Yedek2 as "", and the matching backup is then
            ' skipped.
            strdeger_al("SELECT YedekAdresi1 FROM TBLSRKT WHERE Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "YedekAdresi1", "", Yedek1)
            strdeger_al("SELECT YedekAdresi2 FROM TBLSRKT WHERE Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "YedekAdresi2", "", Yedek2)
            ' VtAdi doubles any ] so the name stays valid inside the brackets; VtMetin doubles '
            ' so it can sit inside the quoted file name and backup name.
            Dim VtAdi As String = "[" & Replace(initialcatalog, "]", "]]") & "]"
            Dim VtMetin As String = Replace(initialcatalog, "'", "''")
            If Yedek1 <> "" Then
                ' The stored path is used as a plain prefix, so it must end with a directory
                ' separator. For catalog ABC the file is named ABC-dd.MM.yyyy HH.mm followed by
                ' vergunc.bak, with the colon turned into a dot because a file name cannot hold
                ' one.
                Sorgu_Calistir("BACKUP DATABASE " & VtAdi & " TO DISK ='" & Replace(Yedek1, "'", "''") & VtMetin & "-" & Now.ToString("dd.MM.yyyy HH:mm").Replace(":", ".") & "vergunc.bak' WITH FORMAT , NAME='" & VtMetin & " Yedegi' ")
            End If
            If Yedek2 <> "" Then
                Sorgu_Calistir("BACKUP DATABASE " & VtAdi & " TO DISK ='" & Replace(Yedek2, "'", "''") & VtMetin & "-" & Now.ToString("dd.MM.yyyy HH:mm").Replace(":", ".") & "vergunc.bak' WITH FORMAT , NAME='" & VtMetin & " Yedegi' ")
            End If


            ' This success message is reached only when neither backup command nor the path
            ' lookups threw.
            MsgBox("Yedekleme işlemi başarıyla tamamlanmıştır.", MsgBoxStyle.Information, "Cyletix Yazılım")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Cyletix Yazılım")
        End Try
        Sorgu_Calistir(My.Resources.Updatedb)
    End Sub
    ''' <summary>
    ''' The main login handler, also reached by pressing Enter in the user or password box. It
    ''' reconnects to the chosen company database, offers a schema upgrade, matches this machine's
    ''' disks against Terminaller, checks the user and password, then reads the license rows and
    ''' routes to Kullanici_Kontrolu, FrmLis or an exit.
    ''' </summary>
    Private Sub MetroButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetroButton1.Click
        sirketkodu = txtsubekodu.Text
        initialcatalog = txtsirket.Text
        ' The old connection is closed first so that Baglanti_Ac opens the newly typed catalog.
        Baglanti_Kapat()
        Baglanti_Ac(datasource, initialcatalog, userid, password)
        Dim y1 As Integer
        ' -1 is the fallback from anadeger_al, so it means the company row or year could not be
        ' read rather than a real year.
        anadeger_al("SELECT Calisma_Yili FROM TBLSRKT Where Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "Calisma_Yili", -1, y1)
        If y1 <> -1 Then
            If y1 <> Now.Year Then
                MsgBox(y1 & " Çalışma Yılına Giriş Yapmaktasınız.", , "Cyletix Yazılım")
            End If
        Else
            MsgBox("Çalışma Yılına Ulaşılamadı.", , "Cyletix Yazılım")
        End If
        Dim Eskisurum As String = ""
        strdeger_al("Select version from tblver", "version", "", Eskisurum)
        Dim EskiVer As Version = Nothing
        Dim YeniVer As Version = Nothing
        ' Text after a "+" is dropped before parsing, e.g. "2.1.0+abc" parses as 2.1.0. A stored
        ' version that cannot be parsed counts as 0.0, so any parsable product version counts as
        ' newer and the upgrade is offered.
        If Not Version.TryParse(Split(Eskisurum, "+")(0), EskiVer) Then EskiVer = New Version(0, 0)
        If Version.TryParse(Split(Application.ProductVersion, "+")(0), YeniVer) AndAlso YeniVer > EskiVer Then
            Dim m As Integer = MsgBox("Güncel Sürüm Bulundu.Yüklensin Mi?", vbYesNo, "Güncelleme")
            If m = vbYes Then
                Call VeritabaniYukselt()
                ' The full ProductVersion, including any "+" suffix, is stored, and the split
                ' above ignores that suffix on the next start.
                Sorgu_Calistir("UPDATE [TBLVER] SET [version] = '" & Application.ProductVersion & "'")
            End If
        Else
        End If
        Dim bs As New BindingSource
        Dim ds As New DataSet
        Dim sorgu As String
        ' Loads the company row into DataGridView1; the label built below reads row 0, so a
        ' company code with no row makes that line throw.
        sorgu = "SELECT * FROM TBLSRKT  with(nolock) WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "primil5")
        bs.DataSource = ds.Tables("primil5")
        DataGridView1.DataSource = bs
        DataGridView1.Refresh()
        ' The user name box is overwritten with the name found for this password and company; if
        ' nothing matches it becomes "" and the later lookups use that.
        strdeger_al("SELECT Kullanici_Adi FROM TBLKLLNC WHERE Parola='" & Replace(TextBox6.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "Kullanici_Adi", "", TxtKullaniciAdi.Text)
        veritabanibilgilabel = DataGridView1.Item("Sirket_Adi", 0).Value & " \ " & DataGridView1.Item("Data_Adres", 0).Value & " ( " & DataGridView1.Item("Sirket_Kodu", 0).Value & " ) " & " - " & TxtKullaniciAdi.Text
        ' "-1" is the fallback when no user matches, and it is replaced by the grid value when the
        ' parameterised query below finds a row.
        strdeger_al("SELECT Kullanici_kodu FROM TBLKLLNC  with(nolock) WHERE Kullanici_Adi='" & Replace(TxtKullaniciAdi.Text, "'", "''") & "' AND Parola='" & Replace(TextBox6.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "Kullanici_Kodu", "-1", KullaniciKodu)
        Try
            ' Deleting first turns the append below into a plain overwrite; a missing file makes
            ' the delete throw, and that error is ignored.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\hz.dat")
        Catch ex As Exception

        End Try
        ' Stores catalog, company code and user name separated by single spaces. Form70_Load
        ' splits on spaces, so a value that contains a space shifts the following fields.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\hz.dat", txtsirket.Text + " " + txtsubekodu.Text + " " + TxtKullaniciAdi.Text, True)
        Dim sonuc As Integer
        TraceKontrol(sonuc)
        If sonuc <> 0 Then
            TraceKontrol(sonuc)
        End If
        ' Lists fixed disks through WMI and compares each SerialNumber with every decrypted ID in
        ' Terminaller, both trimmed.
        Dim getDrives As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE MediaType='Fixed hard disk media'")
        Dim getPhysicalDisks As ManagementObject
        Dim str As String
        ' Exit For leaves only the inner row loop, so every disk is checked, and each comparison
        ' overwrites the flag. A disk without a serial number leaves the flag as it was.
        For Each getPhysicalDisks In getDrives.Get()
            For Each kayit As DataRow In Terminaller.Rows
                str = sifre.DecryptString128Bit(kayit("ID"), "+")
                If getPhysicalDisks("SerialNumber") Is Nothing Then
                Else
                    If Trim(getPhysicalDisks("SerialNumber").ToString) = Trim(str) Then
                        lisansbasarili = True
                        Exit For
                    Else
                        lisansbasarili = False
                    End If
                End If

            Next
        Next
        If lisansbasarili = True Then

            Dim bs1 As New BindingSource
            Dim ds1 As New DataSet
            Dim sorgu1 As String
            ' The same credentials are checked again with parameters, and the row count decides
            ' between the license path and the invalid user message.
            sorgu1 = "SELECT * FROM TBLKLLNC  with(nolock) WHERE Kullanici_Adi=@Kullanici_Adi AND Parola=@Parola AND Sirket_Kodu=@Sirket_Kodu"
            Dim komut1 As New SqlClient.SqlCommand(sorgu1, baglanti)
            komut1.Parameters.AddWithValue("@Kullanici_Adi", TxtKullaniciAdi.Text)
            komut1.Parameters.AddWithValue("@Parola", TextBox6.Text)
            komut1.Parameters.AddWithValue("@Sirket_Kodu", txtsubekodu.Text)
            Dim da1 As New SqlClient.SqlDataAdapter(komut1)
            da1.Fill(ds1, "primil")
            bs1.DataSource = ds1.Tables("primil")
            DataGridView2.DataSource = bs1
            DataGridView2.Refresh()
            If DataGridView2.RowCount > 0 Then
                KullaniciKodu = DataGridView2.Item("Kullanici_kodu", 0).Value
                ' Kullanim_Disi is compared as text with "True", so any other value lets the user
                ' continue.
                If Trim(DataGridView2.Item("Kullanim_Disi", 0).Value) <> "True" Then
                    moduller = ""
                    ' Each row overwrites the previous values, so with several license rows only
                    ' the last one counts; with no rows the fields keep "" or their earlier
                    ' values.
                    For Each Deger As DataRow In Lisansdt.Rows()
                        moduller = sifre.DecryptString128Bit(Deger("Col1"), "+")
                        Sonkapanis = sifre.DecryptString128Bit(Deger("Col2"), "+")
                        LisansBitis = sifre.DecryptString128Bit(Deger("Col3"), "+")
                        LisansBaslangic = sifre.DecryptString128Bit(Deger("Col4"), "+")
                        ButtonE = sifre.DecryptString128Bit(Deger("Col5"), "+")
                    Next
                    ' A missing expiry or a missing Col2 date sends the user to FrmLis before any
                    ' date is parsed.
                    If LisansBitis = "" Or Sonkapanis = "" Then
                        FrmLis.Show()
                        Me.Hide()
                        Exit Sub

                    Else
                        If Format(CDate(LisansBitis), "yyyy-MM-dd") = "" Then
                            Me.Hide()
                            FrmLis.Show()
                        ElseIf Format(CDate(LisansBitis), "yyyy-MM-dd") >= Format(Now, "yyyy-MM-dd") Then
                            ' An expiry equal to Date.MaxValue hides the day counter and its
                            ' labels instead of showing a remaining-day count.
                            If Format(CDate(LisansBitis), "yyyy-MM-dd") <> Format(Date.MaxValue, "yyyy-MM-dd") Then
                                MDIAna.ToolStripStatusGunSayisi.Text = DateDiff(DateInterval.Day, Date.Now, CDate(LisansBitis))
                                ' DateDiff counts whole days from now to the expiry, so 12 days
                                ' left shows 12 and, being under 30, starts the warning timer on
                                ' the main window.
                                If (30 > DateDiff(DateInterval.Day, Date.Now, CDate(LisansBitis))) = True Then
                                    MDIAna.TimerGunUyari.Start()
                                End If
                                MDIAna.ToolStripStatusGunSayisi.Visible = True
                                MDIAna.ToolStripStatusEtiket.Visible = True
                                MDIAna.ToolStripStatusEtiket2.Visible = True
                            Else
                                MDIAna.ToolStripStatusGunSayisi.Visible = False
                                MDIAna.ToolStripStatusEtiket.Visible = False
                                MDIAna.ToolStripStatusEtiket2.Visible = False
                            End If
                            ' Sonkapanis holds the date that MetroButton2 wrote, so it is later
                            ' than today only when the current date reads earlier than that saved
                            ' date.
                            If Format(CDate(Sonkapanis), "yyyy-MM-dd") > Format(Now, "yyyy-MM-dd") Then
                                Dim Dizin As String
                                Dizin = Application.ExecutablePath
                                MsgBox("Uyarı : " & vbCr & "1 : Kullanım Sureniz Dolmustur. Lütfen Yetkiliye Ulaşınız1" & vbCr & "Dizin : " & vbCr & Dizin & vbCr & "Gecerli Modul : Yönetim\Giris", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                                Me.Hide()
                                FrmLis.Show()
                            Else
                                Kullanici_Kontrolu()
                            End If

                        ElseIf Format(CDate(LisansBitis), "yyyy-MM-dd") <= Format(Now, "yyyy-MM-dd") Then
                            Dim Dizin As String
                            Dizin = Application.ExecutablePath
                            MsgBox("Uyarı : " & vbCr & "2 : Kullanım Sureniz Dolmustur. Lütfen Yetkiliye Ulaşınız" & vbCr & "Dizin : " & vbCr & Dizin & vbCr & "Gecerli Modul : Yönetim\Giris", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                            Me.Hide()
                            FrmLis.Show()
                        End If
                    End If
                    ' Every branch that did not exit hides this form at the end, including after
                    ' Kullanici_Kontrolu has shown the main window.
                    Me.Hide()
                Else
                    Dim Dizin As String
                    Dizin = Application.ExecutablePath
                    MsgBox("Uyarı : " & vbCr & "Program Kullanımınız Devre Dısı Bırakılmıstır" & vbCr & "Dizin : " & vbCr & Dizin & vbCr & "Gecerli Modul : Yönetim\Giris", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                    End
                End If
            Else
                Dim Dizin As String
                Dizin = Application.ExecutablePath
                MsgBox("Uyarı : " & vbCr & "Kullanıcı Adı / Sifre Gecersiz " & vbCr & "Dizin : " & vbCr & Dizin & vbCr & "Gecerli Modul : Yönetim\Giris", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                ' Bad credentials leave this form open so the user can try again.
                Exit Sub

            End If
        Else
            ' No disk serial matched Terminaller, so the user goes to FrmLis without any user or
            ' license check.
            FrmLis.Show()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the company row and rebuilds the label without the user name; any error, including a
    ''' missing company row, is swallowed.
    ''' </summary>
    Private Sub ComboBox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim bs1 As New BindingSource
            Dim ds1 As New DataSet
            Dim sorgu1 As String
            sorgu1 = "SELECT * FROM TBLSRKT  with(nolock) WHERE Sirket_Kodu=@Sirket_Kodu"
            Dim komut1 As New SqlClient.SqlCommand(sorgu1, baglanti)
            komut1.Parameters.AddWithValue("@Sirket_Kodu", txtsubekodu.Text)
            Dim da1 As New SqlClient.SqlDataAdapter(komut1)
            da1.Fill(ds1, "primil5")
            bs1.DataSource = ds1.Tables("primil5")
            DataGridView1.DataSource = bs1
            DataGridView1.Refresh()
            veritabanibilgilabel = DataGridView1.Item("Sirket_Adi", 0).Value & " \ " & DataGridView1.Item("Data_Adres", 0).Value & " ( " & DataGridView1.Item("Sirket_Kodu", 0).Value & " ) "
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtKullaniciAdi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtKullaniciAdi.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in either box runs the same handler as the login button, with 0 as sender.
            MetroButton1_Click(0, e)
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.Enter Then
            MetroButton1_Click(0, e)
        End If
    End Sub

    ''' <summary>
    ''' Sets the gray placeholder in the password box, reads Baglanti.txt and hz.dat, opens the
    ''' connection, and fills the company, code and user boxes and the logo from the last saved
    ''' login.
    ''' </summary>
    Private Sub Form70_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox6.ForeColor = Color.Gray
        TextBox6.Text = "Lütfen Şifre Giriniz..."
        ' An empty PasswordChar lets the placeholder show as plain text; the focus handlers switch
        ' it back to "*".
        TextBox6.PasswordChar = ""
        Dim baglantistring, sirketstring As String
        Try
            baglantistring = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Baglanti.txt")
        Catch ex As Exception
            ' Eight spaces split into nine empty strings, so the index reads below do not throw on
            ' a missing file, and Baglanti_Ac then receives empty values.
            baglantistring = "        "
        End Try
        sirketstring = "        "
        Try
            sirketstring = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\hz.dat")
        Catch ex As Exception
            sirketstring = "        "
        End Try

        Dim sirketsube() As String = sirketstring.Split(" ")
        Try
            Dim baglantistring2() As String = baglantistring.Split(" ")
            ' Baglanti.txt fields are space separated: 0 is the server, 2 the user id, 3 the
            ' password and 4 the flag below; field 1 is not read, and the catalog comes from
            ' hz.dat instead.
            datasource = baglantistring2(0)
            initialcatalog = sirketsube(0)
            userid = baglantistring2(2)
            password = baglantistring2(3)
            Dim guncellemekontrol As String = baglantistring2(4)
            ' With the flag "False", a second running process with this name makes the new
            ' instance close itself.
            If guncellemekontrol = "False" Then
                Dim proc() As Process = Process.GetProcessesByName("Cyletix Innovation")
                If proc.Count > 1 Then
                    MessageBox.Show("Uygulama Arkaplanda Çalışıyor,Tekrar Açamazsınız", "Uyarı !!!", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2)
                    Me.Close()
                End If
            End If
            Baglanti_Ac(datasource, initialcatalog, userid, password)
        Catch ex As Exception
            ' A failure here, including a short Baglanti.txt, hides the login form and opens the
            ' database settings form instead.
            Me.Hide()
            MsgBox("Sorunla Karşılaşıldı" & vbCr & ex.Message)
            FrmVtIslemleri.Show()
            Exit Sub
        End Try

        Try
            txtsirket.Text = sirketsube(0)
            txtsubekodu.Text = sirketsube(1)
            TxtKullaniciAdi.Text = sirketsube(2)
            Dim Resimadi, Resimadres, tabloadi As String

            ' tabloadi is never assigned, so it joins as an empty string and the query reads
            ' TBLSRKT directly.
            strdeger_al("SELECT Resim FROM " & tabloadi & "TBLSRKT WHERE Sirket_Kodu='" & Replace(txtsubekodu.Text, "'", "''") & "'", "Resim", "", Resimadi)
            Resimadres = Application.StartupPath & "\" & Resimadi
            Try
                ' The logo file name comes from the company row and is loaded from the program
                ' folder; a missing file is reported but does not stop the login form.
                PictureBox1.Image = Bitmap.FromFile(Resimadres)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception

        End Try
        TextBox6.Focus()
    End Sub

    ''' <summary>
    ''' Clears the placeholder and switches to masked black text when the box gets focus; typed text
    ''' is kept.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then
            TextBox6.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Restores the gray unmasked placeholder when the box is left empty.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.LostFocus
        If TextBox6.Text = "" Then
            TextBox6.PasswordChar = ""
            TextBox6.ForeColor = Color.Gray
            TextBox6.Text = "Lütfen Şifre Giriniz..."
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each keypad button clears the placeholder first so the digit does not append to it, then
        ' appends its digit with masking on.
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "1"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "2"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "3"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "4"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "5"
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "6"
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "7"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "8"
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "9"
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If TextBox6.Text = "Lütfen Şifre Giriniz..." Then TextBox6.Clear()
        TextBox6.ForeColor = Color.Black
        TextBox6.PasswordChar = "*"
        TextBox6.Text = TextBox6.Text & "0"
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TextBox6.Clear()
    End Sub

    ''' <summary>
    ''' Removes the last character; on an empty box Remove gets -1 and throws
    ''' ArgumentOutOfRangeException, which is ignored.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Try
            TextBox6.Text = TextBox6.Text.Remove((Len(TextBox6.Text) - 1), 1) ' Remove 1 Last Digit
        Catch ex As ArgumentOutOfRangeException
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the first split panel at half the width and centres Panel1 inside
    ''' SplitContainer2.Panel1; the halves are Doubles rounded when converted to Integer, e.g. a 500
    ''' wide panel and a 300 wide Panel1 give an x of 100.
    ''' </summary>
    Private Sub Form70_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        SplitContainer1.Panel1.Width = SplitContainer1.Width / 2
        Panel1.Location = New Point((SplitContainer2.Panel1.Width - Panel1.Width) / 2, (SplitContainer2.Panel1.Height - Panel1.Height) / 2)
    End Sub

    ''' <summary>
    ''' Recentres Panel1 on every size change, while the split width is reset only when a resize
    ''' ends.
    ''' </summary>
    Private Sub Form70_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Panel1.Location = New Point((SplitContainer2.Panel1.Width - Panel1.Width) / 2, (SplitContainer2.Panel1.Height - Panel1.Height) / 2)
    End Sub
End Class
