Imports System.data.sqlclient
Imports System.Management
Public Class Form64
    Private Player As New System.Media.SoundPlayer
    ''' <summary>
    ''' Encrypts and decrypts every license value that this form reads or writes. Every call passes
    ''' "+" as the second argument.
    ''' </summary>
    Dim sifre As New Class1
    Dim kapat As Integer
    Dim ButtonE, LisansKontrol As String
    Dim bt As Date
    Dim prolsif As String, SonBitT As Date
    Dim kullanicisayisi, sirketsayisi As Integer, modul1, Modultoplami As String
    ''' <summary>
    ''' g holds the GUID made in LisansNoOlustur, and gidenhddno holds this machine's disk serial. A
    ''' returned license is accepted only if it carries this same GUID, so it must be entered before
    ''' the form is reopened. gelenhddno is set only after the serial inside a returned license
    ''' matches gidenhddno.
    ''' </summary>
    Dim parola1, gelenhddno, gidenhddno, modulkodlari, g, tip As String
    ''' <summary>
    ''' gunsayisi is read from a returned license only when its type prefix is "SR". For any other
    ''' type it stays 0, so the new end date adds no days.
    ''' </summary>
    Dim gunsayisi As Integer
    Private connp As New SqlConnection
    ''' <summary>
    ''' A form opened with Label3 reading "Bilgilendir" only shows module details, and closing it
    ''' leaves the application running. In every other case, closing ends the whole process.
    ''' </summary>
    Private Sub form64_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Label3.Text <> "Bilgilendir" Then
            connp.Close()
            End
        End If

    End Sub

    ''' <summary>
    ''' Builds the activation request. It concatenates a fresh GUID with the fixed disk serial,
    ''' shows the plain text, and puts an encrypted copy in TextBox2 for the user to send. The reply
    ''' is later checked against both parts in LinkLabel2_LinkClicked.
    ''' </summary>
    Public Sub LisansNoOlustur()
        Dim mc As ManagementObjectCollection
        Dim HarddiskSerialNo As String = ""
        Dim hno As String
        Dim ss As String
        ' WMI query that lists only drives whose media type is fixed hard disk. Removable drives
        ' are left out.
        mc = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE MediaType='Fixed hard disk media'").Get()
        ' With several fixed disks, the serial of the last one in the collection that has a serial
        ' wins. Drives reporting no serial are skipped.
        For Each mo As ManagementObject In mc
            If mo("SerialNumber") Is Nothing Then
            Else
                HarddiskSerialNo = mo("SerialNumber").ToString()
                gidenhddno = HarddiskSerialNo
            End If
        Next
        hno = gidenhddno
        ' Regenerated on every load, so each opening of the form gives a different request code.
        g = System.Guid.NewGuid.ToString()
        ' The GUID goes in front of the serial, so its 36 characters are the first part of the
        ' request. LinkLabel2_LinkClicked cuts exactly 36 characters back off.
        hno = hno.Insert(0, g)
        txturetilenlisans.Text = hno
        ' Places the copy link 10 pixels to the right of the encrypted request box.
        LinkLabel1.Location = New Point(
           TextBox2.Location.X + TextBox2.Width + 10, TextBox2.Location.Y)
        ss = sifre.EncryptString128Bit(hno, "+").ToString
        TextBox2.Text = ss

    End Sub
    Private Sub form64_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolStripStatusLabel1.Text = "Version : " & Application.ProductVersion
        Dim durum As String
        ' Col5 of the stored license row is decrypted here. With several rows the last one wins.
        ' With no rows durum stays Nothing, Trim gives "", and the trial button is disabled.
        For Each drtbl As DataRow In Lisansdt.Rows
            durum = sifre.DecryptString128Bit(drtbl.Item("Col5"), "+")
        Next
        If Trim(durum) = "" Then BtnDeneme.Enabled = False
        ' Only the values "1" or "True" enable the trial button. Any other non-empty value leaves
        ' the designer state unchanged.
        If Trim(durum) = "1" Or Trim(durum) = "True" Then BtnDeneme.Enabled = True
        LisansNoOlustur()
        ' In info mode, the stored modules and limits are shown right away, with no license
        ' entered.
        If Label3.Text = "Bilgilendir" Then
            ModulKontrol()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the small permission grid used by the trial button. Each row is inserted at index
    ''' 0, so the final order is Kod "1" (Yönetici) in row 0 and Kod "0" (Kullanıcı Girisi) in row
    ''' 1.
    ''' </summary>
    Public Sub YETKILENDIRME()
        DataGridView3.Columns.Clear()
        DataGridView3.Rows.Clear()
        Dim Chk_Column1 As New DataGridViewCheckBoxColumn()
        Chk_Column1.HeaderText = "Onay"
        Chk_Column1.Name = "Onay"
        DataGridView3.Columns.Add("Kod", "Kod")
        DataGridView3.Columns.Add("Aciklama", "Açıklama")
        DataGridView3.Columns.Add(Chk_Column1)
        DataGridView3.Rows.Insert(0, 1)
        DataGridView3.Item("Kod", 0).Value = "0"
        DataGridView3.Item("Aciklama", 0).Value = "Kullanıcı Girisi"
        DataGridView3.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        DataGridView3.Rows.Insert(0, 1)
        DataGridView3.Item("Kod", 0).Value = "1"
        DataGridView3.Item("Aciklama", 0).Value = "Yönetici"
        DataGridView3.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        If Label3.Text = "Bilgilendir" Then
            ModulKontrol()
            ' Clearing the info marker means a later close ends the application, as FormClosing
            ' checks this label.
            Label3.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Turns the stored module string from Form70 into display names and a quoted list of
    ''' permission codes. It then reads the two limit rows from TBLYETKI into DataGridView1 to
    ''' report the company count and the terminal license count.
    ''' </summary>
    Public Sub ModulKontrol()
        Dim kodstring As String
        Dim kodkontrol As String
        Modultoplami = Form70.moduller
        modulkodlari = ""
        If Modultoplami <> "" Then
            ' The module string is read in two-character pieces. Example: "0134" gives "01" then
            ' "34", so Label2 shows " + STOK + SİPARİŞ" and modulkodlari gets the STOK codes
            ' followed by ",'400','401','402'". Pieces that match no Case add nothing.
            For i As Integer = 1 To Len(Modultoplami) Step 2
                kodkontrol = Mid(Modultoplami, i, 2)
                Select Case kodkontrol
                    Case "01"
                        kodstring += " + STOK"
                        ' Every entry begins with a comma, so the list can be appended directly
                        ' after fixed values inside an SQL IN (...) clause.
                        modulkodlari += ",'100','101','102','103','104','105','106','107','108','109','110','111','112','113','114','115','116','117','118','119','120','121','122','123','124','125','126','127','128','129','130','131','132','133','134','135','136','137','138','139','140','141','142','143','144','145','146','147','148','149','150','151','152','153'"
                    Case 11
                        kodstring += " + CARİ"
                        modulkodlari += ",'200','201','202','203','204','205','206','207','208','209','210','211','212','213','214','215','216','217','218','219','220','221','222','223','224','225','226','227','228','229','230','231','232','233','234','235','236'"
                    Case 20
                        kodstring += " + FATURA"
                        modulkodlari += ",'300','301','302','303','304','305','306','307','308','309','310','311','312','313','314','315','316','317','318','319','320','321','322','323','324','325','326','327','328','329'"
                    Case 34
                        kodstring += " + SİPARİŞ"
                        modulkodlari += ",'400','401','402'"
                    Case 45
                        kodstring += " + ÇEK ve SENET"
                        modulkodlari += ",'600','601','602','603','604','605','606','607','608'"
                    Case 59
                        kodstring += " + KASA"
                        modulkodlari += ",'500','501','502','503','504','505','506','507','508','509','510','511','512','513','514','515','516','517','518','519','520','521','522','523','524','525','526','527','528','529','530'"
                    Case 63
                        kodstring += " + BANKA"
                        modulkodlari += ",'700'"
                    Case 81
                        kodstring += " + KOBİ YÖNETİMİ"
                        modulkodlari += ",'1000'"
                    Case 96
                        kodstring += " + RESTORAN YÖNETİMİ"
                        modulkodlari += ",'900','901','902','903','904','905','906','907','908','909','910','911','912','913','914','915','916','917','918','919','920','921','922','923','924','925','926','927','928','929','930','931','932','933','934','935','936','937'"
                    Case 97
                        kodstring += " + REST-BORSA"
                        modulkodlari += ",'1600','1601','1602','1603'"
                    Case 14
                        kodstring += " + E-FATURA"
                        modulkodlari += ",'1100'"
                    Case 77
                        kodstring += " + E-IRSALIYE"
                        modulkodlari += ",'1300'"
                    Case 26
                        kodstring += " + E-ARŞİV"
                        modulkodlari += ",'1200'"
                    Case 23
                        kodstring += " + TEKLIF"
                        modulkodlari += ",'1500'"
                    Case 74
                        kodstring += " + SERVIS"
                        modulkodlari += ",'1800'"
                    Case 70
                        kodstring += " + URETIM"
                        modulkodlari += ",'1900'"
                    Case 27
                        kodstring += " + DÖVİZ"
                        modulkodlari += ",'307','304','305','306','308','309'"
                    Case 88
                        kodstring += " + PAKET SERVIS"
                        modulkodlari += ",'2000'"
                    Case 72
                        kodstring += " + HIZLI SATIŞ"
                        modulkodlari += ",'800','801','802','803','804','805','806','807','808','809','810','811','812','813','814','815','816','817','818','819','820','821','822','823','824','825','826','827','828','829','830','831','832','833','834','835','836','837','838','839'"
                    Case 30
                        kodstring += " + OTO SERVIS"
                        modulkodlari += ",'2100','2101','2102','2103','2104','2105'"
                    Case 75
                        kodstring += " + MEDIKAL"
                        modulkodlari += ",'2300','2301','2302','2303','2304','2305','2306','2307','2308','2309','2310','2311'"
                    Case 98
                        kodstring += " + YEDIEMIN"
                        modulkodlari += ",'1700'"
                    Case 90
                        kodstring += " + E-SMM"
                        modulkodlari += ",'2400'"
                    Case 18
                        kodstring += " + GELEN FATURA"
                        modulkodlari += ",'2500'"
                    Case 32
                        kodstring += " + SERI LOT"
                        modulkodlari += ",'2600'"
                End Select
            Next
            Label2.Text = kodstring
            Dim yet As New BindingSource
            Dim ds As New DataSet
            ' Sorting by Kod puts Kod '2' in row 0 and Kod '3' in row 1. Button2 writes the
            ' terminal count under '2' and the company count under '3', which is why row 1 is
            ' shown as companies below.
            Dim sel As String = "SELECT * FROM TBLYETKI WHERE    Kod IN ('3','2') ORDER BY Kod ASC"
            Dim Komut As New SqlCommand(sel, baglanti)
            Dim dad As New SqlDataAdapter(Komut)
            dad.Fill(ds, "TBLS")
            yet.DataSource = ds.Tables("TBLS")
            DataGridView1.DataSource = yet
            DataGridView1.Refresh()
            Dim ss As Integer
            Try
                ' Missing rows or a missing KodV column fall into the Catch, so the label shows a
                ' fallback message instead of failing.
                ss = DataGridView1.Item("KodV", 1).Value
                Label1.Text = "Sirket Sayısı : " & ss
            Catch ex As Exception
                Label1.Text = "Sirket Sayısı Bilgisine Ulaşılamadı."
            End Try
            Dim ss1 As Integer
            Try
                ss1 = DataGridView1.Item("KodV", 0).Value
                Label1.Text += " / Terminal Lisans Sayısı : " & ss1
            Catch ex As Exception
                Label1.Text += " / Terminal Lisans Sayısı Bilgisine Ulaşılamadı."
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Activates a verified license. It checks the terminal limit, then rewrites the permission
    ''' rows, replaces the TBLCRM license row, and registers this machine in TBLTERMINAL. The
    ''' program ends after saving so the new license is read on restart.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim yet As New BindingSource
        Dim ds As New DataSet
        Dim sel As String = "SELECT * FROM TBLYETKI WHERE    Kod IN ('3','2') ORDER BY Kod ASC"
        Dim Komut As New SqlCommand(sel, baglanti)
        Dim dad As New SqlDataAdapter(Komut)
        dad.Fill(ds, "TBLS")
        yet.DataSource = ds.Tables("TBLS")
        DataGridView1.DataSource = yet
        DataGridView1.Refresh()
        Dim kodvdeger As Integer
        Try
            ' Row 0 is the Kod '2' terminal limit. If no such row exists, the limit defaults to 1.
            kodvdeger = DataGridView1.Item("KodV", 0).Value
        Catch ex As ArgumentOutOfRangeException
            kodvdeger = 1
        End Try
        Dim kayitsayım As Integer
        ' Counts the machines already registered. Registering this one would need count + 1 to
        ' stay within the limit. Example: a limit of 2 with 2 terminals already gives 3 > 2, which
        ' shows the warning and saves nothing.
        anadeger_al("SELECT COUNT(ID) AS terminalsayisi FROM TBLTERMINAL", "terminalsayisi", 0, kayitsayım)
        Dim uyari As Integer
        If kayitsayım + 1 > kodvdeger Then
            uyari = MsgBox("Uyarı : " & vbCr & "Terminal Lisans Sayısı Aşıldı" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Lisanslama", vbInformation + MsgBoxStyle.MsgBoxHelp + vbDefaultButton1, "© Örnek Yazılım")

        Else
            kodkontrol()
            Sorgu_Calistir("DELETE FROM [TBLYETKI] WHERE Kod='2'")
            Sorgu_Calistir("DELETE FROM [TBLYETKI] WHERE Kod='3'")
            ' Kod 0 and 1 rows are removed only for the current user. The two limit rows on the
            ' lines above are removed for every user.
            Sorgu_Calistir("DELETE FROM [TBLYETKI] WHERE Kod='0' AND Kullanici_Kodu='" & Form70.Kullanicikodu & "'")
            Sorgu_Calistir("DELETE FROM [TBLYETKI] WHERE Kod='1' AND Kullanici_Kodu='" & Form70.Kullanicikodu & "'")
            ' Removes every permission row, for all users, whose Kod is neither one of the four
            ' base codes nor a code of a licensed module.
            Sorgu_Calistir("DELETE FROM [TBLYETKI] WHERE Kod NOT IN ('1','0','2','3'" & modulkodlari & ")")
            ' kullanicisayisi is stored as the terminal limit (Kod '2') and sirketsayisi as the
            ' company limit (Kod '3'). These values come from the tail of the returned license.
            YetkiEkle("2", CStr(kullanicisayisi))
            YetkiEkle("3", CStr(sirketsayisi))
            YetkiEkle("0", "1")
            YetkiEkle("1", "1")
            Label3.Text = ""
            YETKILENDIRME()
            Dim bsil As Integer
            Dim drtbl As DataRow
            Dim sn As String = ""
            Dim newdate As Date
            ' Col3 holds the end date of the current license. The last row wins, and with no rows
            ' sn stays "".
            For Each drtbl In Lisansdt.Rows
                sn = sifre.DecryptString128Bit(drtbl.Item("Col3"), "+")
            Next
            Sorgu_Calistir("DELETE FROM [TBLCRM]")
            Sorgu_Calistir("DELETE FROM [TBLCRM]")
            ' Type "SZ" gets the largest possible date, so it never expires. Otherwise the days
            ' from an "SR" license are added to the existing end date when there is one, which
            ' extends it. With no existing license they are added to the date in DateTimePicker1.
            If tip = "SZ" Then
                newdate = Format(Date.MaxValue, "yyyy-MM-dd")
            Else
                If sn = "" Then
                    newdate = Format(DateTimePicker1.Value.AddDays(gunsayisi), "yyyy-MM-dd")
                Else
                    newdate = Format(CDate(sn).AddDays(gunsayisi), "yyyy-MM-dd 00:00:00.000")
                End If
            End If
            ' Col1 holds the module string, Col2 and Col4 hold today's date, Col3 holds the end
            ' date, and Col5 holds "False". Col5 is the value form64_Load reads to decide whether
            ' the trial button is enabled.
            Sorgu_Calistir("INSERT INTO [TBLCRM]([Col1],[Col2],[Col3],[Col4],[Col5]) " & _
               " VALUES ('" & sifre.EncryptString128Bit(modul1, "+") & "','" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit(Format(newdate, "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit("False", "+") & "')")
            Dim ss As String
            ss = sifre.EncryptString128Bit(gelenhddno, "+")
            ' The terminal ID is the encrypted disk serial taken from the license, so a later
            ' request from the same disk yields the same ID.
            Sorgu_Calistir("INSERT INTO [TBLTERMINAL]([ID],[Name])  VALUES ('" & ss & "','" & My.Computer.Name & "')")
            bsil = MsgBox("Uyarı : " & vbCr & "Lisansınız Başarıyla Kaydedilmiştir. Lütfen Yeniden Başlatınız" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Lisanslama", vbInformation + MsgBoxStyle.MsgBoxHelp + vbDefaultButton1, "© Örnek Yazılım")
            End
        End If
    End Sub
    ''' <summary>
    ''' Inserts one permission row for the user currently logged in through Form70, using
    ''' parameters. It opens the shared connection only if it is not already open, and closes it
    ''' only in that case. This leaves a connection opened by someone else as it was.
    ''' </summary>
    Private Sub YetkiEkle(ByVal kod As String, ByVal kodv As String)
        Using Komut As New SqlCommand("INSERT INTO [TBLYETKI]([Kullanici_Kodu],[Kullanici_Adi],[Kod],[KodV]) VALUES (@KullaniciKodu, @KullaniciAdi, @Kod, @KodV)", baglanti)
            Komut.Parameters.AddWithValue("@KullaniciKodu", Convert.ToString(Form70.Kullanicikodu))
            Komut.Parameters.AddWithValue("@KullaniciAdi", Form70.txtkullaniciadi.Text)
            Komut.Parameters.AddWithValue("@Kod", kod)
            Komut.Parameters.AddWithValue("@KodV", kodv)
            Dim acildi As Boolean = (Komut.Connection.State <> System.Data.ConnectionState.Open)
            If acildi Then Komut.Connection.Open()
            Try
                Komut.ExecuteNonQuery()
            Finally
                If acildi Then Komut.Connection.Close()
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Runs only once a license has matched this disk, which is when PictureBox1 is shown. It turns
    ''' modul1 into modulkodlari for Button2, and shows the limits and module names. Its table has
    ''' no entries for "18" or "32", so those pieces add nothing here.
    ''' </summary>
    Public Sub kodkontrol()
        Dim kodstring As String
        Dim kodparca As String
        If PictureBox1.Visible = True Then
            Button2.Enabled = True
            Modultoplami = modul1
            modulkodlari = ""
            For i As Integer = 1 To Len(Modultoplami) Step 2
                kodparca = Mid(Modultoplami, i, 2)
                Select Case kodparca
                    Case "01"
                        kodstring += " + STOK"
                        modulkodlari += ",'100','101','102','103','104','105','106','107','108','109','110','111','112','113','114','115','116','117','118','119','120','121','122','123','124','125','126','127','128','129','130','131','132','133','134','135','136','137','138','139','140','141','142','143','144','145','146','147','148','149','150','151','152','153'"
                    Case 11
                        kodstring += " + CARİ"
                        modulkodlari += ",'200','201','202','203','204','205','206','207','208','209','210','211','212','213','214','215','216','217','218','219','220','221','222','223','224','225','226','227','228','229','230','231','232','233','234','235','236'"
                    Case 20
                        kodstring += " + FATURA"
                        modulkodlari += ",'300','301','302','303','304','305','306','307','308','309','310','311','312','313','314','315','316','317','318','319','320','321','322','323','324','325','326','327','328','329'"
                    Case 34
                        kodstring += " + SİPARİŞ"
                        modulkodlari += ",'400','401','402'"
                    Case 45
                        kodstring += " + ÇEK ve SENET"
                        modulkodlari += ",'600','601','602','603','604','605','606','607','608'"
                    Case 59
                        kodstring += " + KASA"
                        modulkodlari += ",'500','501','502','503','504','505','506','507','508','509','510','511','512','513','514','515','516','517','518','519','520','521','522','523','524','525','526','527','528','529','530'"
                    Case 63
                        kodstring += " + BANKA"
                        modulkodlari += ",'700'"
                    Case 81
                        kodstring += " + KOBİ YÖNETİMİ"
                        modulkodlari += ",'1000'"
                    Case 96
                        kodstring += " + RESTORAN YÖNETİMİ"
                        modulkodlari += ",'900','901','902','903','904','905','906','907','908','909','910','911','912','913','914','915','916','917','918','919','920','921','922','923','924','925','926','927','928','929','930','931','932','933','934','935','936','937'"
                    Case 97
                        kodstring += " + REST-BORSA"
                        modulkodlari += ",'1600','1601','1602','1603'"
                    Case 14
                        kodstring += " + E-FATURA"
                        modulkodlari += ",'1100'"
                    Case 77
                        kodstring += " + E-IRSALIYE"
                        modulkodlari += ",'1300'"
                    Case 26
                        kodstring += " + E-ARŞİV"
                        modulkodlari += ",'1200'"
                    Case 23
                        kodstring += " + TEKLIF"
                        modulkodlari += ",'1500'"
                    Case 74
                        kodstring += " + SERVIS"
                        modulkodlari += ",'1800'"
                    Case 70
                        kodstring += " + URETIM"
                        modulkodlari += ",'1900'"
                    Case 27
                        kodstring += " + DÖVİZ"
                        modulkodlari += ",'307','304','305','306','308','309'"
                    Case 88
                        kodstring += " + PAKET SERVIS"
                        modulkodlari += ",'2000'"
                    Case 72
                        kodstring += " + HIZLI SATIŞ"
                        modulkodlari += ",'800','801','802','803','804','805','806','807','808','809','810','811','812','813','814','815','816','817','818','819','820','821','822','823','824','825','826','827','828','829','830','831','832','833','834','835','836','837','838','839'"
                    Case 30
                        kodstring += " + OTO SERVIS"
                        modulkodlari += ",'2100','2101','2102','2103','2104','2105'"
                    Case 75
                        kodstring += " + MEDIKAL"
                        modulkodlari += ",'2300','2301','2302','2303','2304','2305','2306','2307','2308','2309','2310','2311'"
                    Case 98
                        kodstring += " + YEDIEMIN"
                        modulkodlari += ",'1700'"
                    Case 90
                        kodstring += " + E-SMM"
                        modulkodlari += ",'2400'"
                End Select
            Next
            ' Shows both limits that were cut from the end of the license, followed by the module
            ' names gathered above.
            Label2.Text = "Sirket Sayısı : " & sirketsayisi & " Terminal Lisans Sayısı : " & kullanicisayisi & vbCr & " Moduller" & kodstring
        End If
    End Sub

    Sub Kapanmakta()
        kapat = MsgBox("Uyarı : " & vbCr & "Cıkmak Istediginizden Emin Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Cıkıs", vbYesNoCancel + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        ' Choosing Yes stamps today's encrypted date into Col2 of every TBLCRM row, then ends the
        ' program. No and Cancel leave everything as it was.
        If kapat = vbYes Then Sorgu_Calistir("UPDATE [TBLCRM]   SET [Col2] ='" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "'") : End
    End Sub

    ''' <summary>
    ''' Creates a 30-day trial without a returned license. It writes both limit rows with value 1,
    ''' gives permission codes 0 and 1 from the grid, stores a module string chosen by the catalog
    ''' name, and registers this machine.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeneme.Click
        Dim bilgial As Integer
        YetkiEkle("2", "1")
        YetkiEkle("3", "1")
        Label1.Text = kullanicisayisi
        Label2.Text = ""
        YETKILENDIRME()
        ' YETKILENDIRME has just rebuilt the grid, so this loop adds Kod "1" and Kod "0" with
        ' value "1" for the current user.
        For x As Integer = 0 To DataGridView3.Rows.Count - 1
            YetkiEkle(Convert.ToString(DataGridView3.Item("Kod", x).Value), "1")
        Next
        Sorgu_Calistir("DELETE FROM [TBLCRM]")
        ' If the catalog matches none of the three names, Modultoplami keeps whatever value it
        ' already held in this form.
        If initialcatalog = "OTOSERVIS" Then Modultoplami = "20591101302781"
        If initialcatalog = "ERP" Then Modultoplami = "20591101452781"
        If initialcatalog = "YEDIEMIN" Then Modultoplami = "59119881"
        Sorgu_Calistir("INSERT INTO [TBLCRM]([Col1],[Col2],[Col3],[Col4],[Col5]) " & _
                              " VALUES ('" & sifre.EncryptString128Bit(Modultoplami, "+") & "','" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit(Format(DateTimePicker1.Value.AddDays(30), "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") & "','" & sifre.EncryptString128Bit("False", "+") & "')")
        Dim ss As String
        ' Uses the local serial directly, since no returned license has set gelenhddno on this
        ' path.
        ss = sifre.EncryptString128Bit(gidenhddno, "+")
        Sorgu_Calistir("INSERT INTO [TBLTERMINAL]([ID],[Name]) " & _
               " VALUES ('" & ss & "','" & My.Computer.Name & "')")
        bilgial = MsgBox("Uyarı : " & vbCr & "30 Günlük Deneme Lisansınız Başarıyla Kaydedilmiştir. Lütfen Yeniden Başlatınız" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Lisanslama", vbInformation + MsgBoxStyle.MsgBoxHelp + vbDefaultButton1, "© Örnek Yazılım")
        End
    End Sub

    ''' <summary>
    ''' Copies the encrypted request code, not the plain text, to the clipboard.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Clipboard.SetText(TextBox2.Text)
    End Sub

    ''' <summary>
    ''' Decodes a returned license. After decryption its layout is: 2-character type, then 4 digits
    ''' of days only for "SR", then the 36-character GUID, then the disk serial and the module
    ''' string separated by "|". The GUID must equal the one made on this load, or the license is
    ''' rejected.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim sgonderen, sdonen As String
        parola1 = sifre.DecryptString128Bit(txtgelenlisans.Text, "+").ToString
        tip = Microsoft.VisualBasic.Left(parola1, 2)
        parola1 = parola1.Remove(0, 2)
        If tip = "SR" Then
            gunsayisi = Microsoft.VisualBasic.Left(parola1, 4)
            parola1 = parola1.Remove(0, 4)
        End If
        sgonderen = Microsoft.VisualBasic.Left(parola1, 36)
        parola1 = parola1.Remove(0, 36)
        Dim sp As String = parola1
        Dim sepArray() As Char = {"|"c} 'Declaring an array of chars... 
        Dim spData() As String
        spData = sp.Split(sepArray)
        ' The part before the bar is the disk serial, which is checked against this machine below.
        ' The part after it is the module string with the two limits at its end.
        sdonen = spData(0)
        modul1 = spData(1)
        If g <> sgonderen Then
            MsgBox("Lisans Numarası Geçersiz")
            Exit Sub
        End If
        ' The last two digits are the company limit and the two before them are the terminal
        ' limit. Example: "01110503" gives sirketsayisi 3, then kullanicisayisi 5, leaving "0111"
        ' as the modules.
        sirketsayisi = Microsoft.VisualBasic.Right(modul1, 2)
        modul1 = modul1.Remove(Len(modul1) - 2, 2)
        kullanicisayisi = Microsoft.VisualBasic.Right(modul1, 2)
        modul1 = modul1.Remove(Len(modul1) - 2, 2)
        TextBox1.Text = modul1
        ' A serial match unlocks activation and locks the license box. A mismatch hides
        ' PictureBox1, so kodkontrol does nothing and Button2 stays as it was.
        If gidenhddno = sdonen Then
            Try
                ' The sound is optional. A missing file only shows the error text and activation
                ' continues.
                Player.SoundLocation = (Application.StartupPath & "\ok.wav")
                Player.Play()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error playing sound")
            End Try
            Button2.Enabled = True
            PictureBox1.Visible = True
            txtgelenlisans.PasswordChar = "*"c
            txtgelenlisans.Enabled = False
            gelenhddno = sdonen
        Else
            PictureBox1.Visible = False
        End If
        ' Called after both outcomes. When the serial did not match, PictureBox1 is hidden and it
        ' returns without changes.
        kodkontrol()
    End Sub

    Private Sub form64_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the normal close, so the FormClosing rule still decides whether the
        ' program ends.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub form64_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub



End Class
