' Records a purchase invoice from the form in SQL Server, then hands it on to the posting
' routines. kaydet first checks the supplier code, the invoice number and the grid rows, asks for
' confirmation and reads the supplier lock. Only after that does it open a transaction on
' baglanti, which the flagging batch, the header insert, the per-line inserts and the stock price
' updates all join. Once that commits, it reads a branch setting to decide whether stock posting
' runs, calls the account and cash postings, marks the e-invoice when an ETTN is present, and
' closes the form. The branch code and user name used by every write are read from the FrmGiris
' text boxes.
Partial Public Class FrmAlimFaturasi
    Inherits Form

    ''' <summary>
    ''' Saves the purchase invoice shown on the form. It checks the lines, asks for confirmation,
    ''' checks the supplier lock, flags any earlier live copy with the same IslemNo, then writes the
    ''' header and lines, updates stock prices, and posts to stock, account and cash. The flagging
    ''' batch, the header, the lines and the stock price updates share one transaction; the
    ''' postings after them run as their own commands on baglanti.
    ''' </summary>
    Public Sub kaydet()
        ' The supplier code is checked before the invoice number, so only one message shows at a
        ' time. Either failure ends the call with nothing written and no prompt.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
        ElseIf Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
        Else
            ' MsgBox returns a MsgBoxResult, and onay keeps it as an Integer so it can be compared
            ' with vbYes. Any answer other than Yes skips the whole save, and the form stays open.
            Dim onay As Integer
            onay = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr &
                          "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                          "Gecerli Modul : Fatura\Alım Faturası", 4 + 32 + 16384, "© Cyletix Yazılım")
            ' The MsgBox flags are Yes/No, question icon and set-foreground.
            If onay = vbYes Then
                ' Answering Yes moves on to the next row, so the rows after it are still checked for
                ' a missing unit or stock code. Discount ("Indirim") rows are exempt. All loops stop
                ' one row short of Rows.Count, so the last grid row is never checked or saved.
                For i As Integer = 0 To DataGridKalemler.Rows.Count - 2
                    ' With late binding, a cell whose Value is Nothing compares equal to Nothing,
                    ' and so does an empty string. Either one counts as a missing unit here.
                    If DataGridKalemler.Item("Birim", i).Value = Nothing And
                                DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr &
                                       "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                                       "Gecerli Modul : Fatura\Alım Faturası", 16 + 4 + 32 + 16384, "© Cyletix Yazılım")
                        If uyari = vbYes Then
                            Continue For
                        Else
                            ' No is answered before any command has run, so leaving here writes
                            ' nothing to the database.
                            Exit Sub
                        End If
                    ElseIf DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing And
                        DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        ' A missing stock code gives no choice: the message has only an OK button,
                        ' and the save is abandoned.
                        MsgBox("Uyarı : " & vbCr & "Lütfen Fatura Kalemlerini Stokta Kayıtlı Ürünlerden Seçiniz." & vbCr &
                               "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası",
                               0, "Stok Kodu Eksik")
                        Exit Sub
                    End If
                Next
                ' Quantity is compared with the text "0". As with the unit price check, Yes ends the
                ' loop for the remaining rows.
                For i As Integer = 0 To DataGridKalemler.Rows.Count - 2
                    If DataGridKalemler.Item("Miktar", i).Value = "0" And
                                DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr &
                                       "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                                       "Gecerli Modul : Fatura\Alım Faturası", 16 + 4 + 32 + 16384, "© Cyletix Yazılım")
                        If uyari = vbYes Then
                            ' After one Yes, rows further down with a zero quantity are not asked
                            ' about again.
                            Exit For
                        Else
                            Exit Sub
                        End If
                    End If
                Next
                For i As Integer = 0 To DataGridKalemler.Rows.Count - 2
                    ' A price cell left empty (Nothing) compares equal to 0 under late binding, so
                    ' it raises the same question as an explicit zero.
                    If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0 And
                                DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr &
                                       "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                                       "Gecerli Modul : Fatura\Alım Faturası", 16 + 4 + 32 + 16384, "© Cyletix Yazılım")
                        If uyari = vbYes Then
                            Exit For
                        Else
                            Exit Sub
                        End If
                    End If
                Next
                ' When a live header exists (F=0), this flags the earlier copy's account, header,
                ' line, stock and cash rows with F=1 instead of deleting them. Only the header
                ' count decides whether anything is flagged. The line and cash updates carry no
                ' F=0 filter. The batch is run after the supplier lock check and commits together
                ' with the header and lines written below, or not at all.
                Dim sorg As String =
                            "SET XACT_ABORT ON declare @sayi as int" & vbCr &
                            "BEGIN TRAN " & vbCr &
                            "set @sayi=(select count(IslemNo) from tbl_agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr &
                            "if @sayi>0 begin" & vbCr &
                            " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                            " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                            " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " &
                            " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                            " UPDATE TBLKASAISL   SET F='1' WHERE Islem_No=@IslemNo AND Sirket_Kodu=@Sirket_Kodu" & vbCr &
                            "end COMMIT TRAN"
                ' The flagging batch is prepared here but does not run until the lock check has
                ' passed and the transaction is open below.
                Dim CMD As New SqlClient.SqlCommand(sorg, baglanti)
                CMD.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                ' FrmGiris is used through its default instance, so the branch code and user name
                ' are whatever its text boxes hold at the moment of saving.
                CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text


                Dim Kilit As String
                ' The lock is looked up by supplier code and branch code together. A supplier
                ' recorded only under another branch is read as having no lock value.
                Dim kilitcmd As New SqlClient.SqlCommand("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
                kilitcmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                kilitcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' ExecuteScalar returns Nothing when no row matches and DBNull when the column is
                ' NULL. Both cases become an empty string.
                Dim kilitdeger As Object = kilitcmd.ExecuteScalar()
                If kilitdeger Is Nothing OrElse IsDBNull(kilitdeger) Then
                    Kilit = ""
                Else
                    Kilit = Convert.ToString(kilitdeger)
                End If

                ' Only the exact text "Etkin" blocks the save. Any other non-empty lock value lets
                ' it go ahead without a message.
                If Kilit <> "" Then
                    If Kilit = "Etkin" Then
                        MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", 64 + 16384, "© Cyletix Yazılım")
                        ' The supplier fields are cleared so another supplier has to be picked
                        ' before saving again. The earlier copy is left as it is.
                        txtcarikod.Text = ""
                        txtcariadi.Text = ""
                        ' This exit comes before BeginTransaction, so no transaction is left open
                        ' and the flagging batch never runs.
                        Exit Sub
                    End If
                Else
                    ' After this warning the method does not return, so a supplier whose lock
                    ' cannot be read is still saved.
                    MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", 64 + 16384, "© Cyletix Yazılım")
                End If
                ' Once this local transaction is pending, SqlClient rejects any command on
                ' baglanti that does not have its Transaction set. That is why each command up to
                ' Commit is given tran.
                Dim tran As SqlClient.SqlTransaction = baglanti.BeginTransaction()
                Try
                CMD.Transaction = tran
                ' The batch's inner BEGIN TRAN and COMMIT TRAN nest inside tran. Its COMMIT only
                ' lowers the transaction count, so the flags become final only at tran.Commit.
                ' XACT_ABORT ON makes a runtime error in the batch roll back everything.
                CMD.ExecuteNonQuery()

                Dim bs As New BindingSource
                Dim ds As New DataSet
                Dim satirSay As Double = 0
                ' F is written as 0, which marks this header as the live copy. The next save of
                ' the same IslemNo and branch counts that marker and flags this row.
                Dim stsorg As String = ("INSERT INTO [TBL_AGFATURA]    ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Irsaliye_IslemNo]   ,[Tarih]   ,[Siparis_No]   ,[Siparis_IslemNo]   ,[Irsaliye_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]        ,[Depo_Kodu]          ,[Depo_Adi]   ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi])  VALUES      (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No   ,@Irsaliye_IslemNo  ,@Tarih   ,@Siparis_No   ,@Siparis_IslemNo  ,@Irsaliye_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar        ,@Depo_Kodu          ,@Depo_Adi   ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi)  ")
                Dim stcmd As New SqlClient.SqlCommand(stsorg, baglanti)
                ' Fatura_Turu is the fixed text "01" for this form, and the line rows below use
                ' the same value.
                stcmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "01"
                stcmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                stcmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                stcmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 2000).Value = ""
                stcmd.Parameters.Add("@Irsaliye_IslemNo", SqlDbType.VarChar, 2000).Value = ""
                stcmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                stcmd.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 800).Value = TxtSiparisNo.Text
                stcmd.Parameters.Add("@Siparis_IslemNo", SqlDbType.VarChar, 800).Value = txtsiparisislemno.Text
                stcmd.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value
                stcmd.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TxtDuzSaati.Text
                stcmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                stcmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                stcmd.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
                stcmd.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                stcmd.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
                ' The totals go in as the text of their boxes and are converted to Money only when
                ' the command runs. Text that cannot be converted makes ExecuteNonQuery throw, and
                ' the Catch below rolls back.
                stcmd.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
                stcmd.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
                stcmd.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
                stcmd.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
                stcmd.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
                stcmd.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtTevkifatToplam.Text
                stcmd.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
                stcmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                ' An empty salesperson box stores empty code and name. Otherwise the code comes
                ' from SelectedValue and the name from the visible text.
                If CboxPlasiyer.Text = Nothing Then
                    stcmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                    stcmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                Else
                    stcmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                    stcmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                End If
                stcmd.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                stcmd.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                stcmd.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
                ' The DateTime parameter gets a string here, which is converted when the command
                ' executes. Zarf_Tarihi below is handled the same way.
                stcmd.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                stcmd.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                stcmd.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                stcmd.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
                stcmd.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                stcmd.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
                ' Spaces are removed from the scenario text before it is stored. For example,
                ' "TEMEL FATURA" becomes "TEMELFATURA".
                stcmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
                stcmd.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
                stcmd.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
                stcmd.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
                stcmd.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
                stcmd.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
                stcmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
                stcmd.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
                stcmd.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
                stcmd.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
                stcmd.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
                stcmd.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
                ' The warehouse code is taken from the combo's SelectedValue and the name from its
                ' visible text. Both come from the one warehouse chosen for the whole invoice.
                stcmd.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
                stcmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
                stcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                stcmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                stcmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                ' The header's KayitTarihi uses the client clock (Now), while the flagging batch
                ' stamps the old rows with the server's GETDATE().
                stcmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                stcmd.CommandType = CommandType.Text
                stcmd.Transaction = tran
                stcmd.ExecuteNonQuery()
                '---Fatura Kalemlerini Ekle---
                For i As Integer = 0 To DataGridKalemler.RowCount - 2
                    ' A row is saved when it has both a stock code and a name, or when it is a
                    ' discount row with neither. Nothing counts as "" in these comparisons, and
                    ' any other row is skipped without a message.
                    If (DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And
                                DataGridKalemler.Item("Stok_Adi", i).Value <> "") Or
                                (DataGridKalemler.Item("Stok_Kodu", i).Value = "" And DataGridKalemler.Item("Stok_Adi", i).Value = "" And DataGridKalemler.Item("Tur", i).Value = "Indirim") Then
                        Dim kalsorg As String = ("INSERT INTO [TBL_ADFATURA]            ([Fatura_Turu]          ,[IslemNo]          ,[Fatura_No]        ,[Tarih]       ,[Tur]      ,[Barkod_Kodu]     ,[Stok_Kodu]    ,[Stok_Adi]   ,[Miktar]  ,[Birim]           ,[Birim_Fiyat]   , [Kdv_D_H]         ,[Dovizli_Birim_Fiyat]         ,[Doviz_Turu]        ,[Indirim]       ,[Kdv]      ,[Vergi_Kodu]     ,[Vergi_Orani]     ,[ReasonCode]    ,[Tutar]   ,[Doviz_Tutari]  ,[Kdv_Tutari]           ,[Vergi_Tutari]       ,[Siparis_Fis_No]      ,[Siparis_Tarihi]          ,[Puan_Miktar]         ,[Puan_Deger]        ,[Sirket_Kodu]       ,[Stok_Turu]      ,[Indirim_Tutar]     ,[Kdvli_Tutar]    ,[Cari_Kodu]   ,[Cari_Adi]          ,[F],[ID])  VALUES       (@Fatura_Turu     ,@IslemNo     ,@Fatura_No   ,@Tarih  ,@Tur          ,@Barkod_Kodu         ,@Stok_Kodu        ,@Stok_Adi       ,@Miktar      ,@Birim     ,@Birim_Fiyat   ,@Kdv_D_H   ,@Dovizli_Birim_Fiyat   ,@Doviz_Turu  ,@Indirim           ,@Kdv          ,@Vergi_Kodu         ,@Vergi_Orani         ,@ReasonCode        ,@Tutar       ,@Doviz_Tutari      ,@Kdv_Tutari     ,@Vergi_Tutari         ,@Siparis_Fis_No        ,@Siparis_Tarihi  ,@Puan_Miktar           ,@Puan_Deger          ,@Sirket_Kodu         ,@Stok_Turu        ,@Indirim_Tutar       ,@Kdvli_Tutar      ,@Cari_Kodu     ,@Cari_Adi   ,@F,@ID)")
                        Dim kalcmd As New SqlClient.SqlCommand(kalsorg, baglanti)
                        ' Satir has no initializer, so Visual Basic keeps its value from one pass
                        ' of the loop to the next. A discount row therefore stores the ID of the
                        ' nearest earlier non-discount line saved in this loop, or a new ID when
                        ' there is none. That links the
                        ' discount to its line, so a discount must sit below the line it belongs
                        ' to in the grid.
                        Dim Satir As String
                        ' OrElse guards the case where the first saved row is a discount. Satir is
                        ' still Nothing then, so it gets a fresh ID instead of an empty link.
                        If DataGridKalemler.Item("Tur", i).Value <> "Indirim" OrElse Satir Is Nothing Then
                            ' Guid.NewGuid.ToString gives the 36-character hyphenated form, which
                            ' fits the 50-character ID column.
                            Satir = Guid.NewGuid.ToString()
                            kalcmd.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = Satir
                        Else
                            kalcmd.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = Satir
                        End If

                        kalcmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "01"
                        kalcmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        kalcmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                        kalcmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                        kalcmd.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", i).Value
                        ' Each optional cell that is Nothing is replaced before binding: text
                        ' columns get "", numeric columns get 0, and the order date falls back to
                        ' the invoice date. Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani are
                        ' VarChar columns, so their 0 is stored as the text "0".
                        If DataGridKalemler.Item("Barkod_Kodu", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", i).Value
                        End If
                        If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                        End If
                        If DataGridKalemler.Item("Stok_Adi", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                        End If

                        If DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", i).Value
                        End If
                        If DataGridKalemler.Item("Birim", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value
                        End If
                        If DataGridKalemler.Item("Birim_Fiyat", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                        End If
                        If DataGridKalemler.Item("Kdv_D_H", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", i).Value
                        End If
                        If DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value
                        End If
                        If DataGridKalemler.Item("Doviz_Turu", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", i).Value
                        End If

                        If DataGridKalemler.Item("Indirim", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", i).Value
                        End If
                        ' Kdv, Tutar and Kdv_Tutari are bound without the Nothing check. SqlClient
                        ' does not send a parameter whose Value is Nothing, so an empty cell in
                        ' any of them makes this insert fail and the whole transaction roll back.
                        kalcmd.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", i).Value
                        If DataGridKalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", i).Value
                        End If
                        If DataGridKalemler.Item("Vergi_Orani", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", i).Value
                        End If
                        If DataGridKalemler.Item("ReasonCode", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", i).Value
                        End If
                        kalcmd.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", i).Value
                        If DataGridKalemler.Item("Doviz_Tutari", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", i).Value
                        End If
                        kalcmd.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", i).Value
                        If DataGridKalemler.Item("Vergi_Tutari", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", i).Value
                        End If
                        If DataGridKalemler.Item("Siparis_Fis_No", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                        Else
                            kalcmd.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", i).Value
                        End If
                        If DataGridKalemler.Item("Siparis_Tarihi", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                        Else
                            kalcmd.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", i).Value
                        End If
                        ' The grid column "Puan" feeds Puan_Miktar and "Puan_Degeri" feeds
                        ' Puan_Deger. The column names differ from the parameter names.
                        If DataGridKalemler.Item("Puan", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", i).Value
                        End If
                        If DataGridKalemler.Item("Puan_Degeri", i).Value = Nothing Then
                            kalcmd.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                        Else
                            kalcmd.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", i).Value
                        End If
                        kalcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are written as "" or 0 on every
                        ' line, whatever the grid holds.
                        kalcmd.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                        kalcmd.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                        kalcmd.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                        kalcmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                        kalcmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                        kalcmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        kalcmd.CommandType = CommandType.Text
                        kalcmd.Transaction = tran
                        kalcmd.ExecuteNonQuery()

                        ' Stock prices are updated only for rows whose Tur is "Malzeme". Discount
                        ' and other row types are inserted as lines and nothing more.
                        If DataGridKalemler.Item("Tur", i).Value = "Malzeme" Then
                            If CheckAlisFiyatGuncelle.Checked = True Then
                                ' The purchase price is changed only when the checkbox is ticked,
                                ' and it is set to the line's unit price. The match needs code,
                                ' name and branch to agree, so a row whose name differs from the
                                ' stock card updates no stock row.
                                Dim alissorg As String = ("UPDATE [TBLSTOK] SET [Alis_Fiyati1] =@AlisFiyati1,[Kullanici]=@Kullanici,[KayitTarihi]=@KayitTarihi WHERE Stok_Kodu=@Stok_Kodu and Stok_Adi=@Stok_Adi AND Sirket_Kodu=@Sirket_Kodu")
                                Dim alisstcmd As New SqlClient.SqlCommand(alissorg, baglanti)
                                alisstcmd.Parameters.Add("@AlisFiyati1", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                                alisstcmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                                alisstcmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                                alisstcmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Convert.ToString(DataGridKalemler.Item("Stok_Kodu", i).Value)
                                alisstcmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = Convert.ToString(DataGridKalemler.Item("Stok_Adi", i).Value)
                                alisstcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                                alisstcmd.CommandType = CommandType.Text
                                alisstcmd.Transaction = tran
                                alisstcmd.ExecuteNonQuery()

                            End If
                            ' This sale-price update runs for every "Malzeme" line, whether or not
                            ' the checkbox is ticked. It uses the same code, name and branch match
                            ' as the purchase-price update.
                            Dim stsorgd As String = ("UPDATE [TBLSTOK] SET [Satis_Fiyati1] =@SatisFiyati1,[Satis_Fiyati2] =@SatisFiyati2,[Satis_Fiyati3] =@SatisFiyati3,[Satis_Fiyati4] =@SatisFiyati4,[Kullanici]=@Kullanici,[KayitTarihi]=@KayitTarihi WHERE Stok_Kodu=@Stok_Kodu and Stok_Adi=@Stok_Adi AND Sirket_Kodu=@Sirket_Kodu")
                            Dim stcmdd As New SqlClient.SqlCommand(stsorgd, baglanti)
                            ' Sf1 to Sf4 hold VAT-inclusive prices and are turned into net prices
                            ' by dividing by (100 + Kdv) / 100, rounded to 4 decimals. For
                            ' example, Sf1 = 118 with Kdv = 18 gives 118 / 1.18 = 100, and 50 with
                            ' Kdv = 8 gives 46.2963.
                            stcmdd.Parameters.Add("@SatisFiyati1", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf1", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                            stcmdd.Parameters.Add("@SatisFiyati2", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf2", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                            stcmdd.Parameters.Add("@SatisFiyati3", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf3", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                            stcmdd.Parameters.Add("@SatisFiyati4", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf4", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                            stcmdd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                            stcmdd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                            stcmdd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Convert.ToString(DataGridKalemler.Item("Stok_Kodu", i).Value)
                            stcmdd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = Convert.ToString(DataGridKalemler.Item("Stok_Adi", i).Value)
                            stcmdd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                            stcmdd.CommandType = CommandType.Text
                            stcmdd.Transaction = tran
                            stcmdd.ExecuteNonQuery()
                        End If
                    End If
                Next
                    ' Commit makes the flags, the header, the lines and the price changes
                    ' permanent together. Nothing before this point is visible as saved.
                    tran.Commit()
                Catch
                    ' Connection is Nothing once the transaction is no longer usable, for example
                    ' after a server-side XACT_ABORT rollback, so Rollback runs only on a live
                    ' one. Throw rethrows the original error, so the postings and the form close
                    ' below do not run.
                    If tran.Connection IsNot Nothing Then tran.Rollback()
                    Throw
                End Try
                Dim IslemBuyuklugu As Boolean
                ' FatKalemleriDahil is read per branch, and the result decides whether stock
                ' movements are posted for this invoice.
                Dim srktcmd As New SqlClient.SqlCommand("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
                srktcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                Dim srktdeger As Object = srktcmd.ExecuteScalar()
                ' A missing branch row or a NULL setting is treated as True, so stock posting runs
                ' by default.
                If srktdeger Is Nothing OrElse IsDBNull(srktdeger) Then
                    IslemBuyuklugu = True
                Else
                    IslemBuyuklugu = Convert.ToBoolean(srktdeger)
                End If

                ' The postings run after the commit and outside tran. If one of them fails, the
                ' header and lines committed above stay saved, with the earlier copy already
                ' flagged.
                If IslemBuyuklugu = True Then
                    Call STOK_HAREKETLERINE_ISLE()
                End If
                FATURAYI_CARIYE_ISLE()
                Fisi_Kasaya_Isle()

                ' The save button is disabled before the e-invoice calls, so a second click during
                ' them cannot start another save.
                SfBtnKaydet.Enabled = False
                If txtETTN.Text <> "" Then
                    ' A Nothing result from the marking call leads on to the PDF request. Any
                    ' other result shows the marking failure message and skips the download.
                    Dim result As String = Mim_FaturaOkunduIsaretle(txtETTN.Text)
                    If result = Nothing Then
                        Try
                            Dim UblStr As String = Mim_GetInvoicePdfRequest(txtETTN.Text, txtfaturano.Text, False, True)
                        Catch ex As Exception
                            MsgBox("Fatura Indirilemedi. " & ex.Message, MsgBoxStyle.OkOnly, "EFatura")

                        End Try
                    Else
                        MsgBox("Fatura İçe Aktarıldı Olarak İşaretlenemdi!", MsgBoxStyle.OkOnly, "Fatura İşaretle")
                    End If

                End If


                ' Close does not end the method, so the counters are reset and Yenile is called on
                ' FrmFaturalar's default instance after the form has been asked to close.
                Me.Close()
                pcount = 0
                psay = Nothing
                cons = 0
                FrmFaturalar.Yenile()
            End If
        End If
    End Sub

End Class
