' Saves a purchase return invoice from this form's header fields and item grid. The kaydet routine
' first validates the account, invoice number and grid rows, and stops if the chosen account is
' locked. One SqlTransaction then voids any live earlier save of the same transaction number,
' inserts a fresh header row and line rows, and updates stock prices. After the commit it posts
' stock movements, which a company setting can turn off, and then account and cash entries outside
' that transaction. It then handles the e-invoice identifier, closes the form and refreshes the
' invoice list.
Imports System.Data.SqlClient
Imports CALDEMEX.Module1
Imports System.Drawing.Printing
Imports System.Math
Imports FastReport

Partial Public Class FrmAlinanIadeFaturasi
    Inherits Form

    ''' <summary>
    ''' Runs the whole save flow in this order: validation, lock check, transactional write,
    ''' post-commit postings, then closing the form. Any Exit Sub before the transaction starts
    ''' leaves the database untouched. An exception inside the transaction is rethrown after
    ''' rollback, so none of the later steps run.
    ''' </summary>
    Sub kaydet()
        Dim result As Int32
        ' Both guards check only that the text is non-empty; whether the account or invoice number
        ' actually exists is not checked here.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", vbOKOnly, "Orion Soft")
            Exit Sub
        End If


        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", vbOKOnly, "Orion Soft")
            Exit Sub
        End If

        ' Every path except an explicit No continues, because only vbNo is tested for the result.
        result = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", MsgBoxStyle.YesNo+MsgBoxStyle.Question+MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
        If result = vbNo Then
            Exit Sub
        End If

        Dim i As Integer
        ' Once the user accepts an empty unit, this flag suppresses the prompt for every later
        ' row, so at most one empty-unit question is asked per save.
        Dim birimOnay As Boolean = False
        ' Count - 2 stops one row before the grid's last row, so that final row is never validated
        ' here and is never saved by the insert loop below either.
        For i = 0 To DataGridKalemler.Rows.Count - 2
            ' Rows whose Tur is "Indirim" are exempt from the unit and stock-code checks, because
            ' discount rows are saved without a stock code.
            If Not birimOnay And DataGridKalemler.Item("Birim", i).Value = Nothing And DataGridKalemler.Item("Tur", i).Value<>"Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
                If uyari = vbYes Then 
                    birimOnay = True
                Else
                    Exit Sub
                End If
            End If
            ' A missing stock code on any non-discount row aborts the save outright, with no
            ' option to continue.
            If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing And DataGridKalemler.Item("Tur", i).Value<>"Indirim"  Then
                MsgBox("Uyarı : " & vbCr & "Lütfen Fatura Kalemlerini Stokta Kayıtlı Ürünlerden Seçiniz." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", vbOKOnly, "Stok Kodu Eksik")
                Exit Sub
            End If
        Next
        ' Quantity is compared with the string "0". On Yes the loop exits, so only the first
        ' zero-quantity row prompts and later ones pass unchecked.
        For i = 0 To DataGridKalemler.Rows.Count - 2
            If DataGridKalemler.Item("Miktar", i).Value = "0" And DataGridKalemler.Item("Tur", i).Value<>"Indirim"  Then
                uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If

            End If
        Next
        ' Same pattern for unit price: only the first non-discount row with price 0 triggers the
        ' question, and Yes accepts all remaining rows.
        For i = 0 To DataGridKalemler.Rows.Count - 2
            If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0  And DataGridKalemler.Item("Tur",i).Value <>"Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        ' Reads the account's lock value for the current company code; the value "Etkin" blocks
        ' saving.
        Dim kilit As String
        Dim kilitCmd As New SqlCommand("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
        kilitCmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        kilitCmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' ExecuteScalar returns Nothing when no account row matches and DBNull when the column is
        ' null; both are folded into an empty string below.
        Dim kilitDeger As Object = kilitCmd.ExecuteScalar()
        If kilitDeger Is Nothing OrElse IsDBNull(kilitDeger) Then
            kilit = ""
        Else
            kilit = kilitDeger.ToString()
        End If
        ' Only "Etkin" stops the save. Any other non-empty value passes silently.
        If kilit <> "" Then
            If kilit = "Etkin" Then
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", vbOKOnly + vbInformation + MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
                ' Clearing the account fields forces the user to pick another account before
                ' trying again, since the empty-code guard at the top would now stop the save.
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            End If
        Else
            ' A missing or null lock value only warns. No Exit Sub follows, so the save continues
            ' as if the account were unlocked.
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Fatura\Alım Faturası", vbOKOnly + vbInformation + MsgBoxStyle.MsgBoxHelp, "© Orion Soft")
        End If

        Dim stnh As String
        Dim sqlnh As SqlCommand


        ' Voids the earlier saved version of this transaction number before the new one is
        ' written. Header, account and stock rows are flagged only while they are still live
        ' (F=0). Line and cash rows are flagged whatever their current F is. Nothing is flagged
        ' when no live header exists, so a first save does nothing here. The batch commits
        ' together with the header and line inserts that follow, or not at all.
        stnh = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from tbl_agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 " & _
               "begin" & vbCr & " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
               " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
               " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " & _
               " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
               " UPDATE TBLKASAISL   SET F='1' WHERE Islem_No=@IslemNo AND Sirket_Kodu=@Sirket_Kodu" & vbCr & "end" & _
               " COMMIT TRAN"
        ' The void batch uses the form's transaction number and the company code, so only rows of
        ' this company are flagged.
        sqlnh = New SqlCommand(stnh, baglanti)
        sqlnh.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sqlnh.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        sqlnh.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The void batch, the header insert, every line insert and the stock price updates all
        ' share this one transaction. They become visible together at Commit, or are all rolled
        ' back.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        sqlnh.Transaction = tran
        ' This runs before the inserts, so the previous version is marked F=1 and the rows
        ' inserted next with F=0 become the only live version of this transaction number.
        sqlnh.ExecuteNonQuery()

        Dim bindingSource1 As New BindingSource

        Dim dataSet As New DataSet

        Dim coprice As Double = 0

        Dim sql1 As String = "INSERT INTO [TBL_AGFATURA] " & _
                   "   ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Irsaliye_IslemNo]   ,[Tarih]   ,[Siparis_No]   ,[Siparis_IslemNo]   ,[Irsaliye_Tarihi] " & _
                   "  ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim] " & _
                   "   ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi] " & _
                   "  ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu] " & _
                   " ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]   " & _
                   "         ,[Sevk_Cari_Kodu]   " & _
                   "         ,[Sevk_Cari_Adi]   " & _
                   "         ,[Irsaliye_Turu]   " & _
                   "         ,[Odeme_Tipi]   " & _
                   "         ,[Aciklama]   " & _
                   "         ,[Notlar1]   " & _
                   "         ,[Notlar2]   " & _
                   "         ,[Notlar3]   " & _
                   "         ,[Notlar4]   " & _
                   "         ,[Yaziyla_Tutar]   " & _
                   "     ,[Depo_Kodu]   " & _
                   "       ,[Depo_Adi]   ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi])  " & _
                   "VALUES   " & _
                   "   (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No   ,@Irsaliye_IslemNo  ,@Tarih   ,@Siparis_No   ,@Siparis_IslemNo  ,@Irsaliye_Tarihi " & _
                   "       ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim   " & _
                   "    ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   " & _
                   ",@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  " & _
                   ",@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi   " & _
                   "         ,@Sevk_Cari_Kodu   " & _
                   "         ,@Sevk_Cari_Adi   " & _
                   "         ,@Irsaliye_Turu   " & _
                   "         ,@Odeme_Tipi   " & _
                   "         ,@Aciklama   " & _
                   "         ,@Notlar1   " & _
                   "         ,@Notlar2   " & _
                   "         ,@Notlar3   " & _
                   "         ,@Notlar4   " & _
                   "         ,@Yaziyla_Tutar   " & _
                   "     ,@Depo_Kodu   " & _
                   "       ,@Depo_Adi   ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi)  "

        Dim sqlCmd1 As SqlCommand = New SqlCommand(sql1, baglanti)

        ' Fixed invoice type code written on the header and on every line row.
        sqlCmd1.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "03"
        sqlCmd1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sqlCmd1.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        ' Delivery-note fields, payment fields and the cash code/name are always stored as empty
        ' strings by this form.
        sqlCmd1.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 2000).Value = ""
        sqlCmd1.Parameters.Add("@Irsaliye_IslemNo", SqlDbType.VarChar, 2000).Value = ""
        sqlCmd1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        sqlCmd1.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 800).Value = TxtSiparisNo.Text
        sqlCmd1.Parameters.Add("@Siparis_IslemNo", SqlDbType.VarChar, 800).Value = txtsiparisislemno.Text
        sqlCmd1.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value
        sqlCmd1.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TxtDuzSaati.Text
        sqlCmd1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        sqlCmd1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        sqlCmd1.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
        sqlCmd1.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
        sqlCmd1.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text

        ' The totals are passed as the text-box strings on Money parameters, so they are converted
        ' only when the command executes. A non-numeric text fails there and triggers the
        ' rollback.
        sqlCmd1.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
        sqlCmd1.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
        sqlCmd1.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
        sqlCmd1.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
        sqlCmd1.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
        sqlCmd1.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtTevkifatToplam.Text
        sqlCmd1.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
        sqlCmd1.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
        ' VB treats Nothing as an empty string in this comparison, so an empty salesperson box
        ' stores two empty strings rather than a null SelectedValue.
        If CboxPlasiyer.Text = Nothing Then
            sqlCmd1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            sqlCmd1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            sqlCmd1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            sqlCmd1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        sqlCmd1.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sqlCmd1.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sqlCmd1.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
        ' The e-invoice response and envelope dates get a fixed 1900-01-01 value instead of null;
        ' the other response and status text fields start empty.
        sqlCmd1.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        sqlCmd1.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        sqlCmd1.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        sqlCmd1.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
        sqlCmd1.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        ' A new save is never stored as cancelled.
        sqlCmd1.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
        ' Spaces are stripped from the selected scenario text before it is stored.
        sqlCmd1.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
        sqlCmd1.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
        sqlCmd1.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
        sqlCmd1.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
        sqlCmd1.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
        sqlCmd1.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        sqlCmd1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        sqlCmd1.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
        sqlCmd1.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
        sqlCmd1.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
        sqlCmd1.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
        sqlCmd1.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
        ' The warehouse code comes from the combo's SelectedValue and the name from its displayed
        ' text.
        sqlCmd1.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue
        sqlCmd1.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
        sqlCmd1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F=0 marks this header as the live version; the void batch above looks for exactly this
        ' value on the next save of the same number.
        sqlCmd1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        sqlCmd1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        sqlCmd1.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

        sqlCmd1.CommandType = CommandType.Text

        ' The command must be enlisted explicitly; a command on a connection with an open
        ' transaction that lacks this assignment throws on execute.
        sqlCmd1.Transaction = tran
        sqlCmd1.ExecuteNonQuery()

        ' Uses the same Count - 2 bound as validation, so the grid's last row is skipped here too.
        For i = 0 To DataGridKalemler.RowCount - 2

            ' A row is saved only if it has both stock code and name, or has neither and is a
            ' discount row. Any other row, such as one with only a code, is skipped silently and
            ' not reported.
            If (DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And DataGridKalemler.Item("Stok_Adi", i).Value <> "") Or (DataGridKalemler.Item("Stok_Kodu", i).Value = "" And DataGridKalemler.Item("Stok_Adi", i).Value = "" And DataGridKalemler.Item("Tur", i).Value = "Indirim") Then

                Dim sql3 As String = "INSERT INTO [TBL_ADFATURA]" & _
                                     "            ([Fatura_Turu]" & _
                                     "          ,[IslemNo]" & _
                                     "          ,[Fatura_No]" & _
                                     "        ,[Tarih]       ,[Tur] " & _
                                     "     ,[Barkod_Kodu]     ,[Stok_Kodu]    ,[Stok_Adi]   ,[Miktar]  ,[Birim]     " & _
                                     "      ,[Birim_Fiyat]   , [Kdv_D_H]         ,[Dovizli_Birim_Fiyat] " & _
                                     "        ,[Doviz_Turu]        ,[Indirim]       ,[Kdv]      ,[Vergi_Kodu]     " & _
                                     ",[Vergi_Orani]     ,[ReasonCode]    ,[Tutar]   ,[Doviz_Tutari]  " & _
                                     ",[Kdv_Tutari]           ,[Vergi_Tutari]       ,[Siparis_Fis_No]      " & _
                                     ",[Siparis_Tarihi]          ,[Puan_Miktar]         ,[Puan_Deger]        " & _
                                     ",[Sirket_Kodu]       ,[Stok_Turu]      ,[Indirim_Tutar]     " & _
                                     ",[Kdvli_Tutar]    ,[Cari_Kodu]   ,[Cari_Adi]          ,[F],[ID]) " & _
                                     " VALUES " & _
                                     "      (@Fatura_Turu    " & _
                                     " ,@IslemNo     ,@Fatura_No " & _
                                     "  ,@Tarih  ,@Tur        " & _
                                     "  ,@Barkod_Kodu        " & _
                                     " ,@Stok_Kodu       " & _
                                     " ,@Stok_Adi       " & _
                                     " ,@Miktar      " & _
                                     " ,@Birim     " & _
                                     " ,@Birim_Fiyat   " & _
                                     " ,@Kdv_D_H   " & _
                                     " ,@Dovizli_Birim_Fiyat   " & _
                                     " ,@Doviz_Turu  " & _
                                     " ,@Indirim           " & _
                                     " ,@Kdv          " & _
                                     " ,@Vergi_Kodu         " & _
                                     " ,@Vergi_Orani         " & _
                                     " ,@ReasonCode       " & _
                                     " ,@Tutar       " & _
                                     " ,@Doviz_Tutari      " & _
                                     " ,@Kdv_Tutari     " & _
                                     " ,@Vergi_Tutari         " & _
                                     " ,@Siparis_Fis_No        " & _
                                     " ,@Siparis_Tarihi " & _
                                     " ,@Puan_Miktar           " & _
                                     " ,@Puan_Deger          " & _
                                     " ,@Sirket_Kodu         " & _
                                     " ,@Stok_Turu        " & _
                                     " ,@Indirim_Tutar       " & _
                                     " ,@Kdvli_Tutar      " & _
                                     " ,@Cari_Kodu     " & _
                                     " ,@Cari_Adi   " & _
                                     " ,@F,@ID)"
                Dim sqlCmd3 As SqlCommand = New SqlCommand(sql3, baglanti)

                ' In VB a local declared inside a loop without an initializer keeps its value
                ' across iterations. So a discount row reuses the ID of the most recent
                ' non-discount row before it, which links the discount to that item.
                Dim EkbId As String
                ' Each non-discount row gets a new GUID. For example, item A gets G1, and a
                ' following discount row also stores G1. Another item B then gets a new G2.
                If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                    EkbId = Guid.NewGuid.ToString
                    sqlCmd3.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = EkbId
                Else
                    ' A discount row that comes before any item row has no ID to inherit, so it
                    ' gets its own new GUID.
                    If EkbId Is Nothing Then EkbId = Guid.NewGuid.ToString
                    sqlCmd3.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = EkbId
                End If
                sqlCmd3.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "03"
                sqlCmd3.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                sqlCmd3.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                sqlCmd3.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                ' Tur is copied as is. It drives the "Indirim" and "Malzeme" branches here and is
                ' what later saves compare against.
                sqlCmd3.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", i).Value
                If DataGridKalemler.Item("Barkod_Kodu", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Adi", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                End If
                ' Each optional cell falls back to a default when null: 0 for numeric and some
                ' text columns, and an empty string for codes and names.
                If DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", i).Value
                End If
                If DataGridKalemler.Item("Birim", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value
                End If


                If DataGridKalemler.Item("Birim_Fiyat", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                End If
                ' Text columns such as VAT-included flag, currency, discount and tax rate receive
                ' the number 0 as their default, which is stored as the text "0".
                If DataGridKalemler.Item("Kdv_D_H", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", i).Value
                End If
                If DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value
                End If
                If DataGridKalemler.Item("Doviz_Turu", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", i).Value
                End If
                If DataGridKalemler.Item("Indirim", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", i).Value
                End If
                ' VAT rate, amount and VAT amount have no null fallback, so these cells must hold
                ' values for the insert to succeed.
                sqlCmd3.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", i).Value
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Orani", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", i).Value
                End If
                If DataGridKalemler.Item("ReasonCode", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", i).Value
                End If
                sqlCmd3.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", i).Value
                If DataGridKalemler.Item("Doviz_Tutari", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", i).Value
                End If
                sqlCmd3.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", i).Value
                If DataGridKalemler.Item("Vergi_Tutari", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Fis_No", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sqlCmd3.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Tarihi", i).Value = Nothing Then
                    ' When a line has no order date, the invoice date is stored in its place.
                    sqlCmd3.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                Else
                    sqlCmd3.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", i).Value
                End If
                If DataGridKalemler.Item("Puan", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", i).Value
                End If
                If DataGridKalemler.Item("Puan_Degeri", i).Value = Nothing Then
                    sqlCmd3.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                Else
                    sqlCmd3.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", i).Value
                End If

                ' Company code and account come from the form for every line, so all lines of one
                ' invoice share them.
                sqlCmd3.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                sqlCmd3.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                ' Discount amount and VAT-inclusive amount columns are always stored as 0 by this
                ' form.
                sqlCmd3.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                sqlCmd3.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                sqlCmd3.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                sqlCmd3.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                ' Lines are inserted live (F=0); the void batch flags old lines of this number
                ' regardless of their F value.
                sqlCmd3.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0

                sqlCmd3.CommandType = CommandType.Text
                sqlCmd3.Transaction = tran
                sqlCmd3.ExecuteNonQuery()

                ' Stock price updates apply only to "Malzeme" rows; discount and other row types
                ' change nothing in TBLSTOK.
                If DataGridKalemler.Item("Tur", i).Value = "Malzeme" Then
                    ' The purchase price is overwritten with the line's unit price only when the
                    ' update checkbox is ticked.
                    If CheckAlisFiyatGuncelle.Checked = True Then

                        ' The stock row is matched on code, name and company together, so a stock
                        ' whose name differs from the grid text is not updated.
                        Dim sq As String = "UPDATE [TBLSTOK] " & _
                                            "SET [Alis_Fiyati1] =@AlisFiyati1" & _
                                            ",[Kullanici]=@Kullanici,[KayitTarihi]=@KayitTarihi" & _
                                            " WHERE Stok_Kodu=@Stok_Kodu and Stok_Adi=@Stok_Adi AND Sirket_Kodu=@Sirket_Kodu"
                        Dim kmt = New SqlCommand(sq, baglanti)
                        ' The unit price is taken straight from the grid cell, with no VAT
                        ' adjustment, unlike the sale prices below.
                        kmt.Parameters.Add("@AlisFiyati1", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                        kmt.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        kmt.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        kmt.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                        kmt.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                        kmt.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                        kmt.CommandType = CommandType.Text

                        kmt.Transaction = tran
                        kmt.ExecuteNonQuery()
                    End If

                    ' The four sale prices are overwritten for every "Malzeme" row whether or not
                    ' the checkbox is ticked, using the Sf1 to Sf4 grid cells.
                    Dim sqg As String = "UPDATE [TBLSTOK] " & _
                                        "SET [Satis_Fiyati1] =@SatisFiyati1" & _
                                        ",[Satis_Fiyati2] =@SatisFiyati2" & _
                                        ",[Satis_Fiyati3] =@SatisFiyati3" & _
                                        ",[Satis_Fiyati4] =@SatisFiyati4" & _
                                        ",[Kullanici]=@Kullanici,[KayitTarihi]=@KayitTarihi" & _
                                        " WHERE Stok_Kodu=@Stok_Kodu and Stok_Adi=@Stok_Adi AND Sirket_Kodu=@Sirket_Kodu"

                    Dim kgm = New SqlCommand(sqg, baglanti)

                    ' "Dahil" means the entered sale prices include VAT, so VAT is stripped before
                    ' storing. For example, Sf1 118 with Kdv 18 gives 118 / (118 / 100) = 118 /
                    ' 1.18 = 100.0000.
                    If DataGridKalemler.Item("Kdv_D_H", i).Value = "Dahil" Then
                        kgm.Parameters.Add("@SatisFiyati1", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf1", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                    Else
                        ' Prices without VAT are stored as entered, rounded to 4 decimals; the
                        ' four branches below repeat this for Sf2 to Sf4.
                        kgm.Parameters.Add("@SatisFiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DataGridKalemler.Item("Sf1", i).Value), 4)
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", i).Value = "Dahil" Then
                        kgm.Parameters.Add("@SatisFiyati2", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf2", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                    Else
                        kgm.Parameters.Add("@SatisFiyati2", SqlDbType.Money).Value = Math.Round(CDbl(DataGridKalemler.Item("Sf2", i).Value), 4)
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", i).Value = "Dahil" Then
                        kgm.Parameters.Add("@SatisFiyati3", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf3", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                    Else
                        kgm.Parameters.Add("@SatisFiyati3", SqlDbType.Money).Value = Math.Round(CDbl(DataGridKalemler.Item("Sf3", i).Value), 4)
                    End If
                    If DataGridKalemler.Item("Kdv_D_H", i).Value = "Dahil" Then
                        kgm.Parameters.Add("@SatisFiyati4", SqlDbType.Money).Value = Math.Round(DataGridKalemler.Item("Sf4", i).Value / ((100 + DataGridKalemler.Item("Kdv", i).Value) / 100), 4)
                    Else
                        kgm.Parameters.Add("@SatisFiyati4", SqlDbType.Money).Value = Math.Round(CDbl(DataGridKalemler.Item("Sf4", i).Value), 4)
                    End If
                    kgm.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    kgm.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    kgm.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                    kgm.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                    kgm.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                    kgm.CommandType = CommandType.Text

                    ' Runs inside the same transaction, so a failed price update also undoes the
                    ' header and line inserts.
                    kgm.Transaction = tran
                    kgm.ExecuteNonQuery()

                End If


            End If
        Next
            ' Commit is reached only after every grid row has been handled; a failure on any row
            ' skips it.
            tran.Commit()
        Catch
            ' After a commit or rollback the transaction's Connection becomes Nothing, so this
            ' check skips a second rollback. Throw then passes the original error to the caller
            ' and ends kaydet.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try

        ' The company flag decides whether invoice lines are posted to stock movements.
        Dim fkd As Boolean
        Dim fkdCmd As New SqlCommand("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        fkdCmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim fkdDeger As Object = fkdCmd.ExecuteScalar()
        ' When the company row or its flag is missing or null, stock posting is enabled by
        ' default.
        If fkdDeger Is Nothing OrElse IsDBNull(fkdDeger) Then
            fkd = True
        Else
            fkd = CBool(fkdDeger)
        End If
        ' These postings run after the commit and outside the transaction, so a failure in them
        ' leaves the invoice saved without its stock, account or cash entries.
        If fkd = True Then STOK_HAREKETLERINE_ISLE()

        ' Account and cash postings always run, whatever the company flag says.
        FATURAYI_CARIYE_ISLE()
        Fisi_Kasaya_Isle()

        ' Disabling the button blocks a second click on this form after the save succeeds.
        SfBtnKaydet.Enabled = False

        ' The e-invoice steps run only when the invoice carries an identifier.
        If txtETTN.Text <> "" Then
            ' A Nothing return is treated as success in marking the invoice as imported. Any other
            ' return is shown as a failure and skips the PDF step.
            Dim rt As String = Mim_FaturaOkunduIsaretle(txtETTN.Text)
            If rt = Nothing Then

                Try
                    Dim sr As String = txtfaturano.Text
                    ' The PDF request uses the identifier and invoice number with the two flags
                    ' shown.
                    Dim rx As String = Mim_GetInvoicePdfRequest(txtETTN.Text, sr, False, True)


                Catch ex As Exception
                    ' A PDF download error is only reported. The save is already committed, so the
                    ' form still closes below.
                    MsgBox("Fatura Indirilemedi. " & ex.Message, MsgBoxStyle.OkOnly, "EFatura")
                End Try

            Else
                ' The failure to mark is only reported and does not undo the saved invoice.
                MsgBox("Fatura İçe Aktarıldı Olarak İşaretlenemdi!", MsgBoxStyle.OkOnly, "Fatura İşaretle")
            End If
        End If


        ' The form is closed before the shared counters are reset and the list is refreshed, so
        ' these steps do not depend on the form staying open.
        Me.Close()
        ' Clears the three counters shared through Module1 so the next invoice entry starts from
        ' zero.
        pcount = 0
        psay = 0
        cons = 0
        ' Reloads the invoice list so the new version appears and the voided one no longer shows
        ' as live.
        FrmFaturalar.Yenile()
    End Sub


End Class
