' Runs the payment stage of the quick-sale form. BtnOdemeAl_Click checks permission and the sale
' rows, rebuilds the payments grid and shows the payment panel. The cash and card buttons each add
' a row for the amount still owed, and Toplam_Al keeps txtodenecektutar at toplamnet minus the
' entered amounts. SatisiTamamla then saves a credit sale with its invoice, or, when Yetki_Okc is
' set, opens a receipt through Okc_Inpos and sends it each goods line. The form fields index,
' toplamnet and kdvtoplam are shared: the payment buttons set index, and CellEndEdit edits that
' row.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Threading
Imports FastReport
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports RestSharp
Imports ExcelDataReader
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Net.Mail
Imports System.Web.UI
Imports System.ComponentModel.Design
Imports System.Web.UI.WebControls.WebParts
Imports EETSatisKNT
Imports WebService1

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

#Region "Para Üstü Ekranı"
    Private Sub BtnOdemeAl_Click(sender As Object, e As EventArgs) Handles BtnOdemeAl.Click
        Dim onay As Integer, i As Integer, yetki As Boolean
        ' Permission 806 gates the whole payment screen; without it only the warning is shown and
        ' focus returns to the barcode box.
        Yetki_Sorgula("806", yetki)
        If yetki = True Then
            'Para Üstü Formuna Geçilmeden Önce Butonlu Birim Fiyat Vs Kontrolleri Yapılsın.
            If Yetki_Okc = True Then
                ' With register mode on, finishing stays off until SatisiTamamla has sent the
                ' lines; otherwise the complete and cancel buttons are turned off and finishing is
                ' allowed at once.
                BtnFisSonlandir.Enabled = False
            Else
                BtnSatisiTamamla.Enabled = False
                BtnSatisIptal.Enabled = False
                BtnFisSonlandir.Enabled = True
            End If

            ' The last seven rows are not checked, and with fewer than eight rows the loop does
            ' not run. Answering Yes stops this check for the remaining rows.
            For i = 0 To DataGridSatis.Rows.Count - 8
                If DataGridSatis.Item("Birim", i).Value = "" Then
                    onay = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Hızlı Satıs\Satıs Fisi", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                    If onay = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next

            For i = 0 To DataGridSatis.Rows.Count - 8
                ' The quantity is compared as the text "0", so a zero held in another form, such
                ' as "0,00", does not raise this warning.
                If DataGridSatis.Item("Miktar", i).Value = "0" Then
                    onay = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Hızlı Satıs\Satıs Fisi", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                    If onay = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next

            For i = 0 To DataGridSatis.Rows.Count - 8
                If DataGridSatis.Item("BirimFiyat", i).Value = 0 Then
                    onay = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Hızlı Satıs\Satıs Fisi", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                    If onay = vbYes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            ' Columns and rows are cleared on every opening, so earlier payments are dropped and
            ' the amount owed starts again at the full total.
            DataGridOdemeler.Columns.Clear()
            DataGridOdemeler.Rows.Clear()

            DataGridOdemeler.Columns.Add("Fis_Turu", "Ödeme Türü")
            DataGridOdemeler.Columns.Add("Alacak", "Tutar")
            DataGridOdemeler.Columns.Add("Kasa_Kodu", "Kasa Kodu")
            DataGridOdemeler.Columns.Add("Kasa_Adi", "Kasa Adı")

            Dim button As New DataGridViewButtonColumn
            button.Name = "BtnOde"
            button.HeaderText = ""
            button.Text = "Öde"
            button.UseColumnTextForButtonValue = True
            Dim BtnOdeColumnIndex As Integer = 2
            ' Because the columns were just cleared, this check finds no button column and the
            ' insert always runs.
            If DataGridOdemeler.Columns("BtnOde") Is Nothing Then
                DataGridOdemeler.Columns.Insert(BtnOdeColumnIndex, button)
            End If
            Dim imgColumn As New DataGridViewImageColumn
            imgColumn.Name = "BtnColumn"
            imgColumn.HeaderText = ""
            imgColumn.Image = My.Resources.cross
            ' Inserting the image column at 2 pushes the button column to 3, giving the order
            ' Fis_Turu, Alacak, image, button, Kasa_Kodu, Kasa_Adi.
            DataGridOdemeler.Columns.Insert(2, imgColumn)
            DataGridOdemeler.Columns("Alacak").DefaultCellStyle.Format = "N2"
            ' toplamnet includes VAT, so the pre-VAT figure is toplamnet minus kdvtoplam; the
            ' amount owed starts at the full toplamnet.
            lbltoplamtutar.Text = FormatNumber(toplamnet - kdvtoplam, 2)
            txtodenecektutar.Text = FormatNumber(toplamnet, 2)
            lblgeneltoplam.Text = FormatNumber(toplamnet, 2)
            lblkdvtoplam.Text = FormatNumber(kdvtoplam, 2)

            ' Centres the panel on the form, for example a 1000-wide form and a 400-wide panel
            ' give x = 300; with Anchor None the panel keeps that relative place when the form is
            ' resized.
            PanelOdeme.Location = New Point((Me.Width / 2) - (PanelOdeme.Width / 2), (Me.Height / 2) - (PanelOdeme.Height / 2))
            PanelOdeme.Anchor = AnchorStyles.None
            SplitContainer1.Visible = False
            SplitContainer3.Visible = False
            PanelOdeme.Visible = True
            SplitContainer5.Dock = DockStyle.Fill
            SplitContainer5.Visible = True
            PanelOdeme.Select()
            Dim fatlimit As Double
            anadeger_al("SELECT Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Fatura Olusturma Limiti'", "Parametre_Degeri", "-1", fatlimit)
            ' When fatlimit comes back as -1, any sale with a non-negative total meets the limit.
            ' Reaching the limit hides the payment area and shows the customer group, so an
            ' invoice customer has to be entered.
            If toplamnet >= fatlimit Then
                MsgBox(CStr(fatlimit) & "Geçen satışlarda fatura kesilmesi zorunludur")
                SplitContainer5.Visible = False
                GrpBoxMusteriBilgileri.Dock = DockStyle.Fill
                GrpBoxMusteriBilgileri.Visible = True
            End If
        Else
            i = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Sums the Alacak column over every payment row and shows what is still owed. Example:
    ''' toplamnet 100 with rows of 60 and 30 shows 10; a negative result means the entered payments
    ''' are more than the total.
    ''' </summary>
    Sub Toplam_Al()
        Dim toplam As Double = 0
        For Each satir As DataGridViewRow In DataGridOdemeler.Rows
            toplam += satir.Cells("Alacak").Value
        Next
        txtodenecektutar.Text = FormatNumber(toplamnet - toplam, 2)
    End Sub

    Private Sub MenuItemZRaporuAl_Click(sender As Object, e As EventArgs) Handles MenuItemZRaporuAl.Click
        ' The returned values of both report calls are not used.
        Dim b = Okc_Inpos.ZRaporu()
    End Sub

    Private Sub MenuItemXRaporuAl_Click(sender As Object, e As EventArgs) Handles MenuItemXRaporuAl.Click
        Dim b = Okc_Inpos.XRaporu()
    End Sub

    Private Sub MenuItemKisimBilgileri_Click(sender As Object, e As EventArgs) Handles MenuItemKisimBilgileri.Click
    End Sub

    Public Sub OkcTekrarBaglan()
        ' Closes the connection before reconnecting, then starts Timer1 and logs the cashier in
        ' again on the new connection.
        Okc_Inpos.Okc_Kapat()
        Okc_Inpos.Okc_Baglan()
        Timer1.Enabled = True
        Okc_Inpos.Kasiyer_Giris()
    End Sub

    ''' <summary>
    ''' Always works on the row in the field index, the row last added by the cash or card button,
    ''' not on the edited cell's row.
    ''' </summary>
    Private Sub DataGridOdemeler_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridOdemeler.CellEndEdit
        Toplam_Al()
        ' A negative remainder means an overpayment, so the row is capped at what was still owed
        ' without it. Example: total 100, another row 60, this row edited to 50 gives -10; zeroing
        ' the row gives 40, and the row is set to 40.
        If CType(txtodenecektutar.Text, Double) < 0 Then
            DataGridOdemeler.Item("Alacak", index).Value = 0
            Toplam_Al()
            DataGridOdemeler.Item("Alacak", index).Value = FormatNumber(txtodenecektutar.Text, 2)
        End If
        ' Recomputed so the owed amount matches the final row value, then the row is reformatted
        ' to two decimals.
        Toplam_Al()
        DataGridOdemeler.Item("Alacak", index).Value = FormatNumber(DataGridOdemeler.Item("Alacak", index).Value, 2)
    End Sub

    Private Sub BtnOdemeAl_Nakit_Click(sender As Object, e As EventArgs) Handles BtnOdemeAl_Nakit.Click
        Dim KasaKodu$, KasaAdi$
        ' The owed text is converted to a number for this test; when nothing is owed no row is
        ' added, and index keeps its earlier value for the cell selection below.
        If txtodenecektutar.Text = 0 Then

        Else
            ' Inserts just before the grid's last row, so the new payment sits ahead of the
            ' trailing row.
            index = DataGridOdemeler.RowCount - 1
            DataGridOdemeler.Rows.Insert(index, 1)
            DataGridOdemeler.Item("Fis_Turu", index).Value = ("Nakit")
            ' The new row takes the whole amount still owed, so Toplam_Al brings the remainder to
            ' 0. The cashier can edit the amount down to split the payment, for example 250 owed,
            ' cash edited to 100, and the card button then adds 150.
            DataGridOdemeler.Item("Alacak", index).Value = txtodenecektutar.Text
            ' The cash box code and name are read for the branch code typed at login, with quotes
            ' doubled for the SQL text.
            strdeger_al("SELECT Nakit_Kasa_Kodu FROM TBL_HSSABIT WHERE  Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Nakit_Kasa_Kodu", "", KasaKodu)
            strdeger_al("SELECT Nakit_Kasa_Adi FROM TBL_HSSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Nakit_Kasa_Adi", "", KasaAdi)
            DataGridOdemeler.Item("Kasa_Kodu", index).Value = KasaKodu
            DataGridOdemeler.Item("Kasa_Adi", index).Value = KasaAdi
        End If
        fatislemno = Nothing
        Toplam_Al()
        ' Moves the cursor to the new row's amount so it can be edited at once, which triggers
        ' CellEndEdit.
        DataGridOdemeler.CurrentCell = DataGridOdemeler.Item("Alacak", index)
        DataGridOdemeler.Select()
    End Sub

    Private Sub BtnOdemeAl_KK_Click(sender As Object, e As EventArgs) Handles BtnOdemeAl_KK.Click
        Dim KasaKodu$, KasaAdi$
        ' Works like the cash button, but the row type is KrediKartı and the box code and name
        ' come from the card columns.
        If txtodenecektutar.Text = 0 Then
        Else
            index = DataGridOdemeler.RowCount - 1
            DataGridOdemeler.Rows.Insert(index, 1)
            DataGridOdemeler.Item("Fis_Turu", index).Value = ("KrediKartı")
            DataGridOdemeler.Item("Alacak", index).Value = txtodenecektutar.Text
            strdeger_al("SELECT K_Karti_Kasa_Kodu FROM TBL_HSSABIT WHERE  Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "K_Karti_Kasa_Kodu", "", KasaKodu)
            strdeger_al("SELECT K_Karti_Kasa_Adi FROM TBL_HSSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "K_Karti_Kasa_Adi", "", KasaAdi)
            DataGridOdemeler.Item("Kasa_Kodu", index).Value = KasaKodu
            DataGridOdemeler.Item("Kasa_Adi", index).Value = KasaAdi
        End If
        fatislemno = Nothing
        Toplam_Al()
        DataGridOdemeler.CurrentCell = DataGridOdemeler.Item("Alacak", index)
        DataGridOdemeler.Select()
    End Sub
#End Region

#Region "Verilen Paraüstü Ekranı"
    ''' <summary>
    ''' Checks the card and credit payment rows first, then the completion permission. A credit
    ''' sale is then saved with its invoice; any other sale starts a register receipt and adds the
    ''' sale lines to it.
    ''' </summary>
    Private Sub SatisiTamamla()
        Dim i As Integer, yetki As Boolean, veresiye As Boolean
        Dim Degistir
        ' Credit rows are only checked inside register mode; without Yetki_Okc, veresiye stays
        ' False and the sale goes down the register path below.
        If Yetki_Okc = True Then
            For i = 0 To DataGridOdemeler.Rows.Count - 1
                If DataGridOdemeler.Item("Fis_Turu", i).Value = "KrediKartı" Then
                    ' Asked once for each card row. Nothing means the register could not be
                    ' reached and 0 means no bank is set up; either one returns the cashier to the
                    ' sale screen.
                    Degistir = Okc_Inpos.EtkinBankalar()
                    If Degistir Is Nothing Then
                        MsgBox("Satış Işlemi Başlatılamadı. Yazarkasaya Ulaşılamıyor. Lütfen Yetkiliye Başvurunuz")
                        PanelOdeme.Visible = False
                        SplitContainer1.Visible = True
                        SplitContainer3.Visible = True
                        GrpboxEafturaBilgileri.Visible = False
                        TxtBarkod.Focus()
                        Exit Sub
                    Else
                        If Degistir = 0 Then
                            MsgBox("Banka Tanımlı Olmadığı için Kredi Kartlı İşlem Yapılamaz")
                            PanelOdeme.Visible = False
                            SplitContainer1.Visible = True
                            SplitContainer3.Visible = True
                            GrpboxEafturaBilgileri.Visible = False
                            TxtBarkod.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                If DataGridOdemeler.Item("Fis_Turu", i).Value = "Veresiye" Then
                    ' A hidden invoice group means no customer has been chosen yet. The customer
                    ' fields are cleared, filled from sabitcarikod's identity and tax numbers
                    ' joined together, and the method stops until the cashier completes them.
                    If GrpboxEafturaBilgileri.Visible = False Then
                        MsgBox("Lütfen Cariyi Seciniz")
                        uprimary_Key.Clear()
                        Fat_Txt_VergiDairesi.Clear()
                        Fat_Txt_CariKod.Clear()
                        Fat_Txt_CariAdi.Clear()
                        Fat_Txt_Ad.Clear()
                        Fat_Txt_Soyad.Clear()
                        Fat_Txt_Adres.Clear()
                        Fat_Txt_Il.Clear()
                        Fat_Txt_Ilce.Clear()
                        Fat_Txt_PostaKodu.Clear()
                        strdeger_al("SELECT TC_Kimlik_No+''+Vergi_Kimlik_No as vkn FROM TBLCARI WHERE Cari_Kod='" & Replace(Convert.ToString(sabitcarikod), "'", "''") & "'" & " AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "vkn", "", Fat_TxtVKNTCKN.Text)
                        SplitContainer5.Visible = False
                        GrpBoxMusteriBilgileri.Dock = DockStyle.Fill
                        GrpBoxMusteriBilgileri.Visible = True
                        Fat_TxtVKNTCKN.Focus()
                        Exit Sub
                    Else
                        ' Completed after every row is checked and the permission is granted.
                        veresiye = True
                    End If
                End If
            Next
        End If
        Yetki_Sorgula("815", yetki)
        If yetki = True Then
            If veresiye Then
                SatisFaturasiOlustur()
                SatisiKaydet()
                If CBoxSenaryo.Text = "EARSIVFATURA" Then
                    ' After saving, the series counter of the scenario used is raised by one and
                    ' its date set to today at midnight, written in the day.month.year form that
                    ' SQL Server style 104 reads.
                    Sorgu_Calistir("UPDATE TBLEARSSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & Replace(Convert.ToString(easeriid), "'", "''") & "'")
                Else
                    Sorgu_Calistir("UPDATE TBLEFATSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & Replace(Convert.ToString(efseriid), "'", "''") & "'")
                End If
                ' Returns here, so the register steps below are not run for a credit sale.
                Exit Sub
            End If
            ' A held receipt is removed only on Yes; on No the sale still goes on.
            If bekleyenfis = True Then
                i = MsgBox("Bekletilen Fiş Üzerinde İşlem Yapmaktasınız. Devam Edilsin Mi?", MsgBoxStyle.Question + vbYesNo, "Cyletix Yazılım")
                If i = vbYes Then
                    Kaldir(toollblislemno.Text)
                End If
            End If
            If Yetki_Okc = True Then
                ' An open invoice group starts an invoiced sale on the register, otherwise a plain
                ' one.
                If Not GrpboxEafturaBilgileri.Visible Then
                    Okc_Inpos.Satis_Baslat()
                Else
                    Okc_Inpos.FaturaliSatisBaslat()
                End If
                Dim okctoplam1, okctoplam2, okctoplam3 As ULong
                ' Fills gelenfisno and gelenzno with the register's current receipt and Z numbers;
                ' the three totals are not used here.
                Okc_Inpos.SatisDurumu(gelenfisno, gelenzno, okctoplam1, okctoplam2, okctoplam3)
                Dim indirmeyuzde As Integer
                Dim indirmetutari As Decimal
                For i = 0 To DataGridSatis.RowCount - 1
                    ' Only lines whose type contains "Ticari Mal" go to the register; other lines
                    ' are skipped.
                    If DataGridSatis.Item("Tur", i).Value.ToString.Contains("Ticari Mal") Then
                        ' The discount is Kdvli_Tutar minus NetTutar grossed up by the VAT rate.
                        ' Example: Kdvli_Tutar 120, NetTutar 90, Kdv 20 gives 90 × 1.2 = 108, so
                        ' 12. The percent is that amount over Kdvli_Tutar times 100, here 10,
                        ' rounded to a whole number; a line of no price sends 0.
                        indirmeyuzde = If(DataGridSatis.Item("kdvli_tutar", i).Value = 0, 0, ((DataGridSatis.Item("kdvli_tutar", i).Value - (DataGridSatis.Item("NetTutar", i).Value * ((100 + CDbl(DataGridSatis.Item("Kdv", i).Value)) / 100))) / DataGridSatis.Item("kdvli_tutar", i).Value) * 100)
                        ' The same discount as an amount, stored as Decimal, 12 in the example
                        ' above.
                        indirmetutari = (DataGridSatis.Item("kdvli_tutar", i).Value - (DataGridSatis.Item("NetTutar", i).Value * ((100 + CDbl(DataGridSatis.Item("Kdv", i).Value)) / 100)))
                        Dim okcki%
                        ' The register section comes from the item's stock record, with -1 given
                        ' as the fallback.
                        anadeger_al("SELECT OkcKisim FROM TBLSTOK WHERE Stok_Kodu='" & Replace(Convert.ToString(DataGridSatis.Item("StokKodu", i).Value), "'", "''") & "'", "OkcKisim", "-1", okcki)
                        Debug.WriteLine("kalem eklendi")
                        Dim kalemekl As Boolean = Okc_Inpos.SatisKalemi_Ekle(DataGridSatis.Item("StokAdi", i).Value, DataGridSatis.Item("kdvli_fiyat", i).Value, DataGridSatis.Item("Miktar", i).Value, indirmeyuzde, indirmetutari, okcki, DataGridSatis.Item("Birim", i).Value)
                        ' A rejected line ends the sale: the screen returns to barcode entry and
                        ' finishing is turned off. Finishing is enabled again only after a line is
                        ' accepted.
                        If kalemekl = False Then
                            MsgBox("Satış yapılamaz. Yazarkasa Bağlantısı Yok. Lütfen Yetkiliye Başvurunuz")
                            PanelOdeme.Visible = False
                            SplitContainer1.Visible = True
                            SplitContainer3.Visible = True
                            GrpboxEafturaBilgileri.Visible = False
                            BtnFisSonlandir.Enabled = False
                            TxtBarkod.Focus()
                            Exit Sub
                        Else
                            BtnFisSonlandir.Enabled = True
                        End If
                    End If
                Next
            End If
        Else
            i = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub
#End Region
End Class
