' Menu handlers of the main window for invoices, cash boxes, quick sales, the Z report and exit.
' Nearly every handler passes a code to Yetki_Sorgula and, if it grants access, shows a child form
' under this window (often tiled vertically); otherwise it shows the same denial message. The
' quick-sale path checks scale settings, asks CalismaZamaniIcinde whether the focused shift is
' still inside its working window, and can create a new focused shift before opening the sales
' screen. ZRaporu_Hazırla runs six queries for one shift and binds them to a FastReport template.
' Kapanmakta and FormClosing share the kapat field to confirm exit. All SQL runs on the shared
' baglanti connection, which must already be open because ExecuteNonQuery is called on it
' directly.
Imports FastReport
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports Tulpep.NotificationWindow

Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    Private Sub FaturalarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FaturalarToolStripMenuItem1.Click
        Dim yetki As Boolean
        ' Yetki_Sorgula fills yetki through its second argument; every guarded handler below
        ' repeats this check with its own code and only opens its form when the result is True.
        Yetki_Sorgula("314", yetki)
        If yetki = True Then
            FrmFaturalar.MdiParent = Me
            FrmFaturalar.Show()
            LayoutMdi(MdiLayout.TileVertical)
        Else
            ' Denial text shared by every guarded handler; it names the running executable path
            ' and points the user to the authorization module.
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub FaturaIrsaliyeIptalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaIrsaliyeIptalToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("318", yetki)
        If yetki = True Then
            ' Configures the shared cancel form for invoice and waybill cancellation: only those
            ' two options stay enabled, invoice is preselected, and order and quick-sale slip are
            ' disabled.
            FrmIptal.RadioFatura.Enabled = True
            FrmIptal.RadioFatura.Checked = True
            FrmIptal.RadioIrsaliye.Enabled = True
            FrmIptal.RadioSiparis.Enabled = False
            FrmIptal.RadioHizliSatisFisi.Enabled = False
            FrmIptal.MdiParent = Me
            FrmIptal.Show()
            LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub FaturaAlanBilgileriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaAlanBilgileriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("320", yetki)
        If yetki = True Then
            FrmFaturaDizayn.MdiParent = Me
            ' This form and the fixed-values form below are shown without retiling the other child
            ' windows.
            FrmFaturaDizayn.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub FaturaAlanSabitDegerleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaAlanSabitDegerleriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("321", yetki)
        If yetki = True Then
            FrmFaturaDizaynSabit.MdiParent = Me
            FrmFaturaDizaynSabit.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub KasalarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasalarToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("501", yetki)
        If yetki = True Then
            FrmKasalar.MdiParent = Me
            ' StartPosition is set to Manual before Show, so the form keeps its given position,
            ' which the vertical tiling then overrides.
            FrmKasalar.StartPosition = FormStartPosition.Manual
            FrmKasalar.Show()
            LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub KasaIslemleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasaIslemleriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("504", yetki)
        If yetki = True Then
            FrmKasaIslemleri.MdiParent = Me
            FrmKasaIslemleri.StartPosition = FormStartPosition.Manual
            FrmKasaIslemleri.Show()
            LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub KasaEkstresiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasaEkstresiToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("506", yetki)
        If yetki = True Then
            ' The caption is set before Show, so the statement form opens titled as a cash box
            ' statement.
            FrmKasaEkstreRaporu.Text = "Kasa Ekstresi"
            FrmKasaEkstreRaporu.MdiParent = Me
            FrmKasaEkstreRaporu.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub HızlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HızlToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("801", yetki)
        If yetki = True Then
            'Satış Ekranı İçin Terazi Bilgisini Getir
            Dim terazi As Boolean = Nothing
            ' TeraziPortBilgileriGetir sets terazi; False means the quick-sale parameters are
            ' incomplete and the sales screen must not open.
            TeraziPortBilgileriGetir(terazi)
            If terazi = False Then
                MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
                ' Jumps to PASGEC at the end of the allowed branch, skipping both the shift check
                ' and the sales screen.
                GoTo PASGEC
            End If

            ' False when there is no focused shift for this branch, or when the current time is
            ' outside its 24-hour working window, so the user is offered a new shift.
            If CalismaZamaniIcinde() = False Then
                Dim result As Integer = MsgBox("Uyarı : " & vbCr & "Yeni Vardiya Oluşturulacaktır. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Hızlı Satış\Vardiya", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "© Cyletix Yazılım")
                ' Only Yes creates a shift; No or Cancel still opens the sales screen on the
                ' existing shift.
                If result = vbYes Then
                    'Vardiya Numarasını Getir
                    Numara_Getir("VARDIYA", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    'Vardiya Numarasını Arttır
                    Numara_Kaydet(seri, kod1, ayrac, kod2, "VARDIYA", FrmGiris.txtsubekodu.Text)
                    'YENİ VARDİYAYI TABLOYA GİRME
                    Dim vardno As String = seri & kod1 & ayrac & kod2
                    ' The shift number is built from the four parts Numara_Getir returns, and
                    ' Numara_Kaydet advances the stored counter first, so the next shift gets a
                    ' new number. The batch first clears Focus on every shift of the branch, then
                    ' inserts the new one with Focus set, leaving it as the only focused shift
                    ' that CalismaZamaniIcinde reads. True concatenates as the text 'True', which
                    ' SQL Server converts to bit 1.
                    Dim sorgu As String = "UPDATE [TBLVARD] SET [Focus]='False'" & " WHERE Sirket_Kodu=@Sirket_Kodu" & " " & " INSERT INTO [TBLVARD] ([Vardiya_No],[Kasiyer_Ad_Soyad],[Tarih],[Modul],[Sirket_Kodu],[Focus]) VALUES (@Vardiya_No,@Kasiyer_Ad_Soyad,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','HIZLI SATIS',@Sirket_Kodu,'" & True & "')"
                    Dim komut As SqlCommand
                    komut = New SqlCommand(sorgu, baglanti)
                    komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                    komut.Parameters.AddWithValue("@Vardiya_No", vardno)
                    ' The cashier name column receives the shift number plus the creation
                    ' timestamp, for example the shift number followed by " - " and the current
                    ' time in dd-MM-yyyy HH:mm:ss form.
                    komut.Parameters.AddWithValue("@Kasiyer_Ad_Soyad", vardno & " - " & Format(Now, "dd-MM-yyyy HH:mm:ss"))
                    komut.ExecuteNonQuery()
                    MsgBox("Yeni Vardiya İşlemi Tamamlandı.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                End If
            End If
            ' The sales screen is opened as a standalone window, not as an MDI child.
            FrmSatisEkrani.TabKontrol()
            FrmSatisEkrani.Show()
PASGEC:
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the branch's focused shift exists and now lies between its start and
    ''' 24 hours later; the value comes from booldeger_al reading the durum column.
    ''' </summary>
    Function CalismaZamaniIcinde()
        ' @tarih is the focused shift's date (style 104, dd.mm.yyyy) joined with the 'Çalışma
        ' Saati Başlangıcı' value from TBLVARDPRM; @ileritarih does the same after adding 24
        ' hours. For example, a shift dated day D with start value 08:00 gives the window D 08:00
        ' to D+1 08:00. A missing shift or parameter makes the bounds NULL, BETWEEN fails, and
        ' ISNULL turns the result into 0. Quotes in the branch code are doubled because that value
        ' is inlined as a literal.
        Dim sorgu As String = " declare @tarih datetime  " & vbCr & " declare @ileritarih datetime " & vbCr & " declare @durum bit  " & vbCr & " declare @sirketkodu varchar(50) " & vbCr & " set @sirketkodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "' " & vbCr & " set @tarih= (select convert(datetime,CONVERT(VARCHAR, " & vbCr & " (Select Tarih FROM TBLVARD WHERE Focus=1 and sirket_kodu=@sirketkodu ) " & vbCr & " ,104)+' '+ Deger,104) FROM TBLVARDPRM  " & vbCr & " where Parametre='Çalışma Saati Başlangıcı' AND sirket_kodu=@sirketkodu )  " & vbCr & " set @ileritarih= (select convert( " & vbCr & " datetime,CONVERT(VARCHAR,DATEADD(HOUR ,24,(Select Tarih FROM TBLVARD WHERE Focus=1 and sirket_kodu=@sirketkodu )),104 " & vbCr & " )+' '+ Deger,104) FROM TBLVARDPRM  " & vbCr & " where Parametre='Çalışma Saati Başlangıcı' AND sirket_kodu=@sirketkodu )  " & vbCr & "  set @durum =(Select 1 FROM TBLVARD WHERE GETDATE() BETWEEN  @tarih  AND @ileritarih " & vbCr & "AND Focus=1 AND sirket_kodu=@sirketkodu ) " & vbCr & " select ISNULL(@durum,0) as durum "
        Dim deger As Boolean
        ' booldeger_al runs the batch and writes the durum column into deger, with False passed as
        ' its third argument.
        booldeger_al(sorgu, "durum", False, deger)
        Return deger
    End Function

    Private Sub HızlıSatısFisleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HızlıSatısFisleriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("838", yetki)
        If yetki = True Then
            FrmHizliSatisFisleri.MdiParent = Me
            FrmHizliSatisFisleri.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub VardiyaIslemleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VardiyaIslemleriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("830", yetki)
        If yetki = True Then
            FrmVardiyaIslemleri.MdiParent = Me
            FrmVardiyaIslemleri.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub ParametrelerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParametrelerToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("839", yetki)
        If yetki = True Then
            Satis_Ekrani_Parametreler.MdiParent = Me
            Satis_Ekrani_Parametreler.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sets up the cancel form for quick-sale slips only: the other three options are disabled and
    ''' the slip option is checked. Focus is given to TxtNo after Show because a control can only
    ''' take focus once its form is visible.
    ''' </summary>
    Private Sub MenuItemSatisFisiIptal_Click(sender As Object, e As EventArgs)
        FrmIptal.MdiParent = Me
        FrmIptal.Text = "Hızlı Satış Fişi Iptal İşlemi"
        FrmIptal.RadioFatura.Enabled = False
        FrmIptal.RadioIrsaliye.Enabled = False
        FrmIptal.RadioSiparis.Enabled = False
        FrmIptal.RadioHizliSatisFisi.Checked = True
        FrmIptal.Show()
        FrmIptal.TxtNo.Focus()
    End Sub

    Private Sub ZRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub RaporŞablonlarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaporŞablonlarıToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("832", yetki)
        If yetki = True Then

            ' With Tutar fixed at 0, pTutar becomes "0" and the replacements leave it unchanged.
            ' With a value such as "1.234,5", removing dots and then turning the comma into a dot
            ' gives "1234.5", a literal SQL Server can parse.
            Dim Tutar As Double = 0
            Dim pTutar As String = Tutar
            pTutar = pTutar.Replace(".", "")
            pTutar = pTutar.Replace(",", ".")

            ' Produces one row per TL rate of the branch, with DovizTutar = 0/Tur_1 and Doviz
            ' 'TL'. This gives the template's 'Alınan Para' source its columns while the template
            ' is edited.
            Dim sorgu As String = "Select '" & pTutar & "'/Tur_1 as DovizTutar,'TL' as Doviz  from TBLDOVKUR" & " where Sembol='TL' And Sirket_Kodu=@Sirket_Kodu"
            Dim komut As SqlCommand
            komut = New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da As New SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Dim dt As New DataTable
            da.Fill(dt)

            report1 = New Report
            ' The template is read from the raporlar folder beside the executable; the data source
            ' name registered below must match the name the template uses.
            report1.Load(Application.StartupPath & "\raporlar\HızlıSatısFisi.frx")
            report1.RegisterData(dt, "Alınan Para")
            report1.GetDataSource("Alınan Para").Enabled = True
            ' Design opens the FastReport designer on the template instead of previewing it.
            report1.Design()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub ZRaporuToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ZRaporuToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("833", yetki)
        If yetki = True Then
            report1 = New Report
            ' ZRaporu_Hazırla creates and loads a new Report itself, so this load is replaced.
            ' Passing "design" with an empty shift number opens the designer with data only from
            ' rows whose shift number is empty.
            report1.Load(Application.StartupPath & "\raporlar\HızlıSatisZRapor.frx")
            ZRaporu_Hazırla("design", "")
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds the Z report for one shift: each query fills its own DataTable, each table is
    ''' registered under a fixed source name, and the report is shown when goruntu is "show" or
    ''' opened in the designer for any other value.
    ''' </summary>
    Sub ZRaporu_Hazırla(goruntu As String, vardiyano As String)
        ' Totals for the shift, each over rows with F=0. Cash is Borc*Kur from cash transactions
        ' without an invoice outside the credit-card box, card is the same on that box, and
        ' invoice total covers transactions with an invoice. Open account sums Borc_Bakiye of
        ' account entries whose IslemNo is not among the cash transactions' invoice numbers;
        ' ISNULL keeps NULL invoice numbers from making NOT IN match nothing. Discount grosses
        ' each discount line up by its goods line's VAT: 10 at 18% gives 11.80. The five rows with
        ' IDs 0 to 4 are rounded to one decimal, so 1234.56 becomes 1234.60; a SUM over no rows
        ' leaves that total NULL.
        Dim sorgu2 As String = " declare @nakitkasa as varchar(50) " & vbCr & vbCr & " declare @kkkasa as varchar(50) " & vbCr & " declare @nakit as money " & vbCr & " declare @faturatoplami as money " & vbCr & " declare @kk as money " & vbCr & " declare @veresiye as money " & vbCr & " declare @indirim as money " & vbCr & " CREATE TABLE #Toplamlar (ID int,Tip varchar(50),Toplam money); " & vbCr & " set @kkkasa=(SELECT K_Karti_Kasa_Kodu FROM TBL_HSSABIT WHERE  Sirket_Kodu=@Sirket_Kodu) " & vbCr & " set @nakit =(SELECT  SUM(Borc*Kur) As Nakit  " & vbCr & " FROM TBLKASAISL WHERE Fat_IslemNo IS NULL  AND Kasa_Kodu<>@kkkasa  AND Vardiya_No=@Vardiya_No AND Sirket_Kodu=@Sirket_Kodu  AND F=0)  " & vbCr & " set @kk=( SELECT  SUM(Borc*Kur) As KK  " & vbCr & " FROM TBLKASAISL WHERE Fat_IslemNo IS NULL  AND Kasa_Kodu=@kkkasa  AND Vardiya_No=@Vardiya_No AND Sirket_Kodu=@Sirket_Kodu  AND F=0) " & vbCr & " set @faturatoplami =(SELECT  SUM(Borc*Kur) As FaturaToplami  " & vbCr & " FROM TBLKASAISL WHERE Fat_IslemNo IS NOT NULL   AND Vardiya_No=@Vardiya_No AND Sirket_Kodu=@Sirket_Kodu  AND F=0)  " & vbCr & " set @veresiye =(SELECT  SUM(Borc_Bakiye) As Veresiye FROM TBLCARIHAR WHERE  Vardiya_No=@Vardiya_No AND Sirket_Kodu=@Sirket_Kodu AND F='0' " & vbCr & " AND IslemNo NOT IN (SELECT ISNULL(Fat_IslemNo,'')   from TBLKASAISL WHERE Vardiya_No=@Vardiya_No AND Sirket_Kodu=@Sirket_Kodu AND F='0' )) " & vbCr & " set @indirim=( Select SUM(round(hsd.Tutar * ((convert(float,100) + convert(float,hhh.kdv)) / 100),2)) As Indirimtp " & vbCr & " FROM TBL_HSDFIS hsd " & vbCr & " JOIN TBL_HSDFIS hhh ON hhh.ID = hsd.ID And hhh.Tur = 'Ticari Mal' " & vbCr & " WHERE hsd.Vardiya_No = @Vardiya_No  " & vbCr & "   And hsd.Tur = 'Indirim'  " & vbCr & "  AND hsd.F = 0  )" & vbCr & " SELECT * FROM #Toplamlar " & vbCr & " union select '0','Nakit Toplam :',round(@nakit,1) " & vbCr & " union select '1','Kredi Kartı Toplam :',round(@kk,1) " & vbCr & " union select '2','Veresiye Toplam :',round(@veresiye,1) " & vbCr & " union select '3','Indirim Toplam :',round(@indirim,1) " & vbCr & " union select '4','Fatura Toplam :',round(@faturatoplami,1) " & vbCr & " DROP TABLE #Toplamlar ;"
        Dim komut2 As SqlCommand
        komut2 = New SqlCommand(sorgu2, baglanti)
        komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' If() turns a Nothing shift number into an empty string, so the parameter is always sent
        ' with a value; the same pattern is used for each query below.
        komut2.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        Dim da2 As New SqlDataAdapter(komut2)
        komut2.ExecuteNonQuery()
        Dim dt2 As New DataTable
        da2.Fill(dt2)

        ' Net sales with VAT per stock group: each goods line's amount with VAT, minus its paired
        ' discount with VAT at the goods line's rate. For example, 100 at 18% with a discount of
        ' 10 gives 118 - 11.8 = 106.2. The group is looked up through the item's TBLSTOK row;
        ' items with no group are collected under an empty Grup_Adi.
        Dim sorgu6 As String = " SELECT " & vbCr & "    ISNULL(dbo.TBLSTGRUP.Grup_Adi, '') AS Grup_Adi," & vbCr & "    ROUND(" & vbCr & "        SUM(" & vbCr & "            hhh.tutar * ((CONVERT(FLOAT,100) + CONVERT(FLOAT,hhh.kdv)) / 100) " & vbCr & "            - ISNULL(hsd.Tutar * ((CONVERT(FLOAT,100) + CONVERT(FLOAT,hhh.kdv)) / 100), 0)" & vbCr & "        ),2" & vbCr & "    ) AS Grup_Toplami" & vbCr & " FROM TBL_HSDFIS hhh" & vbCr & " LEFT JOIN TBL_HSDFIS hsd " & vbCr & "    ON hhh.ID = hsd.ID " & vbCr & "    AND hsd.Tur = 'Indirim'  " & vbCr & "    And hsd.Vardiya_No = @Vardiya_No " & vbCr & "    AND hsd.F = 0" & vbCr & " LEFT JOIN dbo.TBLSTGRUP " & vbCr & "    ON dbo.TBLSTGRUP.Grup_Kodu = (SELECT Grup_Kodu FROM TBLSTOK WHERE Stok_Kodu = hhh.Stok_Kodu AND Sirket_Kodu = hhh.Sirket_Kodu) AND dbo.TBLSTGRUP.Sirket_Kodu = hhh.Sirket_Kodu" & vbCr & " WHERE hhh.Vardiya_No = @Vardiya_No  " & vbCr & " AND hhh.Tur = 'Ticari Mal' AND hhh.F = 0 " & vbCr & " GROUP BY dbo.TBLSTGRUP.Grup_Adi"
        Dim command6 As New SqlCommand(sorgu6, baglanti)
        command6.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        Dim da6 As New SqlDataAdapter(command6)
        command6.ExecuteNonQuery()
        Dim dt6 As New DataTable
        da6.Fill(dt6)

        ' Quantity sold per day and item name; style 103 groups by the dd/mm/yyyy date text, so
        ' sales at different times on the same day are summed together.
        Dim sorgu3 As String = " SELECT convert(varchar(10),Tarih,103) AS Gun , Stok_Adi , SUM (Miktar) AS SatilanMiktar " & " FROM TBL_HSDFIS WHERE (Vardiya_No = @Vardiya_No) AND Sirket_Kodu=@Sirket_Kodu AND F=0 " & " GROUP BY convert(varchar(10),Tarih,103) , Stok_Adi "
        Dim command3 As New SqlCommand(sorgu3, baglanti)
        command3.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        command3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da3 As New SqlDataAdapter(command3)
        command3.ExecuteNonQuery()
        Dim dt3 As New DataTable
        da3.Fill(dt3)

        ' The shift's own TBLVARD row, registered as 'Tarih Bilgileri' for the report's date
        ' fields.
        Dim sorgu4 As String = "SELECT * FROM TBLVARD WHERE Vardiya_No=@Vardiya_No"
        Dim command4 As New SqlCommand(sorgu4, baglanti)
        command4.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        Dim command4da As New SqlDataAdapter(command4)
        command4.ExecuteNonQuery()
        Dim dt4 As New DataTable
        command4da.Fill(dt4)

        ' First and last sale time of the shift, taken from TBL_HSGFIS rows with f='0'.
        Dim sorgu5 As String = "SELECT Min(Tarih) as ilktarih,Max(Tarih) as sontarih FROM TBL_HSGFIS WHERE Vardiya_No=@Vardiya_No and f='0'"
        Dim command5 As New SqlCommand(sorgu5, baglanti)
        command5.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        Dim command5da As New SqlDataAdapter(command5)
        command5.ExecuteNonQuery()
        Dim dt5 As New DataTable
        command5da.Fill(dt5)

        ' VAT breakdown per rate: the base is goods amount minus any paired discount, and the VAT
        ' is base*kdv/100 rounded to two decimals. For example, a base of 90 at 18 gives 16.20.
        Dim sorgu7 As String = " SELECT hhh.kdv " & vbCr & "    ,ROUND(SUM(hhh.tutar - ISNULL(hsd.Tutar , 0)),2) AS Matrah " & vbCr & "    ,ROUND((SUM(hhh.tutar - ISNULL(hsd.Tutar , 0))*hhh.Kdv)/100,2) AS KdvTutari " & vbCr & " FROM TBL_HSDFIS hhh " & vbCr & " LEFT JOIN TBL_HSDFIS hsd  " & vbCr & "    ON hhh.ID = hsd.ID  " & vbCr & "    AND hsd.Tur = 'Indirim'   " & vbCr & "    And hsd.Vardiya_No = @Vardiya_No  " & vbCr & "    AND hsd.F = 0 " & vbCr & " WHERE hhh.Vardiya_No = @Vardiya_No   " & vbCr & " AND hhh.Tur = 'Ticari Mal' AND hhh.F = 0  " & vbCr & " GROUP BY hhh.kdv "
        Dim command7 As New SqlCommand(sorgu7, baglanti)
        command7.Parameters.AddWithValue("@Vardiya_No", If(vardiyano, ""))
        Dim da7 As New SqlDataAdapter(command7)
        command7.ExecuteNonQuery()
        Dim dt7 As New DataTable
        da7.Fill(dt7)

        ' A fresh Report replaces whatever report1 held, so callers only need to supply goruntu
        ' and the shift number.
        report1 = New Report
        report1.Load(Application.StartupPath & "\raporlar\HızlıSatisZRapor.frx")
        ' The six source names must match the data sources in HızlıSatisZRapor.frx; each is
        ' enabled so the template can bind to it.
        report1.RegisterData(dt3, "Urun Bilgileri")
        report1.RegisterData(dt2, "Toplamlar")
        report1.RegisterData(dt6, "Grup Bazlı Toplamlar")
        report1.RegisterData(dt4, "Tarih Bilgileri")
        report1.RegisterData(dt5, "Satıs Tarihleri")
        report1.RegisterData(dt7, "Kdv Matrah Bilgileri")
        report1.GetDataSource("Urun Bilgileri").Enabled = True
        report1.GetDataSource("Toplamlar").Enabled = True
        report1.GetDataSource("Grup Bazlı Toplamlar").Enabled = True
        report1.GetDataSource("Tarih Bilgileri").Enabled = True
        report1.GetDataSource("Satıs Tarihleri").Enabled = True
        report1.GetDataSource("Kdv Matrah Bilgileri").Enabled = True
        ' Any value other than "show", including "design", opens the designer.
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    Private Sub KapatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KapatToolStripMenuItem.Click
        Kapanmakta()
    End Sub

    ''' <summary>
    ''' Asks for exit confirmation and stores the answer in the kapat field, which
    ''' MDIAna_FormClosing reads afterwards. After Yes it offers a backup, where No or Cancel simply
    ''' skip Yedekle. It then writes the encrypted current date (yyyy-MM-dd) into Col2 of every
    ''' TBLCRM row, since the UPDATE has no WHERE, and finally closes FrmGiris.
    ''' </summary>
    Sub Kapanmakta()
        kapat = MsgBox("Uyarı : " & vbCr & "Cıkmak Istediginizden Emin Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Cıkıs", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "© Cyletix Yazılım")
        If kapat = vbYes Then
            Dim kapat2 As Integer
            kapat2 = MsgBox("Uyarı : " & vbCr & "Yedek Almak İster Misiniz ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Cıkıs", +MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "© Cyletix Yazılım")
            If kapat2 = vbYes Then
                Yedekle()
            End If
            ' Sorgu_Calistir receives the finished SQL text; the value comes from
            ' sifre.EncryptString128Bit applied to today's date with "+" as its second argument.
            Sorgu_Calistir("UPDATE [TBLCRM]   SET [Col2] ='" + sifre.EncryptString128Bit(Format(Now, "yyyy-MM-dd"), "+") + "'")
            FrmGiris.Close()
        End If
    End Sub


    Private Sub MDIAna_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Kapanmakta()
        ' Every close attempt goes through the same prompts; any answer other than Yes to the
        ' first question cancels the close and keeps the window open.
        If kapat <> vbYes Then
            e.Cancel = True
        End If
    End Sub

    Private Sub LisansBilgileriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LisansBilgileriToolStripMenuItem.Click
        ' The license form is opened without a permission check and not as an MDI child; Label3 is
        ' given the text "Bilgilendir" before it is shown.
        FrmLis.Label3.Text = "Bilgilendir"
        FrmLis.Text = "Lisans Bilgileri"
        FrmLis.Show()
    End Sub

End Class
