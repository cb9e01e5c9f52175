' Saves a sales invoice to SQL Server from the values on this form: header fields come from the
' form's controls, line values come from the DataGridKalemler grid, and each value is sent as a
' command parameter on the shared connection baglanti. The login form FrmGiris supplies the branch
' code and user name, which limit every read and write. dbldeger_al, strdeger_al and booldeger_al
' each fill one variable from one column of a query, with a fallback value. IrsaliyeleriKaydet
' joins the open transaction. STOK_HAREKETLERINE_ISLE, FATURAYI_CARIYE_ISLE and Fisi_Kasaya_Isle
' run only after that transaction commits. Because every value is read from the screen at save
' time, the grid and the total boxes must hold their final values before Kaydet is called.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math
Imports Tulpep.NotificationWindow
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports System.Web.Script.Serialization

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the invoice on screen. It returns False on any failed check or refused prompt. It
    ''' returns True only after the header, lines and postings are written, and then it disables the
    ''' save buttons. The order is fixed: input checks and prompts, the lock check, voiding the
    ''' earlier copy, the credit check, the header, the lines, then stock, customer and cash postings.
    ''' </summary>
    Function Kaydet() As Boolean
        ' Only the customer code and the invoice number are required before the confirmation
        ' prompt. If either box is empty, the save stops before anything is read from the
        ' database.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
            Return False
        ElseIf Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
            Return False
        End If

        ' Any answer other than Yes returns False before the database is touched. MsgBoxHelp only
        ' adds a Help button to the box.
        Dim onay As Integer = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If onay <> vbYes Then Return False

        ' If either the e-invoice or the e-archive module is on, a scenario must be chosen and the
        ' e-document limit check below is skipped. If both modules are off, only the limit check
        ' runs and the scenario may stay empty.
        If efaturamodulaktif Or earsivmodulaktif Then
            If CBoxSenaryo.Text = "" Then
                MsgBox("Lütfen Senaryo Seciniz", , "Senaryo Seçimi Zorunlu")
                CBoxSenaryo.Focus()
                Return False
            End If
        Else
            Dim dblLimit As Double, dblGenelToplam As Double
            ' Ebelge_Limit is read with -1 as the fallback, so a branch with no settings row gets
            ' -1. The message that follows is only a notice, and the save continues. Quotes in the
            ' branch code are doubled so that the literal stays valid SQL.
            dbldeger_al("SELECT Ebelge_Limit FROM TBLSRKT WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Ebelge_Limit", "-1", dblLimit)
            If dblLimit = -1 Then MsgBox("Ebelge Limit Tanımı Bulunamadı", MsgBoxStyle.Critical, "Cyletix Yazılım")
            ' The two formatted strings cover the whole calendar day of the invoice date, from
            ' midnight to 23:59:59. The routine returns its figure for that day in dblGenelToplam.
            EarsivLimitiKontrol_Et(txtcarikod.Text, Format(DtFaturaTarihi.Value, "yyyy-MM-dd 00:00:00.000"), Format(DtFaturaTarihi.Value, "yyyy-MM-dd 23:59:59.000"), 0, dblGenelToplam)
            ' The text of TxtNetTutar is converted to a number by late binding, using the current
            ' culture. Example: net 1,500 + 8,600 already invoiced today = 10,100 >= limit 10,000,
            ' so the user is asked whether to go on. If no limit row was found, the limit stays
            ' -1 and there is no prompt.
            If dblLimit <> -1 And TxtNetTutar.Text + dblGenelToplam >= dblLimit Then
                ' The message shows only the earlier total for the day, not the sum that crossed
                ' the limit. Yes continues the save, and any other answer returns False.
                uyari = MsgBox("Uyarı : " & vbCr & "" & FormatNumber((dblGenelToplam), 2) & vbCr & "Ebelge Limiti Aşılmaktadır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "© Cyletix Yazılım")
                If uyari = vbYes Then
                Else
                    Return False
                End If
            End If
        End If

        ' bosBirimOnaylandi remembers a Yes to the empty-unit prompt across iterations, so that
        ' prompt appears at most once per save.
        Dim bosBirimOnaylandi As Boolean = False
        ' The bound Rows.Count - 2 leaves out the last grid row. The quantity and price scans
        ' below use the same bound, while the insert loop further down walks every row and filters
        ' rows instead.
        For i = 0 To DataGridKalemler.Rows.Count - 2
            ' The exemption checks apply only to rows whose stock code, stock name and type are
            ' all filled. Rows that fail this test still reach the empty-unit check at the end of
            ' the loop body.
            If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And DataGridKalemler.Item("Stok_Adi", i).Value <> "" And DataGridKalemler.Item("Tur", i).Value <> "" Then
                ' A row with a Vergi_Kodu but a zero rate and a zero amount needs an exemption
                ' code in TextBox25. For type SATIS only the literal "151" passes. For ISTISNA any
                ' non-empty code passes. Other invoice types are not checked here.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value <> "" And DataGridKalemler.Item("Vergi_Orani", i).Value = 0 And DataGridKalemler.Item("Vergi_Tutari", i).Value = 0 Then
                    If ComboBox6.Text = "SATIS" Then
                        If TextBox25.Text <> "151" Then
                            MsgBox("Geçerli Bir Otv Muafiyet Kod Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            TextBox25.Focus()
                            Return False
                        End If
                    Else
                        If ComboBox6.Text = "ISTISNA" And TextBox25.Text.Length = 0 Then
                            MsgBox("Otv Muafiyet Kod Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            TextBox25.Focus()
                            Return False
                        End If
                    End If
                End If
                ' A row with zero Kdv needs a code in TextBox8. SATIS accepts only the literal
                ' "351", ISTISNA accepts any non-empty code, and OZELMATRAH needs txtomkodu
                ' instead. Example: a SATIS invoice with a zero-Kdv row and "350" in TextBox8 is
                ' refused, and focus moves to TextBox8.
                If DataGridKalemler.Item("Kdv", i).Value = 0 Then
                    If ComboBox6.Text = "SATIS" Then

                        If TextBox8.Text <> "351" Then
                            MsgBox("Geçerli Bir Kdv Muafiyet Kod Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            TextBox8.Focus()
                            Return False
                        End If
                    Else
                        If ComboBox6.Text = "ISTISNA" And TextBox8.Text.Length = 0 Then
                            MsgBox("Kdv Muafiyet Kod Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            TextBox8.Focus()
                            Return False
                        End If
                        If ComboBox6.Text = "OZELMATRAH" And txtomkodu.Text.Length = 0 Then
                            MsgBox("Ozel Matrah Muafiyet Kod Bilgisi Seçilmelidir.", , "Istısna Zorunlulugu")
                            TabOzelMatrah.Select()
                            txtomkodu.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' Discount rows are exempt from the unit, quantity and price prompts. Answering Yes
            ' covers the empty units of later rows too; their exemption checks above still run.
            If Not bosBirimOnaylandi And DataGridKalemler.Item("Birim", i).Value = "" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    bosBirimOnaylandi = True
                Else
                    Return False
                End If
            End If
        Next

        ' Only the first non-discount row whose Miktar equals "0" raises a prompt. Yes leaves the
        ' scan through Exit For, so later zero-quantity rows pass without a question. No returns
        ' False.
        For i = 0 To DataGridKalemler.Rows.Count - 2
            If DataGridKalemler.Item("Miktar", i).Value = "0" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Return False
                End If
            End If
        Next
        ' Zero Birim_Fiyat uses the same single-prompt pattern, except that the cell is compared
        ' with the number 0 rather than the text "0".
        For i = 0 To DataGridKalemler.Rows.Count - 2
            If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0 And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Return False
                End If
            End If
        Next
        ' This batch voids any earlier saved copy of the same IslemNo for this branch, so
        ' re-saving an invoice replaces it. Rows are never deleted. They are flagged F='1', and
        ' every reader below counts only F=0. This batch, the waybill links, the header and the
        ' lines share one transaction. The postings after them are separate commands.
        Dim strkomut = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_SDFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_FATIRSHAR    SET F='1' WHERE Fat_IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_FATSIPHAR    SET F='1' WHERE Fat_IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBL_FATTEKHAR    SET F='1' WHERE Fat_IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLSERILOTHARK    SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu  UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr & "end  COMMIT TRAN"

        ' Only the command is built here. Binding IslemNo, branch code and user as parameters
        ' limits every UPDATE in the batch to this invoice in this branch, and stamps the current
        ' user on the rows it voids.
        Dim sqlkomut2 As New SqlClient.SqlCommand(strkomut, baglanti)
        sqlkomut2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sqlkomut2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        sqlkomut2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text

        ' The voiding above runs after the lock check below and before the limit check, and a
        ' limit refusal rolls it back.
        Dim strLocation As String
        Dim dblcariborc As Double, dblcarihesaplimiti As Double
        ' Kilit is read with an empty fallback, so a missing customer row and an empty lock value
        ' look the same. Only the exact text "Etkin" blocks the save; any other non-empty value
        ' lets it continue.
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' ", "Kilit", "", strLocation)

        If strLocation <> "" Then
            If strLocation = "Etkin" Then
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.Information, "© Cyletix Yazılım")

                ' Clearing the customer fields forces a new customer choice. Until one is made,
                ' the next Kaydet call stops at the empty-code check at the top.
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Return False
            Else
            End If

        Else
            ' An empty or unreadable lock value only shows this warning. The save is not stopped
            ' and goes on into the transaction.
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.Information, "© Cyletix Yazılım")
        End If
        ' BeginTransaction needs baglanti to be open already. Until Commit, every command on this
        ' connection must carry tran, which is why the balance and limit reads below are passed
        ' it.
        Dim tran As SqlClient.SqlTransaction = baglanti.BeginTransaction()
        ' Any exception inside this Try rolls back the voiding batch, the waybill links, the
        ' header, all lines and any price updates together.
        Try
        sqlkomut2.Transaction = tran
        ' The batch's own BEGIN TRAN and COMMIT TRAN nest inside tran. The inner COMMIT therefore
        ' does not make the voiding permanent, and a later Rollback of tran still undoes it. SET
        ' XACT_ABORT ON makes a runtime error in the batch abort the whole transaction.
        sqlkomut2.ExecuteNonQuery()

        ' The balance is read after the voiding batch and inside tran, so the rows of this
        ' invoice's earlier copy are already flagged and left out. Example: a customer balance of
        ' 4,000, of which 1,500 came from the earlier copy, reads as 2,500. Re-saving the same
        ' 1,500 invoice then totals 4,000, not 5,500.
        dbldeger_al("SELECT Sum(Borc_Bakiye)-Sum(Alacak_Bakiye) as Kalan_Bakiye FROM TBLCARIHAR WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "' AND F='0'", "Kalan_Bakiye", "0", dblcariborc, tran)

        ' Hesap_Limiti falls back to 0 when the customer row is missing, and a limit of 0 skips
        ' the credit check.
        dbldeger_al("SELECT Hesap_Limiti FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' ", "Hesap_Limiti", "0", dblcarihesaplimiti, tran)

        ' The credit check runs whenever the limit is non-zero, also for a customer with no active
        ' movements, whose invoice alone may exceed the limit. A zero limit means no check at all.
        ' Example: balance 4,000 + net 1,500 = 5,500 > limit 5,000, so the save is refused. Unlike
        ' the e-document limit, this is a hard stop.
        If dblcarihesaplimiti <> 0 Then
            Dim toplamtutar As Double
            ' Only a strictly greater total is refused. Example: a balance of 2,500 plus a net of
            ' 1,500 gives 4,000, which equals a 4,000 limit and passes. The e-document check
            ' above, by contrast, prompts already at equality.
            toplamtutar = dblcariborc + TxtNetTutar.Text

            If toplamtutar > dblcarihesaplimiti Then
                MsgBox("Uyarı : " & vbCr & "Bu Fatura ile Birlikte Hesap Limiti Aşılmaktadır.Bu Satış Yapılamaz" & vbCr & "Dizin : " & vbCr & "" & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.Information, "© Cyletix Yazılım")
                ' After this Rollback the earlier copy keeps F=0 and stays the active invoice. A
                ' Return inside the Try does not enter the Catch, so no second rollback is
                ' attempted.
                tran.Rollback()
                Return False
            End If
        End If
        Dim bs As New BindingSource(), ds As New DataSet()
        Dim dblbirimfiyathesapla As Double = 0
        ' This call runs before Dokuman is built from Yazilitutar. Dokuman is stored in the
        ' Yaziyla_Tutar column of the header.
        SayıyıYazıyaCevir(TxtNetTutar.Text, Yazilitutar)

        Dim Dokuman As String = "YALNIZ : " & Yazilitutar

        ' The waybill links are written inside tran and before the header, so a failure in the
        ' header or in any line also undoes them.
        Call IrsaliyeleriKaydet(tran)

        ' All header values go in as parameters. F=0 marks the new header as the active copy,
        ' which the voiding batch looks for the next time the same IslemNo is saved.
        Dim sorgu3 As String = "INSERT INTO [TBL_SGFATURA]    ([Fatura_Turu]   ,[Fatura_No]   ,[IslemNo]   ,[Siparis_No]   ,[Siparis_IslemNo]   ,[ServisFis_No]  ,[ServisFis_IslemNo]  ,[Teklif_No]  ,[Teklif_IslemNo]  ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Siparis_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]  ,[Etiket]  ,[Gonderim_Tipi]" &
                        "            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]            ,[Internet_Satis]            ,[Website]            ,[Odeme_Yontemi]            ,[Odeme_Yontemi_Aciklama]            ,[Odeme_Tarihi]            ,[Tasima_Tarihi]            ,[Tasiyici_Unvan]            ,[Tasiyici_VKN_TCKN]            ,[OzelMatrah]            ,[Oran]            ,[OMVergiTutari]            ,[OMKodu]        ,[Depo_Kodu]          ,[Depo_Adi]   ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi],[IrsaliyeYerineGecer],[Odeme_Sekli_Kodu]  ,[Odeme_Kanal_Kodu]  ,[Son_Odeme_Tarihi]  ,[Iban]  ,[Para_Birimi]  ,[Banka_Adi]  ,[Sube_Adi]  ,[Harcama_Birim_Cari_Kodu]  ,[Harcama_Birim_Cari_Adi])  VALUES      (@Fatura_Turu    ,@Fatura_No    ,@IslemNo   ,@Siparis_No   ,@Siparis_IslemNo   ,@ServisFis_No  ,@ServisFis_IslemNo  ,@Teklif_No  ,@Teklif_IslemNo ,@Tarih  ,@Irsaliye_Tarihi  ,@Siparis_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi  ,@Etiket  ,@Gonderim_Tipi" &
                        "            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar            ,@Internet_Satis            ,@Website            ,@Odeme_Yontemi            ,@Odeme_Yontemi_Aciklama            ,@Odeme_Tarihi            ,@Tasima_Tarihi            ,@Tasiyici_Unvan            ,@Tasiyici_VKN_TCKN            ,@OzelMatrah            ,@Oran            ,@OMVergiTutari            ,@OMKodu            ,@Depo_Kodu             ,@Depo_Adi   ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi ,@IrsaliyeYerineGecer   ,@Odeme_Sekli_Kodu   ,@Odeme_Kanal_Kodu   ,@Son_Odeme_Tarihi   ,@Iban   ,@Para_Birimi   ,@Banka_Adi   ,@Sube_Adi   ,@Harcama_Birim_Cari_Kodu   ,@Harcama_Birim_Cari_Adi)  "
        Dim sqlkomut3 As New SqlClient.SqlCommand(sorgu3, baglanti)
        sqlkomut3.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "02"
        sqlkomut3.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        sqlkomut3.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sqlkomut3.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 800).Value = TxtSiparisNo.Text
        sqlkomut3.Parameters.Add("@Siparis_IslemNo", SqlDbType.VarChar, 800).Value = txtsiparisislemno.Text
        sqlkomut3.Parameters.Add("@ServisFis_No", SqlDbType.VarChar, 50).Value = TxtServisFisNo.Text
        sqlkomut3.Parameters.Add("@ServisFis_IslemNo", SqlDbType.VarChar, 50).Value = txtservisfisislemno.Text
        sqlkomut3.Parameters.Add("@Teklif_No", SqlDbType.VarChar, 50).Value = txtteklifno.Text
        sqlkomut3.Parameters.Add("@Teklif_IslemNo", SqlDbType.VarChar, 50).Value = txtteklifislemno.Text
        sqlkomut3.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        sqlkomut3.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliye.Value
        sqlkomut3.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtSiparisTarihi.Value
        sqlkomut3.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TxtDuzSaati.Text
        sqlkomut3.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        sqlkomut3.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        sqlkomut3.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        sqlkomut3.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
        sqlkomut3.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
        sqlkomut3.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
        ' The totals are passed as text to Money parameters and converted when the command runs. A
        ' text that does not convert makes ExecuteNonQuery throw, and the Catch then rolls
        ' everything back.
        sqlkomut3.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
        sqlkomut3.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
        sqlkomut3.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
        sqlkomut3.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
        sqlkomut3.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
        sqlkomut3.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
        sqlkomut3.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
        sqlkomut3.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
        sqlkomut3.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
        ' In Visual Basic an empty string equals Nothing. An empty salesperson box therefore
        ' stores two empty strings instead of using SelectedValue.
        If CboxPlasiyer.Text = Nothing Then
            sqlkomut3.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            sqlkomut3.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            sqlkomut3.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            sqlkomut3.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        sqlkomut3.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        sqlkomut3.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sqlkomut3.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sqlkomut3.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
        sqlkomut3.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
        ' The answer and envelope dates are written as the fixed date 1900-01-01 at save time, and
        ' the answer and status description texts start empty.
        sqlkomut3.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sqlkomut3.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = durumkodu
        sqlkomut3.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sqlkomut3.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sqlkomut3.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
        sqlkomut3.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sqlkomut3.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
        ' "KAMU FATURASI" maps to "KAMU", and any other scenario text is stored with its spaces
        ' removed; for example, "TEMEL FATURA" becomes "TEMELFATURA". An empty choice, allowed
        ' when no e-document module is on, stores an empty string.
        Select Case CBoxSenaryo.Text
            Case "KAMU FATURASI"
                sqlkomut3.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = "KAMU"
            Case Else
                sqlkomut3.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
        End Select
        If txtETTN.TextLength = 0 Then
            sqlkomut3.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
        Else
            sqlkomut3.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
        End If
        sqlkomut3.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
        sqlkomut3.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = ComboEtiket.Text
        sqlkomut3.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = CBoxGonderimTipi.Text
        sqlkomut3.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
        sqlkomut3.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
        sqlkomut3.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        sqlkomut3.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        sqlkomut3.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = TxtNot1.Text
        sqlkomut3.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = TxtNot2.Text
        sqlkomut3.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = TxtNot3.Text
        sqlkomut3.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = TxtNot4.Text
        sqlkomut3.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = Dokuman
        sqlkomut3.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = CheckBox2.Checked
        sqlkomut3.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = TextBox53.Text
        sqlkomut3.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ComboBox4.Text
        sqlkomut3.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = TextBox5.Text
        sqlkomut3.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = DtOdemeTarihi.Value
        sqlkomut3.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
        sqlkomut3.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = TextBox54.Text
        sqlkomut3.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TextBox55.Text
        sqlkomut3.Parameters.Add("@OzelMatrah", SqlDbType.Money).Value = txtozelmatrah.Text
        sqlkomut3.Parameters.Add("@Oran", SqlDbType.Real).Value = txtyuzde.Text
        sqlkomut3.Parameters.Add("@OMVergiTutari", SqlDbType.Money).Value = txtvergitutari.Text
        sqlkomut3.Parameters.Add("@OMKodu", SqlDbType.VarChar, 50).Value = txtomkodu.Text
        sqlkomut3.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
        sqlkomut3.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
        sqlkomut3.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        sqlkomut3.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        sqlkomut3.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        sqlkomut3.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        sqlkomut3.Parameters.Add("@IrsaliyeYerineGecer", SqlDbType.Bit).Value = Checkirsaliyeyerinegecer.Checked
        ' An empty payment-method box stores -1 in the integer column; otherwise the combo's
        ' SelectedValue is used. The payment-channel code falls back to an empty string in the
        ' same way.
        If CBoxOdemeSekliKanali.Text = Nothing Then
            sqlkomut3.Parameters.Add("@Odeme_Sekli_Kodu", SqlDbType.Int).Value = -1
        Else
            sqlkomut3.Parameters.Add("@Odeme_Sekli_Kodu", SqlDbType.Int).Value = CBoxOdemeSekliKanali.SelectedValue
        End If
        If CBoxOdemeKanalKodu.Text = Nothing Then
            sqlkomut3.Parameters.Add("@Odeme_Kanal_Kodu", SqlDbType.VarChar, 10).Value = ""
        Else
            sqlkomut3.Parameters.Add("@Odeme_Kanal_Kodu", SqlDbType.VarChar, 10).Value = CBoxOdemeKanalKodu.SelectedValue
        End If
        sqlkomut3.Parameters.Add("@Son_Odeme_Tarihi", SqlDbType.DateTime).Value = DtSonOdemeTarihi.Value
        sqlkomut3.Parameters.Add("@Iban", SqlDbType.VarChar, 50).Value = txtIban.Text
        sqlkomut3.Parameters.Add("@Para_Birimi", SqlDbType.VarChar, 50).Value = txtParaBirimi.Text
        sqlkomut3.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = txtBankaAdi.Text
        sqlkomut3.Parameters.Add("@Sube_Adi", SqlDbType.VarChar, 50).Value = txtSubeAdi.Text
        sqlkomut3.Parameters.Add("@Harcama_Birim_Cari_Kodu", SqlDbType.VarChar, 50).Value = txtharcamabirimicarikod.Text
        sqlkomut3.Parameters.Add("@Harcama_Birim_Cari_Adi", SqlDbType.VarChar, 250).Value = txtharcamabirimicariad.Text

        sqlkomut3.CommandType = CommandType.Text
        sqlkomut3.Transaction = tran
        ' Each line row written below repeats Fatura_Turu "02", Fatura_No, IslemNo, Tarih and the
        ' branch code from this header.
        sqlkomut3.ExecuteNonQuery()

        ' id is declared outside the loop so that a discount row can reuse the GUID of the item
        ' row written before it. It starts as Nothing.
        Dim id As String
        ' Unlike the checks above, this loop covers every grid row. An empty row has Nothing
        ' cells, which Visual Basic compares equal to an empty string, so it fails the filter and
        ' is not written.
        For i = 0 To DataGridKalemler.RowCount - 1

            ' And binds tighter than Or. A row is written when it has both a stock code and a
            ' stock name, or when it has neither and its type is "Indirim". Example: a row with a
            ' code but no name is skipped silently.
            If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And DataGridKalemler.Item("Stok_Adi", i).Value <> "" Or (DataGridKalemler.Item("Stok_Kodu", i).Value = "" And DataGridKalemler.Item("Stok_Adi", i).Value = "" And DataGridKalemler.Item("Tur", i).Value = "Indirim") Then
                Dim sorgu4 As String = "INSERT INTO [TBL_SDFATURA]  ([Fatura_Turu]    ,[Fatura_No]    ,[IslemNo]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]          ,[Aciklama]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID])  VALUES     (@Fatura_Turu   ,@Fatura_No   ,@IslemNo ,@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi      ,@Aciklama     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari        ,@Siparis_Fis_No       ,@Siparis_Tarihi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"
                Dim sqlkomut4 As New SqlClient.SqlCommand(sorgu4, baglanti)
                ' Each item row gets a new GUID. A discount row reuses the id of the nearest item
                ' row above it, which ties the discount to that line. A discount row that comes
                ' before any item row gets a new GUID of its own.
                If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Or id Is Nothing Then
                    id = Guid.NewGuid.ToString()
                    sqlkomut4.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = id
                Else
                    sqlkomut4.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = id
                End If
                sqlkomut4.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "02"
                sqlkomut4.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                sqlkomut4.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                sqlkomut4.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                sqlkomut4.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", i).Value
                ' Each cell that compares equal to Nothing gets a default: an empty string for
                ' text columns and 0 for numbers. Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani are
                ' VarChar parameters but default to the number 0, which is sent as the text "0".
                If DataGridKalemler.Item("Barkod_Kodu", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Adi", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                End If
                If DataGridKalemler.Item("Aciklama", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Aciklama", i).Value
                End If
                ' Miktar and the price columns go to Real and Money parameters. A cell holding
                ' text is converted when the command runs, and a failed conversion throws into the
                ' Catch.
                If DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", i).Value
                End If
                If DataGridKalemler.Item("Birim", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value
                End If
                If DataGridKalemler.Item("Birim_Fiyat", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                End If
                If DataGridKalemler.Item("Kdv_D_H", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", i).Value
                End If
                If DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value
                End If
                If DataGridKalemler.Item("Doviz_Turu", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", i).Value
                End If
                If DataGridKalemler.Item("Indirim", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", i).Value
                End If
                If DataGridKalemler.Item("Kdv", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Kdv", SqlDbType.Int).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Orani", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", i).Value
                End If
                If DataGridKalemler.Item("ReasonCode", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", i).Value
                End If
                If DataGridKalemler.Item("Tutar", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", i).Value
                End If

                If DataGridKalemler.Item("Doviz_Tutari", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Kdv_Tutari", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Tutari", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Fis_No", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlkomut4.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", i).Value
                End If
                ' A line without its own order date takes the invoice date. In both cases the
                ' value is first formatted as yyyy-MM-dd, so only the date part is stored.
                If DataGridKalemler.Item("Siparis_Tarihi", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Format(DtFaturaTarihi.Value, "yyyy-MM-dd")
                Else
                    sqlkomut4.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Format(DataGridKalemler.Item("Siparis_Tarihi", i).Value, "yyyy-MM-dd")
                End If
                ' The grid column Puan feeds Puan_Miktar, and Puan_Degeri feeds Puan_Deger.
                If DataGridKalemler.Item("Puan", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", i).Value
                End If
                If DataGridKalemler.Item("Puan_Degeri", i).Value = Nothing Then
                    sqlkomut4.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                Else
                    sqlkomut4.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", i).Value
                End If

                sqlkomut4.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are always written as an empty string
                ' or 0, whatever the grid holds.
                sqlkomut4.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                sqlkomut4.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                sqlkomut4.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                sqlkomut4.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                sqlkomut4.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                sqlkomut4.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0


                sqlkomut4.CommandType = CommandType.Text
                sqlkomut4.Transaction = tran
                sqlkomut4.ExecuteNonQuery()



                'SATIS FIYATI GUNCELLE
                If CheckSatisFiyatGuncelle.Checked = True Then
                    Dim sorgu29 = "UPDATE [TBLSTOK] SET [Satis_Fiyati1] =@SatisFiyati1 WHERE Stok_Kodu=@StokKodu and Fiyat_Birimi=@FiyatBirimi AND Sirket_Kodu=@SirketKodu"
                    Dim sqlkomut29 As New SqlClient.SqlCommand(sorgu29, baglanti)

                    sqlkomut29.Parameters.Add("@SatisFiyati1", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                    sqlkomut29.Parameters.Add("@StokKodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value & ""
                    sqlkomut29.Parameters.Add("@FiyatBirimi", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value & ""
                    sqlkomut29.Parameters.Add("@SirketKodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    sqlkomut29.CommandType = CommandType.Text
                    sqlkomut29.Transaction = tran
                    sqlkomut29.ExecuteNonQuery()
                End If

            End If

        Next
            ' Commit makes the voiding, the waybill links, the header, the lines and the price
            ' updates permanent together.
            tran.Commit()
        Catch
            ' A transaction that is already committed or rolled back has no Connection, so
            ' Rollback is skipped in that case. Throw passes the original exception to the caller
            ' unchanged.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try

        Dim FatKalemleriDahil As Boolean
        ' FatKalemleriDahil falls back to True, so a branch with no settings row still gets stock
        ' movements.
        booldeger_al("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "FatKalemleriDahil", True, FatKalemleriDahil)
        If FatKalemleriDahil = True Then
            Call STOK_HAREKETLERINE_ISLE()
        End If
        ' The customer and cash postings run on every successful save, whatever FatKalemleriDahil
        ' holds. All three posting calls run after Commit and outside tran. If one of them throws,
        ' the header and lines stay saved and the exception leaves Kaydet. A later save of the
        ' same IslemNo flags the TBLSTHARK, TBLCARIHAR and TBLKASAISL rows again before new ones
        ' are made.
        Call FATURAYI_CARIYE_ISLE()
        Call Fisi_Kasaya_Isle()

        ' Both save buttons are disabled only after all postings return. A True result therefore
        ' always leaves them off, while a False return or an exception leaves them as they were.
        SfBtnKaydet.Enabled = False
        SfBtnKaydetYeni.Enabled = False
        Return True
    End Function


End Class
