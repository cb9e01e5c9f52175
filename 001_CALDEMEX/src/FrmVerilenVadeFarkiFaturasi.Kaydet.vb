' Saves a vade farkı invoice, stored with Fatura_Turu "07", from this form into the database.
' Input checks run first. When neither e-document module flag is on, the company's e-document
' limit is checked; when either is on, a scenario is required instead. After the account lock
' check, one SqlTransaction marks earlier active rows with the same IslemNo as void (F=1), inserts
' a new TBL_SGFATURA header and one TBL_SDFATURA row per grid line, and commits.
' FATURAYI_CARIYE_ISLE then runs and the form closes, with shared state coming from baglanti,
' FrmGiris's company and user boxes, and form-level fields such as uyari and Yazilitutar.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the input, checks the account lock, voids earlier records with the same IslemNo,
    ''' writes the header and lines, then posts to the ledger, in that order. Every command uses the
    ''' shared connection baglanti, which must already be open.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' soru receives the MsgBox result and is compared only with vbNo, so any other answer lets
        ' the save continue.
        Dim soru As Integer
        Dim kilit As String
        Dim sorgu1 As SqlCommand
        ' Len returns 0 for both an empty and a Nothing string, so either one stops here, before
        ' any database call.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
            Exit Sub
        End If
        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
            Exit Sub
        End If
        soru = MsgBox("Uyarı : " + vbCr + "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
        If soru = vbNo Then Exit Sub
        Dim lblnum As Double
        Dim eArsivLimit As Double
        ' The e-document limit check and the scenario check never both run. With a module flag on,
        ' only the scenario is required. With both flags off, no scenario is required, and
        ' CBoxSenaryo may be saved as an empty string.
        If efaturamodulaktif = True Or earsivmodulaktif = True Then
            If CBoxSenaryo.Text = "" Then
                MsgBox("Lütfen Senaryo Seciniz", MsgBoxStyle.OkOnly, "Senaryo Seçimi Zorunlu")
                CBoxSenaryo.Focus()
                Exit Sub
            End If
        Else
            ' ExecuteScalar returns the first row's Ebelge_Limit. Both "no row" and "NULL" map to
            ' the -1 sentinel, so a limit actually stored as -1 behaves the same as a missing one.
            Using limitSorgu As New SqlCommand("SELECT Ebelge_Limit FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
                limitSorgu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                Dim limitSonuc As Object = limitSorgu.ExecuteScalar()
                If limitSonuc Is Nothing OrElse IsDBNull(limitSonuc) Then
                    eArsivLimit = -1
                Else
                    eArsivLimit = CDbl(limitSonuc)
                End If
            End Using
            ' A missing limit only shows a message. The save goes on without the limit check.
            If eArsivLimit = -1 Then
                MsgBox("Ebelge Limiti Tanımı Bulunamadı", MsgBoxStyle.Critical, "Cyletix Yazılım")
            End If
            'EArsiv Kontrolü yapılıyor.
            Call EarsivLimitiKontrol_Et(txtcarikod.Text, Format(Dtfaturatarihi.Value, "yyyy-MM-dd 00:00:00.000"), Format(Dtfaturatarihi.Value, "yyyy-MM-dd 23:59:59.000"), 0, lblnum)
            ' TextBox16 holds this invoice's net total. It is added to lblnum as left by the call
            ' above and compared with the company limit. For example, a net of 1,500 plus 3,600
            ' already recorded that day, against a limit of 5,000, gives 5,100 and asks for
            ' confirmation. With the -1 fallback there is no prompt.
            If eArsivLimit <> -1 And TextBox16.Text + lblnum >= eArsivLimit Then
                ' uyari is not declared in this method and so is shared with the rest of the
                ' class. The message shows lblnum alone, not the sum that was compared with the
                ' limit.
                uyari = MsgBox("Uyarı : " + vbCr + FormatNumber(lblnum, 2) + vbCr + "Ebelge Limiti Aşılmaktadır. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Satıs Faturası", vbCritical + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbNo Then
                    Exit Sub
                End If
            End If
        End If
        ' The void batch has three parts. XACT_ABORT ON makes any runtime error abort the whole
        ' transaction. The count looks only at active (F=0) headers for this IslemNo and company.
        ' Only when at least one exists are rows in five tables set to F=1, with the user and
        ' server time. For example, on a first save the count is 0 and nothing changes. On a
        ' re-save of IslemNo X, the old header and its rows are voided before the new rows are
        ' inserted. TBL_SDFATURA is updated without the F=0 filter and without user columns.
        Dim FaturaKayit As String
        ' The BEGIN TRAN/COMMIT TRAN inside the batch runs under the client transaction started
        ' below. It only raises and lowers the transaction count, so nothing is made permanent
        ' until tran.Commit.
        FaturaKayit = "SET XACT_ABORT ON declare @sayi as int" & vbCr &
"BEGIN TRAN " & vbCr &
"set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr &
"if @sayi>0 begin" & vbCr &
" UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
" UPDATE TBL_SGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
" UPDATE TBL_SDFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
" UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
" UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr &
"END COMMIT TRAN "
        ' The void command is only built here. It executes after the lock check, so a locked
        ' account exits before anything is voided.
        sorgu1 = New SqlCommand(FaturaKayit, baglanti)
        sorgu1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sorgu1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        sorgu1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' This void runs after the lock check and shares one transaction with the header and
        ' line inserts, so an error further down leaves the earlier records as they were.
        Using kilitSorgu As New SqlCommand("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
            kilitSorgu.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            kilitSorgu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            Dim kilitSonuc As Object = kilitSorgu.ExecuteScalar()
            If kilitSonuc Is Nothing OrElse IsDBNull(kilitSonuc) Then
                kilit = ""
            Else
                kilit = CStr(kilitSonuc)
            End If
        End Using
        ' There are three outcomes. "Etkin" blocks the save, clears the account fields and exits.
        ' A missing or NULL lock value shows a warning and continues. Any other value continues
        ' with no message.
        If kilit <> "" Then
            If kilit = "Etkin" Then
                MsgBox("Uyarı : " + vbCr + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            End If
        Else
            ' Execution continues after this message, so an account without lock data is still
            ' saved.
            MsgBox("Uyarı : " + vbCr + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
        ' While this local transaction is pending on baglanti, every SqlCommand executed on that
        ' connection must have its Transaction set to tran, or ADO.NET throws. Each command below
        ' sets it before executing.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        sorgu1.Transaction = tran
        ' The void runs first inside the transaction, so the count it makes sees only headers from
        ' earlier saves, never the one inserted next.
        sorgu1.ExecuteNonQuery()
        Dim bind As New BindingSource
        Dim tbl As New DataSet
        ' Yazilitutar is read right after this call. It is prefixed with "YALNIZ : " to form the
        ' amount-in-words text saved in Yaziyla_Tutar.
        Call SayıyıYazıyaCevir(TextBox16.Text, Yazilitutar)
        Dim Aciklama As String
        Aciklama = "YALNIZ : " + Yazilitutar
        Dim Faturakayitsgf As String
        ' Column names and @parameters appear in the same order in the two lists. A new column
        ' needs an entry in both lists and a matching Parameters.Add below.
        Faturakayitsgf = "INSERT INTO [TBL_SGFATURA]" & vbCr &
       "    ([Fatura_Turu]" & vbCr &
           "   ,[IslemNo]" & vbCr &
           "   ,[Fatura_No]" & vbCr &
           "   ,[Irsaliye_No]" & vbCr &
           "   ,[Irsaliye_IslemNo]" & vbCr &
           "   ,[Siparis_No]" & vbCr &
           "   ,[Tarih]" & vbCr &
           "   ,[Irsaliye_Tarihi]" & vbCr &
           "   ,[Siparis_Tarihi]" & vbCr &
           "   ,[Zaman]     " & vbCr &
           "  ,[Cari_Kodu]    " & vbCr &
          "   ,[Cari_Adi]   " & vbCr &
          "   ,[Odemeler]  " & vbCr &
          "  ,[Ticari_Islem_G]" & vbCr &
          " ,[Kdv_Muafiyet_Kodu] " & vbCr &
          "  ,[Otv_Muafiyet_Kodu] " & vbCr &
           "   ,[T_Masraf] " & vbCr &
           "    ,[T_Indirim]  " & vbCr &
           "  ,[T_Tutar]  " & vbCr &
           "  ,[T_Ek_Vergiler]  " & vbCr &
            "  ,[T_Kdv] " & vbCr &
            "  ,[T_Tevkifat] " & vbCr &
             " ,[Net_Tutar]  " & vbCr &
             "  ,[Kasa_Kodu]  " & vbCr &
              " ,[Kasa_Adi]  " & vbCr &
          "   ,[Plasiyer_Kodu] " & vbCr &
          " ,[Plasiyer_Adi]  " & vbCr &
          "   ,[Cevap_Durum_Kodu] " & vbCr &
          "  ,[Cevap_Durum_Aciklamasi] " & vbCr &
          "   ,[Cevap_Durum_Aciklamasi_Detay] " & vbCr &
          "   ,[Fatura_Cevabi] " & vbCr &
          "   ,[Fatura_Cevap_Notu] " & vbCr &
          " ,[Fatura_Cevap_Tarihi] " & vbCr &
          " ,[Fatura_Durum_Kodu] " & vbCr &
          " ,[Fatura_Durum_Aciklamasi] " & vbCr &
          " ,[Fatura_Durum_Aciklamasi_Detay] " & vbCr &
          " ,[Zarf_No] " & vbCr &
           ",[Zarf_Tarihi] " & vbCr &
          " ,[Iptal] " & vbCr &
          " ,[Senaryo]   " & vbCr &
          "   ,[UUID]   " & vbCr &
          "   ,[Fatura_Tipi]  " & vbCr &
          "  ,[Etiket] " & vbCr &
          "  ,[Gonderim_Tipi] " & vbCr &
          "           ,[Sevk_Cari_Kodu]  " & vbCr &
          "          ,[Sevk_Cari_Adi]  " & vbCr &
          "          ,[Irsaliye_Turu] " & vbCr &
         "           ,[Odeme_Tipi]  " & vbCr &
         "           ,[Aciklama]  " & vbCr &
          "          ,[Notlar1] " & vbCr &
          "          ,[Notlar2] " & vbCr &
          "          ,[Notlar3] " & vbCr &
          "          ,[Notlar4] " & vbCr &
         "           ,[Yaziyla_Tutar] " & vbCr &
        "            ,[Internet_Satis] " & vbCr &
        "            ,[Website] " & vbCr &
         "           ,[Odeme_Yontemi] " & vbCr &
         "           ,[Odeme_Yontemi_Aciklama] " & vbCr &
        "            ,[Odeme_Tarihi] " & vbCr &
        "            ,[Tasima_Tarihi]  " & vbCr &
        "            ,[Tasiyici_Unvan] " & vbCr &
        "            ,[Tasiyici_VKN_TCKN] " & vbCr &
       "             ,[OzelMatrah] " & vbCr &
        "            ,[Oran] " & vbCr &
        "            ,[OMVergiTutari] " & vbCr &
        "            ,[OMKodu]" & vbCr &
       "    ,[Sirket_Kodu]   " & vbCr &
       "  ,[F]   " & vbCr &
       "  ,[Kullanici]   " & vbCr &
       ",[KayitTarihi],[IrsaliyeYerineGecer])  " & vbCr &
       "VALUES      " & vbCr &
        "  (@Fatura_Turu " & vbCr &
         "   ,@IslemNo " & vbCr &
            ",@Fatura_No " & vbCr &
            ",@Irsaliye_No " & vbCr &
           "   ,@Irsaliye_IslemNo " & vbCr &
            ",@Siparis_No " & vbCr &
            ",@Tarih " & vbCr &
            ",@Irsaliye_Tarihi " & vbCr &
            ",@Siparis_Tarihi    " & vbCr &
          "      ,@Zaman   " & vbCr &
           "   ,@Cari_Kodu    " & vbCr &
           "  ,@Cari_Adi   " & vbCr &
           "    ,@Odemeler  " & vbCr &
           "   ,@Ticari_Islem_G  " & vbCr &
          "   ,@Kdv_Muafiyet_Kodu  " & vbCr &
          "   ,@Otv_Muafiyet_Kodu  " & vbCr &
          "  ,@T_Masraf  " & vbCr &
           "    ,@T_Indirim   " & vbCr &
           "    ,@T_Tutar  " & vbCr &
           "   ,@T_Ek_Vergiler   " & vbCr &
         "   ,@T_Kdv  " & vbCr &
          "  ,@T_Tevkifat  " & vbCr &
          "  ,@Net_Tutar  " & vbCr &
          "  ,@Kasa_Kodu  " & vbCr &
         "   ,@Kasa_Adi  " & vbCr &
         "  ,@Plasiyer_Kodu  " & vbCr &
         "  ,@Plasiyer_Adi    " & vbCr &
         "  ,@Cevap_Durum_Kodu  " & vbCr &
         "  ,@Cevap_Durum_Aciklamasi  " & vbCr &
         "  ,@Cevap_Durum_Aciklamasi_Detay  " & vbCr &
         "  ,@Fatura_Cevabi  " & vbCr &
         "  ,@Fatura_Cevap_Notu  " & vbCr &
        "   ,@Fatura_Cevap_Tarihi  " & vbCr &
         "  ,@Fatura_Durum_Kodu  " & vbCr &
         "  ,@Fatura_Durum_Aciklamasi  " & vbCr &
          " ,@Fatura_Durum_Aciklamasi_Detay  " & vbCr &
         "  ,@Zarf_No  " & vbCr &
        "   ,@Zarf_Tarihi  " & vbCr &
         "  ,@Iptal  " & vbCr &
          " ,@Senaryo    " & vbCr &
            ",@UUID    " & vbCr &
            ",@Fatura_Tipi  " & vbCr &
            ",@Etiket " & vbCr &
            ",@Gonderim_Tipi           " & vbCr &
          "  ,@Sevk_Cari_Kodu           " & vbCr &
           "   ,@Sevk_Cari_Adi           " & vbCr &
         "    ,@Irsaliye_Turu           " & vbCr &
          " ,@Odeme_Tipi           " & vbCr &
          " ,@Aciklama           " & vbCr &
          " ,@Notlar1           " & vbCr &
         "  ,@Notlar2           " & vbCr &
         "  ,@Notlar3           " & vbCr &
         "  ,@Notlar4           " & vbCr &
         "  ,@Yaziyla_Tutar           " & vbCr &
         "  ,@Internet_Satis           " & vbCr &
         "  ,@Website           " & vbCr &
         "  ,@Odeme_Yontemi           " & vbCr &
        "   ,@Odeme_Yontemi_Aciklama           " & vbCr &
        "   ,@Odeme_Tarihi           " & vbCr &
        "   ,@Tasima_Tarihi           " & vbCr &
         "  ,@Tasiyici_Unvan           " & vbCr &
         "  ,@Tasiyici_VKN_TCKN           " & vbCr &
         "  ,@OzelMatrah           " & vbCr &
         "  ,@Oran           " & vbCr &
         "  ,@OMVergiTutari           " & vbCr &
         "  ,@OMKodu" & vbCr &
          "  ,@Sirket_Kodu   " & vbCr &
          ",@F   " & vbCr &
          ",@Kullanici   " & vbCr &
          ",@KayitTarihi,@IrsaliyeYerineGecer)  "
        sorgu1 = New SqlCommand(Faturakayitsgf, baglanti)
        ' The literal "07" is written to the header here and to every line in the loop. Both must
        ' stay equal for the rows to belong to the same invoice kind.
        sorgu1.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "07"
        sorgu1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sorgu1.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        sorgu1.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = TxtIrsaliyeNo.Text
        ' Columns that this invoice kind does not use are filled with empty strings, zeros or the
        ' date 1900-01-01. A DateTime parameter given the string "1900-01-01" is converted when
        ' the command executes.
        sorgu1.Parameters.Add("@Irsaliye_IslemNo", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
        sorgu1.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
        sorgu1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sorgu1.Parameters.Add("@Zaman", SqlDbType.VarChar, 50).Value = TextBox2.Text
        sorgu1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        sorgu1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        sorgu1.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
        sorgu1.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
        sorgu1.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
        sorgu1.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = 0
        sorgu1.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = 0
        ' These Money parameters take the text boxes as strings, and the conversion happens when
        ' the command runs. Text that is not a number fails at ExecuteNonQuery, and the void is
        ' rolled back.
        sorgu1.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = txtutar.Text
        sorgu1.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = 0
        sorgu1.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TextBox13.Text
        sorgu1.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TextBox61.Text
        sorgu1.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TextBox16.Text
        sorgu1.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
        ' Comparing a String with Nothing in VB treats Nothing as an empty string, so an empty
        ' salesperson box also takes this branch and stores two empty strings.
        If CboxPlasiyer.Text = Nothing Then
            sorgu1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            sorgu1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            sorgu1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            sorgu1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        sorgu1.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sorgu1.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sorgu1.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
        sorgu1.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sorgu1.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sorgu1.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sorgu1.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
        sorgu1.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sorgu1.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
        ' All spaces are removed from the scenario text before it is stored. For example, "TEMEL
        ' FATURA" is saved as "TEMELFATURA".
        sorgu1.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
        sorgu1.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
        sorgu1.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
        sorgu1.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = ComboEtiket.Text
        sorgu1.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = CBoxGonderimTipi.Text
        sorgu1.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = ""
        sorgu1.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
        sorgu1.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        sorgu1.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = txtnot1.Text
        sorgu1.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = txtnot2.Text
        sorgu1.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = txtnot3.Text
        sorgu1.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = txtnot4.Text
        sorgu1.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = Aciklama
        sorgu1.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = CheckBox2.Checked
        sorgu1.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = TextBox53.Text
        sorgu1.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ComboBox4.Text
        sorgu1.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = TextBox5.Text
        sorgu1.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = DtOdemeTarihi.Value
        sorgu1.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
        sorgu1.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = TextBox54.Text
        sorgu1.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TextBox55.Text
        sorgu1.Parameters.Add("@OzelMatrah", SqlDbType.Money).Value = 0
        sorgu1.Parameters.Add("@Oran", SqlDbType.Real).Value = 0
        sorgu1.Parameters.Add("@OMVergiTutari", SqlDbType.Money).Value = 0
        sorgu1.Parameters.Add("@OMKodu", SqlDbType.VarChar, 50).Value = ""
        sorgu1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F=0 marks the new header as active. This is the flag the void batch counts, so a later
        ' save with the same IslemNo will void this header.
        sorgu1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        sorgu1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' KayitTarihi comes from the client clock (Now), while the void batch stamps voided rows
        ' with the server's GETDATE().
        sorgu1.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        sorgu1.Parameters.Add("@IrsaliyeYerineGecer", SqlDbType.Bit).Value = Checkirsaliyeyerinegecer.Checked
        sorgu1.CommandType = CommandType.Text
        sorgu1.Transaction = tran
        sorgu1.ExecuteNonQuery()
        ' The loop stops one short of RowCount and leaves out the grid's last row, which is the
        ' new-row line when adding rows is enabled. For example, with 3 rows, s takes the values 0
        ' and 1. A grid holding only that last row gives 0 To -1, and the header is saved with no
        ' lines.
        For s = 0 To DataGridKalemler.RowCount - 2
            Dim FaturaKayitSD As String
            FaturaKayitSD = "INSERT INTO [TBL_SDFATURA] " & vbCr &
    " ([Fatura_Turu]  " & vbCr &
       "   ,[IslemNo]  " & vbCr &
       "   ,[Fatura_No]   " & vbCr &
       "   ,[Irsaliye_No]    " & vbCr &
       "   ,[Tarih]    " & vbCr &
       "   ,[Irsaliye_Tarihi]     " & vbCr &
       "   ,[Tur]     " & vbCr &
       "   ,[Barkod_Kodu]   " & vbCr &
       "  ,[Stok_Kodu]    " & vbCr &
       "   ,[Stok_Adi] " & vbCr &
       "  ,[Miktar]    " & vbCr &
       "  ,[Birim]   " & vbCr &
       "  ,[Birim_Fiyat]  " & vbCr &
       "   ,[Dovizli_Birim_Fiyat] " & vbCr &
       "  ,[Doviz_Turu] " & vbCr &
       "   ,[Indirim] " & vbCr &
       "   ,[Kdv]  " & vbCr &
       "    ,[Vergi_Kodu]  " & vbCr &
       "   ,[Vergi_Orani] " & vbCr &
       "   ,[ReasonCode]" & vbCr &
       "   ,[Tutar] " & vbCr &
       "  ,[Doviz_Tutari] " & vbCr &
       "  ,[Kdv_Tutari]  " & vbCr &
       "    ,[Vergi_Tutari]  " & vbCr &
       "  ,[Ozel_Hareket_No] " & vbCr &
       "  ,[Teslimat_No]  " & vbCr &
       "  ,[Cikis_Izleme_No] " & vbCr &
       "  ,[Siparis_Fis_No]   " & vbCr &
       "    ,[Siparis_Tarihi]  " & vbCr &
       "   ,[Odeme_Sekli]   " & vbCr &
       "   ,[Depo_Kodu]  " & vbCr &
       "   ,[Depo_Adi]  ,[Puan_Miktar]  " & vbCr &
       "   ,[Puan_Deger]  " & vbCr &
       "  ,[Sirket_Kodu]  " & vbCr &
       "    ,[Stok_Turu]  " & vbCr &
       "    ,[Indirim_Tutar]   " & vbCr &
       "  ,[Kdvli_Tutar]  " & vbCr &
       "  ,[Cari_Kodu]   " & vbCr &
       "  ,[Cari_Adi]  " & vbCr &
       "  ,[F],[ID])  " & vbCr &
       "VALUES     " & vbCr &
        "  (@Fatura_Turu   " & vbCr &
        "  ,@IslemNo   " & vbCr &
        "  ,@Fatura_No  " & vbCr &
        "  ,@Irsaliye_No " & vbCr &
        "  ,@Tarih      " & vbCr &
        "  ,@Irsaliye_Tarihi        " & vbCr &
        "  ,@Tur        " & vbCr &
        "  ,@Barkod_Kodu    " & vbCr &
        "     ,@Stok_Kodu     " & vbCr &
        "  ,@Stok_Adi     " & vbCr &
        "  ,@Miktar    " & vbCr &
        "  ,@Birim   " & vbCr &
       "   ,@Birim_Fiyat   " & vbCr &
        "  ,@Dovizli_Birim_Fiyat    " & vbCr &
        "  ,@Doviz_Turu        " & vbCr &
        "  ,@Indirim       " & vbCr &
       "   ,@Kdv        " & vbCr &
        "  ,@Vergi_Kodu     " & vbCr &
      " ,@Vergi_Orani   " & vbCr &
       "   ,@ReasonCode     " & vbCr &
        "  ,@Tutar    " & vbCr &
        "  ,@Doviz_Tutari   " & vbCr &
         " ,@Kdv_Tutari  " & vbCr &
      "   ,@Vergi_Tutari  " & vbCr &
       "  ,@Ozel_Hareket_No          " & vbCr &
      "    ,@Teslimat_No          " & vbCr &
        "  ,@Cikis_Izleme_No        " & vbCr &
      "    ,@Siparis_Fis_No         " & vbCr &
       "  ,@Siparis_Tarihi       " & vbCr &
       "  ,@Odeme_Sekli         " & vbCr &
        "  ,@Depo_Kodu      " & vbCr &
        "  ,@Depo_Adi   " & vbCr &
        " ,@Puan_Miktar          " & vbCr &
        "  ,@Puan_Deger         " & vbCr &
        "  ,@Sirket_Kodu        " & vbCr &
         " ,@Stok_Turu      " & vbCr &
       "   ,@Indirim_Tutar        " & vbCr &
      "    ,@Kdvli_Tutar      " & vbCr &
        "  ,@Cari_Kodu     " & vbCr &
        "  ,@Cari_Adi   " & vbCr &
        ",@F,@ID)"
            Dim sorgu As SqlCommand
            ' Each line gets a fresh command with the same parameter set, bound to the shared
            ' transaction, so one failing line rolls back the void, the header and every earlier
            ' line.
            sorgu = New SqlCommand(FaturaKayitSD, baglanti)
            Dim stguid As String
            ' stguid is declared without an initializer inside the loop, so VB keeps its value
            ' from the previous iteration. A non-"Indirim" row gets a fresh GUID, and an "Indirim"
            ' row gets the same ID as the row before it, or a fresh GUID while stguid is Nothing.
            If DataGridKalemler.Item("Tur", s).Value <> "Indirim" Or stguid Is Nothing Then
                stguid = Guid.NewGuid.ToString
                sorgu.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = stguid
            Else
                sorgu.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = stguid
            End If
            sorgu.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "07"
            sorgu.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            sorgu.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            sorgu.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
            sorgu.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
            sorgu.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
            ' Each line is stored as a single "VADE FARKI" item: quantity "1", unit ADET, with no
            ' stock code. The line's amount comes entirely from the grid's Tutar cell.
            sorgu.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = "VADE FARKI"
            sorgu.Parameters.Add("@Miktar", SqlDbType.Real).Value = "1"
            sorgu.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = "ADET"
            ' With the quantity fixed at 1, unit price and line total are both the Tutar cell. A
            ' non-numeric cell fails at ExecuteNonQuery and rolls back the whole save.
            sorgu.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", s).Value
            sorgu.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
            sorgu.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
            sorgu.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", s).Value
            ' A cell value compared with Nothing is True for both an empty cell and an empty
            ' string, so both store the default. Vergi_Orani is bound as VarChar, and its default
            ' is the number 0 converted to text.
            If DataGridKalemler.Item("Vergi_Kodu", s).Value = Nothing Then
                sorgu.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
            Else
                sorgu.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", s).Value
            End If
            If DataGridKalemler.Item("Vergi_Orani", s).Value = Nothing Then
                sorgu.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
            Else
                sorgu.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", s).Value
            End If
            If DataGridKalemler.Item("ReasonCode", s).Value = Nothing Then
                sorgu.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
            Else
                sorgu.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", s).Value
            End If
            sorgu.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", s).Value
            sorgu.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
            ' Kdv_Tutari is taken as entered in the grid. Vergi_Tutari, Indirim_Tutar and
            ' Kdvli_Tutar are stored as 0 for every line.
            sorgu.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", s).Value
            sorgu.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
            sorgu.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
            ' Siparis_Tarihi gets today's client date as a "yyyy-MM-dd" string, which is converted
            ' to DateTime on execution. The header stores 1900-01-01 in its Siparis_Tarihi
            ' instead.
            sorgu.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Format(Now.Date, "yyyy-MM-dd")
            sorgu.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
            sorgu.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
            sorgu.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
            sorgu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            sorgu.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
            sorgu.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
            sorgu.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            sorgu.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            sorgu.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            sorgu.CommandType = CommandType.Text
            sorgu.Transaction = tran
            sorgu.ExecuteNonQuery()
        Next
            ' The commit is reached only after the void, the header and every line have executed
            ' without an exception.
            tran.Commit()
        Catch
            ' SqlTransaction.Connection is Nothing once the transaction is no longer usable, for
            ' example after the server has already rolled it back under XACT_ABORT. The check
            ' keeps Rollback from throwing over the original error. Throw rethrows that error, so
            ' the ledger call, the button disabling and the Close below are skipped.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try
        ' Posting to the ledger comes last, after the header and all lines are committed. It runs
        ' as commands of its own.
        Call FATURAYI_CARIYE_ISLE()
        ' These lines run only if FATURAYI_CARIYE_ISLE returns normally. An exception there leaves
        ' the committed invoice in place with the form still open. Statements after Me.Close still
        ' execute, so the three shared counters are reset to 0 after the form has begun closing.
        BtnKaydet.Enabled = False
        Me.Close()
        pcount = 0
        psay = 0
        cons = 0
    End Sub
End Class
