Imports System.Drawing.Printing
Imports System.Management
Imports System.Data.SqlClient
Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Validates the header and line grid, asks for confirmation, then in one transaction voids any
    ''' live earlier save of this IslemNo and writes the header, the original-invoice references and
    ''' the line rows. After the commit it posts to stock when the company setting allows, then to
    ''' the customer account and to cash, and closes the form. Every Exit Sub in this method comes
    ''' before the BeginTransaction call, so nothing has been written by this method when it returns
    ''' early.
    ''' </summary>
    Private Sub SfBtnKaydet_Click(sender As Object, e As EventArgs) Handles SfBtnKaydet.Click
        ' secim only holds the answer to the prompt shown when no original invoice is listed.
        Dim secim As Integer

        ' Customer code and invoice number are checked in this order. Only the first missing one
        ' is reported.
        If Len(txtcarikod.Text) = 0 Then
            ' The message only informs; the handler ends with nothing changed and the form stays
            ' open.
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
        Else
            ' Reached only with a customer chosen; an empty invoice number stops here before any
            ' other check.
            If Len(txtfaturano.Text) = 0 Then
                MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
            Else
                ' A row count of zero means no original invoice was entered; the user may still
                ' save the return, and then no TBL_IADEFAT rows are written.
                If DataGridIadeFaturalar.Rows.Count <= 0 Then
                    secim = MsgBox("Iade Fatura Bilgileri Girilmemiştir. Yine de Devam Edilsin Mi ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cyletix Yazılım")
                    ' Yes falls through the empty branch and the save goes on; any other answer
                    ' returns.
                    If secim = MsgBoxResult.Yes Then
                    Else
                        Exit Sub
                    End If
                End If
                Dim cevap As Integer

                ' This is the general confirmation; the scenario, limit, row and lock checks that
                ' follow can still stop the save after a Yes here.
                cevap = MsgBox("Uyarı : " + Chr(13) + "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Question + vbMsgBoxHelpButton + MsgBoxStyle.YesNo, "© Cyletix Yazılım")
                If cevap <> vbYes Then Exit Sub
                ' e_lim and durum are filled through the last argument of the helper calls below
                ' and are used only in the branch for companies without an e-document module.
                Dim e_lim As Double
                Dim durum As Double
                ' With the e-invoice or e-archive module active, only the scenario is required and
                ' the e-document limit is not checked. Without either module, the limit check
                ' below applies instead.
                If efaturamodulaktif = True Or earsivmodulaktif = True Then


                    ' An empty scenario returns with focus on the combo, before any row is
                    ' checked.
                    If CBoxSenaryo.Text = "" Then
                        MsgBox("Lütfen Senaryo Seciniz", , "Senaryo Seçimi Zorunlu")
                        CBoxSenaryo.Focus()
                        Exit Sub
                    End If
                Else


                    ' The "-1" passed here is the same value tested on the next line, so -1 means
                    ' no limit row was read for this company.
                    dbldeger_al("SELECT Ebelge_Limit FROM TBLSRKT WHERE Sirket_Kodu='" + FrmGiris.txtsubekodu.Text.Replace("'", "''") + "'", "Ebelge_Limit", "-1", e_lim)
                    ' A missing limit only warns; the save goes on, and the comparison below is
                    ' skipped because e_lim is still -1.
                    If e_lim = -1 Then
                        MsgBox("Ebelge Limiti Tanımı Bulunamadı", MsgBoxStyle.Critical, "Cyletix Yazılım")
                    End If

                    ' The day's window runs from 00:00:00.000 to 23:59:59.000 on the invoice date.
                    ' durum receives the customer's total for that day.
                    EarsivLimitiKontrol_Et(txtcarikod.Text, Format(DtFaturaTarihi.Value, "yyyy-MM-dd 00:00:00.000"), Format(DtFaturaTarihi.Value, "yyyy-MM-dd 23:59:59.000"), 0, durum)


                    ' The limit is reached when the new net total plus the day's total is greater
                    ' than or equal to the limit. Example: net 600, durum 500, limit 1000 gives
                    ' 1100 >= 1000, which shows the warning. Without a limit row (-1) there is no
                    ' warning. CDbl throws if the net total text is not numeric.
                    If e_lim <> -1 And CDbl(TxtNetTutar.Text) + durum >= e_lim Then
                        ' The message shows durum, the customer's existing total for the day, with
                        ' two decimals; any answer other than Yes returns before anything is
                        ' written.
                        uyari = MsgBox("Uyarı : " + Chr(13) + FormatNumber(durum, 2) + Chr(13) + "Ebelge Limiti Aşılmaktadır. Devam Edilsin Mi?" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.Critical + vbMsgBoxHelpButton + MsgBoxStyle.YesNo, "© Cyletix Yazılım")
                        If uyari <> vbYes Then Exit Sub
                    End If
                End If
                ' i is reused by the three row checks below, and each check starts it again at 0.
                Dim i As Integer
                ' The bound Rows.Count - 2 leaves out the grid's last row; with 5 rows, indexes 0
                ' to 3 are checked. All three checks use this bound, while the save loop further
                ' down visits every row.
                For i = 0 To DataGridKalemler.Rows.Count - 2 Step 1
                    If efaturamodulaktif = True Or earsivmodulaktif = True Then

                    End If

                    ' Discount rows (Tur = "Indirim") may have an empty unit.
                    If DataGridKalemler.Item("Birim", i).Value = "" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        ' Yes accepts every empty unit on the invoice; any other answer ends the
                        ' save before anything is written.
                        uyari = MsgBox("Uyarı : " + Chr(13) + "Bos Birim Vardır. Devam Edilsin Mi?" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Critical + vbMsgBoxHelpButton + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "© Cyletix Yazılım")
                        ' Answering Yes jumps past the remaining rows, so one confirmation covers
                        ' every empty unit on the invoice.
                        If uyari = vbYes Then GoTo bas
                        Exit Sub
                    End If
                Next i

' Same pattern as the unit check: the first Yes skips the quantity check for all later rows.
bas:            For i = 0 To DataGridKalemler.Rows.Count - 2 Step 1
                    ' The zero that CellEndEdit writes into an empty quantity cell matches this
                    ' test, so a row whose quantity was never entered is reported here.
                    If DataGridKalemler.Item("Miktar", i).Value = "0" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " + Chr(13) + "Miktar Girilmemis. Devam Edilsin Mi?" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Critical + vbMsgBoxHelpButton + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "© Cyletix Yazılım")
                        If uyari = vbYes Then GoTo nerde
                        Exit Sub
                    End If
                Next i
' Same pattern for unit price. Discount rows are exempt from all three checks.
nerde:          For i = 0 To DataGridKalemler.Rows.Count - 2 Step 1
                    ' Birim_Fiyat holds FormatNumber text after CellEndEdit; late binding converts
                    ' that text to a number for the comparison with 0.
                    If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0 And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " + Chr(13) + "Birim Fiyat Girilmemis. Devam Edilsin Mi?" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Critical + vbMsgBoxHelpButton + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "© Cyletix Yazılım")
                        If uyari = vbYes Then GoTo ek
                        Exit Sub
                    End If
                Next i
' sorgu is only built and parameterized here; it runs at the first ExecuteNonQuery inside the Try,
' after the lock check has passed.
ek:             Dim sorgu As String
                Dim sorgukomut As SqlCommand
                ' Any earlier saved version with this IslemNo and company is voided by setting F
                ' to '1'. The update runs only when a live header (F=0) exists, and it shares one
                ' transaction with the header, return-reference and line inserts below. Afterwards,
                ' only the rows written below carry F=0 for this IslemNo. TBL_IADEFAT names its
                ' company column SirketKodu, not Sirket_Kodu.
                sorgu = "SET XACT_ABORT ON declare @sayi as int" + Chr(13) + "BEGIN TRAN " + Chr(13) + "set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " + Chr(13) + "if @sayi>0 begin" + Chr(13) +
                    " UPDATE TBLCARIHAR    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0    AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SGFATURA  SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SDFATURA  SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_IADEFAT   SET F='1' WHERE IslemNo=@IslemNo AND SirketKodu=@Sirket_Kodu  UPDATE TBLSTHARK     SET F='1' ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo    AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" + Chr(13) +
                    " END COMMIT TRAN"
                sorgukomut = New SqlCommand(sorgu, baglanti)
                ' The same three parameters serve the count and every UPDATE in the batch, so only
                ' rows of this IslemNo in this company are voided.
                sorgukomut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                sorgukomut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Kullanici and the server time are stamped on the voided header, account, stock
                ' and cash rows; the line and return-reference tables only get F='1'.
                sorgukomut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                Dim deger As String
                ' A Kilit value of "Etkin" stops the save and clears the customer fields. An empty
                ' value only shows a warning and the save continues.
                strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" + txtcarikod.Text.Replace("'", "''") + "' And Sirket_Kodu='" + FrmGiris.txtsubekodu.Text.Replace("'", "''") + "'", "Kilit", "", deger)
                If deger <> "" Then
                    If deger = "Etkin" Then
                        MsgBox("Uyarı : " + Chr(13) + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Information + vbMsgBoxHelpButton, "© Cyletix Yazılım")
                        txtcarikod.Text = ""
                        txtcariadi.Text = ""

                        ' With the customer fields cleared, a repeated click stops at the customer
                        ' check at the top of the handler.
                        Exit Sub
                    End If
                Else
                    ' This warning has no Exit Sub, so the save continues with the lock unknown.
                    MsgBox("Uyarı : " + Chr(13) + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Information + vbMsgBoxHelpButton, "© Cyletix Yazılım")
                End If
                ' BeginTransaction needs baglanti to be open at this point. While tran is open,
                ' each command on baglanti must have its Transaction set to tran, which every
                ' command below does; Sorgu_Calistir is handed tran as its second argument.
                Dim tran As SqlTransaction = baglanti.BeginTransaction()
                Try
                sorgukomut.Transaction = tran
                ' The void batch runs first. Its own BEGIN TRAN and COMMIT TRAN nest inside tran,
                ' and SQL Server only commits at the outermost level, so a failure in any insert
                ' below also undoes the voiding.
                sorgukomut.ExecuteNonQuery()

                Dim bs As New BindingSource()

                Dim ds As New DataSet()


                ' Yazilitutar is read straight after this call to build the amount-in-words text.
                SayıyıYazıyaCevir(TxtNetTutar.Text, Yazilitutar)

                ' The prefix is added here, so the stored amount-in-words text always starts with
                ' "YALNIZ : ".
                Dim yazitutar1 As String = "YALNIZ : " + Yazilitutar

                Dim sorguke As String

                ' The column list and the VALUES list must keep the same count and order; a column
                ' added to one and not the other makes the insert fail and the Catch rolls
                ' everything back.
                sorguke = "INSERT INTO [TBL_SGFATURA] " +
                   "   ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Irsaliye_IslemNo]   ,[Siparis_No]   ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Siparis_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]" +
             "    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]" +
             "  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]" +
            "  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]  ,[Etiket]  ,[Gonderim_Tipi]            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]" +
             "            ,[Internet_Satis]            ,[Website]            ,[Odeme_Yontemi]            ,[Odeme_Yontemi_Aciklama]            ,[Odeme_Tarihi]            ,[Tasima_Tarihi]            ,[Tasiyici_Unvan]            ,[Tasiyici_VKN_TCKN]            ,[OzelMatrah]            ,[Oran]            ,[OMVergiTutari]            ,[OMKodu]" +
             "  ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi],[IrsaliyeYerineGecer])" +
             "  VALUES " +
             "     (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No   ,@Irsaliye_IslemNo   ,@Siparis_No  ,@Tarih  ,@Irsaliye_Tarihi  ,@Siparis_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi" +
                 "     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu" +
                 "  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu" +
                 "  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi  ,@Etiket" +
                 "  ,@Gonderim_Tipi            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar" +
                 "            ,@Internet_Satis            ,@Website            ,@Odeme_Yontemi            ,@Odeme_Yontemi_Aciklama            ,@Odeme_Tarihi            ,@Tasima_Tarihi            ,@Tasiyici_Unvan            ,@Tasiyici_VKN_TCKN            ,@OzelMatrah            ,@Oran            ,@OMVergiTutari            ,@OMKodu" +
                 "  ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi,@IrsaliyeYerineGecer)  "

                ' sorgu1 gets one parameter for each placeholder in sorguke.
                Dim sorgu1 As SqlCommand = New SqlCommand(sorguke, baglanti)
                ' Each line row below is written with the same "06", so header and lines carry the
                ' same type code.
                sorgu1.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "06"
                sorgu1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                sorgu1.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                ' Waybill numbers, order number, payments and cash fields have no input on this
                ' form and are stored blank.
                sorgu1.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 800).Value = ""
                sorgu1.Parameters.Add("@Irsaliye_IslemNo", SqlDbType.VarChar, 800).Value = ""
                sorgu1.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 50).Value = ""
                ' Tarih keeps the picker's time part. The waybill date is cut to the date only.
                sorgu1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                sorgu1.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value.Date
                ' The order date takes the invoice date, time part included.
                sorgu1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                sorgu1.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TxtDuzSaati.Text
                sorgu1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                sorgu1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                sorgu1.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
                ' TextBox4, TextBox8 and TextBox25 supply the commercial-transaction and the two
                ' exemption-code columns as typed.
                sorgu1.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
                sorgu1.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                sorgu1.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
                ' The totals are passed as text to Money parameters and converted only when the
                ' command runs; text that does not convert throws inside the Try, so the Catch
                ' rolls back the void as well.
                sorgu1.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
                sorgu1.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
                sorgu1.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
                sorgu1.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
                sorgu1.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
                sorgu1.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
                sorgu1.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
                sorgu1.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                ' In VB, comparing a String to Nothing is also true for an empty string, so no
                ' salesperson selected stores two blanks.
                If CboxPlasiyer.Text = Nothing Then
                    sorgu1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                    sorgu1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                Else
                    ' The code comes from SelectedValue and the name from the displayed text of
                    ' the same combo.
                    sorgu1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                    sorgu1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                End If
                ' Response and envelope fields start out blank. Their dates are set to 1900-01-01
                ' rather than NULL.
                sorgu1.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                sorgu1.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                sorgu1.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
                ' The text "1900-01-01" is converted to a DateTime when the command runs.
                sorgu1.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                sorgu1.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                sorgu1.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                sorgu1.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
                sorgu1.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                ' The invoice is stored as not cancelled, and Internet_Satis below as not an
                ' internet sale.
                sorgu1.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
                ' Spaces are removed from the scenario text before it is stored.
                sorgu1.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
                ' txtETTN supplies the UUID as it stands; nothing in this method creates one.
                sorgu1.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
                sorgu1.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
                sorgu1.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = ComboEtiket.Text
                sorgu1.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = CBoxGonderimTipi.Text
                sorgu1.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
                sorgu1.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
                sorgu1.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
                sorgu1.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = TxtNot1.Text
                sorgu1.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = TxtNot2.Text
                sorgu1.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = TxtNot3.Text
                sorgu1.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = TxtNot4.Text
                sorgu1.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = yazitutar1
                sorgu1.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = False
                sorgu1.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = ""
                sorgu1.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = ""

                ' Payment and transport dates take today's date without a time part, not the
                ' invoice date.
                sorgu1.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = Now.Date
                sorgu1.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = Now.Date
                sorgu1.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = ""
                ' The special-base fields are stored as zero and blank; this form has no input for
                ' them.
                sorgu1.Parameters.Add("@OzelMatrah", SqlDbType.Money).Value = 0
                sorgu1.Parameters.Add("@Oran", SqlDbType.Real).Value = 0
                sorgu1.Parameters.Add("@OMVergiTutari", SqlDbType.Money).Value = 0
                sorgu1.Parameters.Add("@OMKodu", SqlDbType.VarChar, 50).Value = ""
                sorgu1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' F = 0 marks the row as live. This is the same flag the void query tests and sets
                ' to '1'.
                sorgu1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                sorgu1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                ' KayitTarihi uses the client's clock here, while the void batch stamps voided
                ' rows with the server's GETDATE().
                sorgu1.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                ' This bit is taken straight from the checkbox state.
                sorgu1.Parameters.Add("@IrsaliyeYerineGecer", SqlDbType.Bit).Value = Checkirsaliyeyerinegecer.Checked
                sorgu1.CommandType = CommandType.Text
                sorgu1.Transaction = tran
                ' The header goes in before any reference or line row; if it throws, those inserts
                ' are skipped and the Catch rolls back the void.
                sorgu1.ExecuteNonQuery()

                ' n walks the original-invoice grid and k walks the item grid.
                Dim n As Integer
                Dim k As Integer
                ' Each row of the original-invoice grid becomes one TBL_IADEFAT row, linked by
                ' invoice number, IslemNo and company.
                For n = 0 To DataGridIadeFaturalar.RowCount - 1
                    ' The date cell is read by position, day first. For example, "15.03.2024"
                    ' gives year 2024 (Substring 6,4), month 03 (Substring 3,2) and day 15
                    ' (Substring 0,2). Text shorter than 10 characters throws. The rebuilt Date is
                    ' joined into the SQL in the current culture's format, and CONVERT style 103
                    ' reads it as dd/mm/yyyy.
                    Sorgu_Calistir(" INSERT INTO [TBL_IADEFAT] ([IadeFaturaNo],[IadeFaturaTarihi],[FaturaNo],[IslemNo],[SirketKodu],[F])  VALUES('" & Replace(DataGridIadeFaturalar.Item("IadeFaturaNo", n).Value & "", "'", "''") & "',CONVERT (DATETIME ,'" & New Date(CInt(DataGridIadeFaturalar.Item("IadeFaturaTarihi", n).Value.ToString.Substring(6, 4)), CInt(DataGridIadeFaturalar.Item("IadeFaturaTarihi", n).Value.ToString.Substring(3, 2)), CInt(DataGridIadeFaturalar.Item("IadeFaturaTarihi", n).Value.ToString.Substring(0, 2)), 0, 0, 0, DateTimeKind.Utc) & "',103),'" & txtfaturano.Text.Replace("'", "''") & "','" & TxtIslemNo.Text.Replace("'", "''") & "','" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "','0') ", tran)
                Next

                ' sg_fat_kalem holds the line insert text, which is the same for every written
                ' row.
                Dim sg_fat_kalem As String
                ' Every grid row is visited, but only rows that pass the test on the next line are
                ' written.
                For k = 0 To DataGridKalemler.RowCount - 1
                    ' A row is written when it has both a stock code and a stock name, or when it
                    ' is a discount row with both left empty. Rows that are half filled, or empty
                    ' and not discounts, are skipped without a message.
                    If (DataGridKalemler.Item("Stok_Kodu", k).Value <> "" And DataGridKalemler.Item("Stok_Adi", k).Value <> "") Or
                   (DataGridKalemler.Item("Stok_Kodu", k).Value = "" And DataGridKalemler.Item("Stok_Adi", k).Value = "" And DataGridKalemler.Item("Tur", k).Value = "Indirim") Then


                        ' The text is rebuilt on each written row; only the parameter values
                        ' change from row to row.
                        sg_fat_kalem = "INSERT INTO [TBL_SDFATURA] " +
               " ([Fatura_Turu]    ,[IslemNo]    ,[Fatura_No]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Kdv_D_H]  ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]" +
               "   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]  ,[Puan_Miktar]" +
               "   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID]) " +
               " VALUES     (@Fatura_Turu   ,@IslemNo   ,@Fatura_No ,@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat" +
               " ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani" +
               "      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari        ,@Siparis_Fis_No       ,@Siparis_Tarihi" +
               " ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"

                        ' A new command per row gives each insert its own parameter set.
                        Dim sorgukomut1 As SqlCommand = New SqlCommand(sg_fat_kalem, baglanti)
                        Dim str As String
                        ' str is declared inside the loop with no initializer, so in VB it keeps
                        ' its value from the previous pass. A discount row therefore stores the ID
                        ' of the item row written before it. A discount row written first gets a
                        ' GUID of its own.
                        If DataGridKalemler.Item("Tur", k).Value <> "Indirim" Then
                            ' For example, rows item, discount, item get the IDs G1, G1, G2, where
                            ' G1 and G2 are fresh GUIDs.
                            str = Guid.NewGuid().ToString
                            sorgukomut1.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = str
                        Else
                            If str Is Nothing Then str = Guid.NewGuid().ToString
                            sorgukomut1.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = str
                        End If

                        ' Invoice type, IslemNo, number and date repeat the header's values, which
                        ' ties each line to its header.
                        sorgukomut1.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "06"
                        sorgukomut1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        sorgukomut1.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                        sorgukomut1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                        sorgukomut1.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", k).Value
                        ' With late binding, = Nothing is true both for an empty cell and for an
                        ' empty string, so either one stores the default; the same test guards the
                        ' optional columns below.
                        If DataGridKalemler.Item("Barkod_Kodu", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", k).Value
                        End If
                        If DataGridKalemler.Item("Stok_Kodu", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", k).Value
                        End If
                        If DataGridKalemler.Item("Stok_Adi", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", k).Value
                        End If
                        If DataGridKalemler.Item("Miktar", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                        Else
                            ' Miktar goes into a Real parameter, so the value is converted to
                            ' single precision when the command runs.
                            sorgukomut1.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", k).Value
                        End If
                        If DataGridKalemler.Item("Birim", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", k).Value
                        End If

                        If DataGridKalemler.Item("Birim_Fiyat", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                        Else
                            ' After CellEndEdit this cell holds the four-decimal FormatNumber
                            ' text, which is converted to Money when the command runs.
                            sorgukomut1.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", k).Value
                        End If
                        If DataGridKalemler.Item("Kdv_D_H", k).Value = Nothing Then
                            ' Missing tax-inclusion, currency, discount and tax-rate values are
                            ' stored as 0 in their VarChar columns.
                            sorgukomut1.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", k).Value
                        End If
                        If DataGridKalemler.Item("Dovizli_Birim_Fiyat", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", k).Value
                        End If

                        If DataGridKalemler.Item("Doviz_Turu", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", k).Value
                        End If
                        ' Indirim is stored as the grid holds it, in a VarChar column; for a
                        ' discount row it is the only amount the row carries, since CellEndEdit
                        ' zeroes the others.
                        If DataGridKalemler.Item("Indirim", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", k).Value
                        End If
                        ' Kdv, Tutar and Kdv_Tutari are passed without the empty-cell default used
                        ' for the other columns; CellEndEdit is where empty values in these cells
                        ' become 0.
                        sorgukomut1.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", k).Value
                        If DataGridKalemler.Item("Vergi_Kodu", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", k).Value
                        End If

                        If DataGridKalemler.Item("Vergi_Orani", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", k).Value
                        End If
                        If DataGridKalemler.Item("ReasonCode", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", k).Value
                        End If
                        sorgukomut1.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", k).Value
                        If DataGridKalemler.Item("Doviz_Tutari", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", k).Value
                        End If
                        sorgukomut1.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", k).Value
                        If DataGridKalemler.Item("Vergi_Tutari", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", k).Value
                        End If
                        If DataGridKalemler.Item("Siparis_Fis_No", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                        Else
                            sorgukomut1.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", k).Value
                        End If
                        If DataGridKalemler.Item("Siparis_Tarihi", k).Value = Nothing Then
                            ' A row with no order date takes the invoice date.
                            sorgukomut1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                        Else
                            sorgukomut1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", k).Value
                        End If
                        ' The grid columns Puan and Puan_Degeri feed the Puan_Miktar and
                        ' Puan_Deger columns.
                        If DataGridKalemler.Item("Puan", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", k).Value
                        End If
                        If DataGridKalemler.Item("Puan_Degeri", k).Value = Nothing Then
                            sorgukomut1.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                        Else
                            sorgukomut1.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", k).Value
                        End If
                        ' Company, customer code and customer name come from the same controls as
                        ' the header, so each line row matches its header on them.
                        sorgukomut1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        ' Stock type, discount amount and VAT-inclusive amount are always stored
                        ' as blank or 0 here, whatever the grid holds.
                        sorgukomut1.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                        sorgukomut1.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                        sorgukomut1.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                        sorgukomut1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                        sorgukomut1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                        ' F = 0 makes the line live, like the header; on a later save of the same
                        ' IslemNo the void batch sets these TBL_SDFATURA rows to '1'.
                        sorgukomut1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0




                        ' CommandType.Text is the default for SqlCommand; this line only states
                        ' it.
                        sorgukomut1.CommandType = CommandType.Text
                        sorgukomut1.Transaction = tran
                        sorgukomut1.ExecuteNonQuery()

                    End If
                Next
                    ' The commit comes after the last line insert, so the void, header, return
                    ' references and lines are kept together or not at all.
                    tran.Commit()
                Catch
                    ' A completed transaction reports Connection as Nothing, so Rollback is called
                    ' only while tran is still live. Throw passes the original error on, so the
                    ' postings, the button disable and Close below do not run.
                    If tran.Connection IsNot Nothing Then tran.Rollback()
                    Throw
                End Try

                Dim ekstok As Boolean
                ' True is passed with the FatKalemleriDahil query. Stock posting runs only when
                ' this company setting reads True.
                booldeger_al("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu='" + FrmGiris.txtsubekodu.Text.Replace("'", "''") + "'", "FatKalemleriDahil", True, ekstok)

                If ekstok = True Then

                    ' Stock posting runs after the commit and outside tran, so the invoice rows
                    ' are already saved whatever happens in it.
                    STOK_HAREKETLERINE_ISLE()
                End If
                ' Account and cash postings run on every save, after the header and lines have
                ' been written.
                FATURAYI_CARIYE_ISLE()
                ' Cash posting runs last, after the customer-account posting.
                Fisi_Kasaya_Isle()
                ' The button is disabled before the form closes, so the same handler cannot save a
                ' second time.
                SfBtnKaydet.Enabled = False
                ' The Yes/No prompt belongs to SfBtnKapat's Click handler, not to closing itself,
                ' so this Close shows no prompt.
                Me.Close()
                ' These counters are reset after Close. The rest of the handler still runs once
                ' Close returns.
                pcount = 0
                psay = 0
                cons = 0
            End If
        End If
    End Sub


End Class
