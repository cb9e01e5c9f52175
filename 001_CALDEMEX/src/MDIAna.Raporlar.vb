' Builds FastReport reports for the main MDI form and opens its child forms from the menu. Each
' report method runs a parameterised SELECT on Module1.baglanti, filtered by a company code, and
' fills a DataTable. It then loads a .frx design from the raporlar folder under the startup path,
' registers the table under a fixed name, enables that data source, and either previews the report
' or opens the designer. report1 is shared and replaced on every call. The rapor field decides
' which report Button16 designs, and CboxGrup's visibility decides whether the shared panel's
' buttons run the group-based report or the X report.
Imports Tulpep
Imports Ionic.Zip
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Data.SqlClient

Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists stock whose TETT date has passed, with net stock computed from movements. Only stock
    ''' with at least one TBLSTHARK row can appear because of the INNER JOIN. Miktar is total in
    ''' minus total out per group, so movements of 10 and 5 in and 3 out give 15 - 3 = 12.
    ''' TBLSTHARK.F is a grouping column, so movements with another F value form separate groups
    ''' that the HAVING clause drops.
    ''' </summary>
    Public Sub TETTSKTRaporuHazirla(Dizayn_Adi As String, goruntu As String) ' Yeni eklenen rapor türü

        Dim Sorgu As String = " SELECT     dbo.TBLSTOK.Primary_Key, dbo.TBLSTOK.Sirket_Kodu, dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi, SUM(dbo.TBLSTHARK.Giris_Miktari)  " & vbCr &
                      "                      - SUM(dbo.TBLSTHARK.Cikis_Miktari) AS Miktar, dbo.TBLSTOK.Risk, dbo.TBLSTOK.Zaman_Birimi,  " & vbCr &
                      "                      dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Fiyat_Birimi, dbo.TBLSTOK.Grup_Kodu,  " & vbCr &
                      "                      dbo.TBLSTOK.Azami_Miktar, dbo.TBLSTOK.Asgari_Miktar, dbo.TBLSTOK.Alis_Fiyati1,  " & vbCr &
                      "                      dbo.TBLSTOK.Satis_Fiyati1, dbo.TBLSTOK.Satis_Fiyati2, dbo.TBLSTOK.Satis_Fiyati3, dbo.TBLSTOK.Satis_Fiyati4,  " & vbCr &
                      "                      dbo.TBLSTOK.Terazi, dbo.TBLSTOK.SKullanilan, dbo.TBLSTHARK.F, dbo.TBLSTOK.TETT" & vbCr &
                      " FROM         dbo.TBLSTOK INNER JOIN " & vbCr &
                      "                      dbo.TBLSTHARK ON dbo.TBLSTOK.Stok_Kodu = dbo.TBLSTHARK.Stok_Kodu " & vbCr &
                      " GROUP BY dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi, dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Risk, dbo.TBLSTOK.Zaman_Birimi, dbo.TBLSTOK.Birim1,  " & vbCr &
                      "                      dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Fiyat_Birimi,dbo.TBLSTOK.Grup_Kodu, dbo.TBLSTOK.Azami_Miktar, dbo.TBLSTOK.Asgari_Miktar, dbo.TBLSTOK.Alis_Fiyati1,  " & vbCr &
                      "                      dbo.TBLSTOK.Satis_Fiyati1, dbo.TBLSTOK.Satis_Fiyati2, dbo.TBLSTOK.Satis_Fiyati3, dbo.TBLSTOK.Satis_Fiyati4,  " & vbCr &
                      "                      dbo.TBLSTOK.Sirket_Kodu, dbo.TBLSTOK.Primary_Key,  " & vbCr &
                      "                      dbo.TBLSTOK.Terazi, dbo.TBLSTOK.SKullanilan, dbo.TBLSTHARK.F,dbo.TBLSTOK.TETT " & vbCr &
                      " HAVING      (dbo.TBLSTOK.Sirket_Kodu =@SirketKodu) AND (dbo.TBLSTHARK.F = '0') AND GETDATE()>TETT "

        ' ExecuteNonQuery requires Module1.baglanti to be open already, so every report method
        ' here depends on that connection having been opened elsewhere.
        Dim cmd As New SqlClient.SqlCommand(Sorgu, Module1.baglanti)
        ' These first three reports take the company code from the login form's text box, while
        ' the sales reports further down use the sirketkodu field instead.
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        ' Dizayn_Adi is the design file name without extension. It comes from the ListView item
        ' chosen in Button16_Click.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        ' The .frx design must use this exact data source name. Otherwise GetDataSource on the
        ' next line yields Nothing and setting Enabled throws.
        report1.RegisterData(dt, "TETT_SKT_GecenUrunBilgileri")
        CType(report1.GetDataSource("TETT_SKT_GecenUrunBilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        ' Only the exact, case-sensitive text "show" gives a preview, and any other value opens
        ' the designer. The other report methods follow the same rule.
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub
    ''' <summary>
    ''' Lists company stock flagged Terazi = 1 with four VAT-inclusive sale prices. Each price is
    ''' price + price × Kdv_Oran1 / 100, rounded to two decimals. For example, 100 at rate 18 gives
    ''' 118.00. Primary_Key is in the GROUP BY, so each stock row stays its own group and the
    ''' grouping only lets HAVING act as the filter.
    ''' </summary>
    Public Sub Terazi_Raporu_Hazırla(Dizayn_Adi As String, goruntu As String) ' Yeni eklenen rapor türü

        Dim Sorgu As String = " Select     dbo.TBLSTOK.Primary_Key, dbo.TBLSTOK.Sirket_Kodu, dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi, dbo.TBLSTOK.Risk, dbo.TBLSTOK.Zaman_Birimi," &
                      "                        dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Fiyat_Birimi," &
                      "                        dbo.TBLSTOK.Grup_Kodu, dbo.TBLSTOK.Azami_Miktar, dbo.TBLSTOK.Asgari_Miktar," &
                      "                        CONVERT(Decimal(10,2),dbo.TBLSTOK.Satis_Fiyati1+((dbo.TBLSTOK.Satis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100)) As Satis_Fiyati1_KdvDahil," &
                      "                       CONVERT(Decimal(10,2),dbo.TBLSTOK.Satis_Fiyati2+((dbo.TBLSTOK.Satis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100)) As Satis_Fiyati2_KdvDahil," &
                      "                       CONVERT(Decimal(10,2),dbo.TBLSTOK.Satis_Fiyati3+((dbo.TBLSTOK.Satis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100)) As Satis_Fiyati3_KdvDahil," &
                      "                        CONVERT(Decimal(10,2),dbo.TBLSTOK.Satis_Fiyati4+((dbo.TBLSTOK.Satis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100)) As Satis_Fiyati4_KdvDahil," &
                      "                       dbo.TBLSTOK.Terazi,dbo.TBLSTOK.SKullanilan, dbo.TBLSTOK.Barkod " &
                      " FROM         dbo.TBLSTOK " &
                      " GROUP BY dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi, dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Risk, dbo.TBLSTOK.Zaman_Birimi," &
                      "                        dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Fiyat_Birimi,dbo.TBLSTOK.Grup_Kodu, dbo.TBLSTOK.Azami_Miktar, dbo.TBLSTOK.Asgari_Miktar," &
                      "                        dbo.TBLSTOK.Satis_Fiyati1, dbo.TBLSTOK.Satis_Fiyati2, dbo.TBLSTOK.Satis_Fiyati3, dbo.TBLSTOK.Satis_Fiyati4,dbo.TBLSTOK.Sirket_Kodu, dbo.TBLSTOK.Primary_Key," &
                      "                        dbo.TBLSTOK.Terazi, dbo.TBLSTOK.SKullanilan, dbo.TBLSTOK.Barkod" &
                      "                       HAVING      (dbo.TBLSTOK.Sirket_Kodu = @SirketKodu) AND (dbo.TBLSTOK.Terazi=1)"


        Dim cmd As New SqlClient.SqlCommand(Sorgu, Module1.baglanti)
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        report1.RegisterData(dt, "UrunBilgileri")
        CType(report1.GetDataSource("UrunBilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub
    Public Sub KritikSeviyeStokRaporuHazirla(Dizayn_Adi As String, goruntu As String) ' Yeni eklenen rapor türü

        ' The columns come from the table-valued function fn_KritikSeviyeKontrol. The
        ' KritikSeviyeUrunBilgileri source in the design must expect exactly these five names.
        Dim Sorgu As String = "SELECT stokkodu,stokadi,birim,miktar,asgari_miktar FROM [dbo].[fn_KritikSeviyeKontrol](@SirketKodu)"

        Dim cmd As New SqlClient.SqlCommand(Sorgu, Module1.baglanti)
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        report1.RegisterData(dt, "KritikSeviyeUrunBilgileri")
        CType(report1.GetDataSource("KritikSeviyeUrunBilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    ''' <summary>
    ''' Opens the designer for the design file named by the item focused in ListView1. With no
    ''' focused item FocusedItem is Nothing and reading its Text throws; the error is shown.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
        ' The three checks are independent and need rapor to match exactly. If it matches none of
        ' them, nothing happens and no error is shown.
        If rapor = "kritikseviye" Then

            ' Focusing the list first makes FocusedItem refer to the item the user last selected
            ' in ListView1.
            ListView1.Select()
            KritikSeviyeStokRaporuHazirla(ListView1.FocusedItem.Text, "design")

        End If
        If rapor = "teraziürünleri" Then

            ListView1.Select()
            Terazi_Raporu_Hazırla(ListView1.FocusedItem.Text, "design")

        End If
        If rapor = "TETT-SKT Raporu" Then ' eklendi

            ListView1.Select()
            TETTSKTRaporuHazirla(ListView1.FocusedItem.Text, "design")

        End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        GroupBox13.Visible = False 'groupbox kapandı
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Setting MdiParent before Show opens the default instance of the form inside this MDI window.
    ''' The menu handlers below follow the same pattern.
    ''' </summary>
    Private Sub VeriTransferiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VeriTransferiToolStripMenuItem.Click
        FrmTransfer.MdiParent = Me
        FrmTransfer.Show()
    End Sub

    Private Sub SatilanUrunlerMenuItem_Click(sender As Object, e As EventArgs) Handles SatilanUrunlerMenuItem.Click
        ' Dialog9 is shared with other reports, so its caption is set here. Its second date picker
        ' and label are made visible after Show, only for this day-based entry.
        Dialog9.Text = "Satılan Ürün Miktar Raporu (Gün Bazlı)"
        Dialog9.MdiParent = Me
        Dialog9.Show()
        Dialog9.Label3.Visible = True
        Dialog9.DateTimePicker2.Visible = True
    End Sub


    Private Sub KarZararRaporuMenuItem_Click(sender As Object, e As EventArgs) Handles KarZararRaporuMenuItem.Click

        FrmKarRaporu.MdiParent = Me
        FrmKarRaporu.Show()
    End Sub

    Private Sub FaturaGidenKutusuMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaGidenKutusuMenuItem.Click
        FrmFaturaGidenKutusu.MdiParent = Me
        FrmFaturaGidenKutusu.Show()
    End Sub


    Private Sub EnCokSatilanAdetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnCokSatilanAdetToolStripMenuItem.Click
        FrmCokSatilanlar.MdiParent = Me
        FrmCokSatilanlar.Show()
        ' Both "most sold" menu entries open the same form and differ only in the radio button
        ' checked after it is shown: quantity here, amount below.
        FrmCokSatilanlar.RadioMiktar.Checked = True
    End Sub

    Private Sub EncoksatilanTutarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncoksatilanTutarToolStripMenuItem.Click
        FrmCokSatilanlar.MdiParent = Me
        FrmCokSatilanlar.Show()
        FrmCokSatilanlar.RadioTutar.Checked = True
    End Sub

    Private Sub CokluRafEtiketiYazdirmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CokluRafEtiketiYazdirmaToolStripMenuItem.Click
        FrmCokluRafEtiketi.MdiParent = Me
        FrmCokluRafEtiketi.Show()
    End Sub

    Private Sub HizliSatisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HizliSatisToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Yetki_Sorgula is asked about permission code 824. The sales report opens only when sonuc is
    ''' True afterwards; otherwise a critical message shows the executable path and the
    ''' authorisation module.
    ''' </summary>
    Private Sub SatısRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatısRaporuToolStripMenuItem.Click
        Dim sonuc As Boolean
        Yetki_Sorgula("824", sonuc)
        If sonuc = True Then
            SatisRaporu_Hazırla("show")
        Else ' yetkiniz yoksa
            Dim n As Integer
            n = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Northwind Soft")
        End If
    End Sub
    ''' <summary>
    ''' Totals Borc × Kur per calendar day for the company, keeping only F = 0 rows, newest day
    ''' first. Two rows on one day with Borc 100 at Kur 1 and Borc 10 at Kur 30 give 100 + 300 =
    ''' 400. AYLAR maps month numbers 1 to 12 to Turkish names, and any other value maps to the ELSE
    ''' text. The design file name is fixed, unlike the first three reports.
    ''' </summary>
    Sub SatisRaporu_Hazırla(goruntu As String)
        Dim bs As New BindingSource
        Dim ds As New DataSet()
        Dim Sorgu As String = " SELECT      CONVERT(date,Tarih,104), SUM(Borc*Kur) AS Toplam_Borc, " &
            "CASE MONTH(Tarih) WHEN '1' THEN 'OCAK' " &
            "WHEN '2' THEN 'SUBAT' " &
            "WHEN '3' THEN 'MART' " &
            "WHEN '4' THEN 'NISAN' " &
            "WHEN '5' THEN 'MAYIS' " &
            "WHEN '6' THEN 'HAZIRAN' " &
            "WHEN '7' THEN 'TEMMUZ' " &
            "WHEN '8' THEN 'AGUSTOS' " &
            "WHEN '9' THEN 'EYLÜL' " &
            "WHEN '10' THEN 'EKİM' " &
            "WHEN '11' THEN 'KASIM' " &
            "WHEN '12' THEN 'ARALIK' ELSE 'BILINMIYOR' END AS AYLAR " &
            " ,Sirket_Kodu,F FROM        dbo.TBLKASAISL GROUP BY  CONVERT(date,Tarih,104)," &
            "MONTH(Tarih),Sirket_Kodu,F " &
            "HAVING   (Sirket_Kodu = @SirketKodu) AND (F=0)   ORDER BY CONVERT(date,Tarih,104) DESC "
        Dim cmd As New SqlClient.SqlCommand(Sorgu, Module1.baglanti)
        ' A Nothing sirketkodu is sent as an empty string, which then matches only rows whose
        ' Sirket_Kodu is empty.
        cmd.Parameters.AddWithValue("@SirketKodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\SatisRpr.frx")
        report1.RegisterData(dt, "Kasa Toplamları")
        CType(report1.GetDataSource("Kasa Toplamları"), FastReport.Data.DataComponentBase).Enabled = True
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    ''' <summary>
    ''' Permission code 1 gates this panel. It configures the shared panel for the group report and
    ''' makes CboxGrup visible, which is the flag the Tasarım and Önizleme buttons check.
    ''' </summary>
    Private Sub GrupBazliSatisRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrupBazliSatisRaporuToolStripMenuItem.Click
        Dim sonuc As Boolean
        Yetki_Sorgula("1", sonuc)
        If sonuc = True Then
            LblBaslik.Text = "Grup Bazlı Satış Raporu"
            ' Display and value members are set before DataSource, so the combo binds with them as
            ' soon as the group list from GrupKodlari is attached.
            CboxGrup.DisplayMember = "Grup_Adi"
            CboxGrup.ValueMember = "Grup_Kodu"
            CboxGrup.DataSource = GrupKodlari()
            CboxGrup.Visible = True
            LblGrupadi.Visible = True
            ' Width and height divided by 3 are converted back to integers. For example, a width
            ' of 1000 gives 333.33, which becomes 333 for the X coordinate.
            PanelGrupBazlıRapor.Location = New Point(Me.Width / 3, Me.Height / 3)
            PanelGrupBazlıRapor.Visible = True
        Else ' yetkiniz yoksa
            Dim n As Integer
            n = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Northwind Soft")
        End If
    End Sub

    ''' <summary>
    ''' Returns invoice lines joined to stock for the chosen group and date range. Kdvli_Birim_fiyat
    ''' is unit price plus unit price × Kdv / 100, so 50 at 8 gives 54. NetTutar is Tutar plus
    ''' Kdv_Tutari.
    ''' </summary>
    Sub GrupBazliSatisRaporu_Hazırla(goruntu As String)
        Dim Sorgu As String
        ' The range runs from midnight of DtIlkTarih to 23:59:59.000 of DtSonTarih, so the whole
        ' last day counts.
        Sorgu = "SELECT *,([Birim_Fiyat] + ([Birim_Fiyat]*Kdv) / 100) AS Kdvli_Birim_fiyat,(hsd.Tutar + hsd.Kdv_Tutari) AS NetTutar FROM TBL_HSDFIS hsd INNER JOIN TBLSTOK st ON hsd.Stok_Kodu=st.Stok_Kodu " &
                " WHERE (Tarih BETWEEN '" & Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000") & "' and '" & Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000") & "' ) AND hsd.Sirket_Kodu=@SirketKodu AND Grup_Kodu=@GrupKodu AND hsd.F=0 "
        Dim cmd As New SqlClient.SqlCommand(Sorgu, Module1.baglanti)
        cmd.Parameters.AddWithValue("@SirketKodu", If(sirketkodu, ""))
        ' Convert.ToString turns a Nothing SelectedValue into an empty string, so with no group
        ' selected the query still runs and matches only an empty Grup_Kodu.
        cmd.Parameters.AddWithValue("@GrupKodu", Convert.ToString(CboxGrup.SelectedValue))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\GrupBazliSatisRaporu.frx")
        report1.RegisterData(dt, "Grup Bazlı Satıs Listesi")
        CType(report1.GetDataSource("Grup Bazlı Satıs Listesi"), FastReport.Data.DataComponentBase).Enabled = True
        ' The design must declare a TarihAraligi parameter. It receives both dates as dd.MM.yyyy
        ' joined by a dash, for display.
        report1.SetParameterValue("TarihAraligi", Format(DtIlkTarih.Value, "dd.MM.yyyy") & "  -  " & Format(DtSonTarih.Value, "dd.MM.yyyy"))
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnKapatGrupBazli.Click
        PanelGrupBazlıRapor.Visible = False
    End Sub

    Private Sub BtnTaasrimGrupBazli_Click(sender As Object, e As EventArgs) Handles BtnTaasrimGrupBazli.Click 'Tasarım
        ' CboxGrup is visible only after the group-report menu entry and hidden by the X report
        ' entry. That visibility is what routes the shared buttons to one report or the other.
        If CboxGrup.Visible = True Then
            GrupBazliSatisRaporu_Hazırla("design")
        Else
            XRaporu_Hazırla("design")
        End If
    End Sub

    Private Sub BtnOnizlemeGrupBazli_Click(sender As Object, e As EventArgs) Handles BtnOnizlemeGrupBazli.Click 'Önizleme
        If CboxGrup.Visible = True Then
            GrupBazliSatisRaporu_Hazırla("show")
        Else
            XRaporu_Hazırla("show")
        End If

    End Sub

    ''' <summary>
    ''' Opens the same panel as the group report, also behind permission code 1, but hides the group
    ''' combo and its label. The panel's buttons then run XRaporu_Hazırla with only the date
    ''' pickers.
    ''' </summary>
    Private Sub XRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XRaporuToolStripMenuItem.Click
        Dim sonuc As Boolean
        Yetki_Sorgula("1", sonuc)
        If sonuc = True Then
            LblBaslik.Text = "X Raporu"
            CboxGrup.Visible = False
            LblGrupadi.Visible = False
            PanelGrupBazlıRapor.Location = New Point(Me.Width / 3, Me.Height / 3)
            PanelGrupBazlıRapor.Visible = True
        Else ' yetkiniz yoksa
            Dim n As Integer
            n = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Northwind Soft")
        End If
    End Sub
End Class
