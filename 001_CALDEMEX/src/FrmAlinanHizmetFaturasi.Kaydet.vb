' Saves a purchased-service invoice from the form into SQL Server. After field checks and user
' prompts, it flags any earlier active copy of the same transaction number as void across the
' invoice, current-account, stock and cash tables. It then writes one header row to TBL_AGFATURA
' and one TBL_ADFATURA row per qualifying grid line, and commits. Posting to stock,
' current-account and cash movements happens only after that commit, through other methods of the
' form, and the stock posting depends on a company-level flag. The transaction number in
' TxtIslemNo and the company code in FrmGiris.txtsubekodu tie every row written here together.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save order: validate, confirm, warn per line, check the supplier lock, void the earlier
    ''' version, insert the header, insert the lines, then post. A No at any prompt before the voiding
    ''' step writes nothing.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' Len of an empty text box is 0, so a missing supplier code stops the save before any
        ' prompt or database work.
        If Len(txtcarikod.Text) = 0 Then
            ' The message shows and the handler ends; the invoice number is only checked once a
            ' supplier is present.
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
        ElseIf Len(TxtFaturaNo.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
        Else
            ' i is shared by the three warning loops below, each of which restarts it at 0.
            Dim i As Integer
            Dim onay As Integer
            ' MsgBox returns the clicked button, and only Yes continues; No or closing the box
            ' leaves everything unchanged.
            onay = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                          Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", vbYesNo +
                          vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
            If onay = vbYes Then
                ' The range stops at Rows.Count - 2, so the grid's last row is never checked by
                ' this or the next two warning loops.
                For i = 0 To DataGridKalemler.Rows.Count - 2
                    ' Rows of type Indirim are exempt from the unit check. Under late binding an
                    ' unset cell compares equal to "", so both blank and never-filled cells
                    ' trigger the warning.
                    If DataGridKalemler.Item("Birim", i).Value = "" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                          Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", vbCritical + vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
                        ' One Yes accepts the problem for the whole grid: Exit For skips the
                        ' remaining rows of this check. No leaves the handler before the supplier
                        ' lock check or any write.
                        If uyari = vbYes Then Exit For Else Exit Sub
                    End If
                Next
                For i = 0 To DataGridKalemler.Rows.Count - 2
                    ' The quantity is compared with the string "0", so a line left at zero, other
                    ' than a discount line, raises the warning.
                    If DataGridKalemler.Item("Miktar", i).Value = "0" And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                          Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", vbCritical + vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
                        ' As with the unit check, Yes skips the rest of the rows for this
                        ' condition, and No abandons the save.
                        If uyari = vbYes Then Exit For Else Exit Sub
                    End If
                Next
                For i = 0 To DataGridKalemler.Rows.Count - 2

                    ' The unit price is compared numerically with 0. Discount rows are again
                    ' excluded, so a zero-priced Indirim line passes silently.
                    If DataGridKalemler.Item("Birim_Fiyat", i).Value = 0 And DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                        uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                          Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", vbCritical + vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
                        ' This is the last prompt that can cancel. After it, only a locked
                        ' supplier stops the save.
                        If uyari = vbYes Then Exit For Else Exit Sub
                    End If
                Next

                Dim sqlduzelt As String
                ' The batch only acts if an active row (F=0) already exists in TBL_AGFATURA for
                ' this IslemNo and company. A first save finds a count of 0 and changes nothing. A
                ' re-save finds a count of 1 and flags the old header, current-account, stock and
                ' cash rows with F='1' before the new rows go in with F=0. The TBL_ADFATURA update
                ' has no F=0 filter, so every earlier detail row of the IslemNo is flagged. The
                ' cash table matches on Islem_No instead.
                sqlduzelt = " declare @sayi as int" & vbCr &
                          " BEGIN TRAN " & vbCr &
                          " set @sayi=(select count(IslemNo) from tbl_agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr &
                          " if @sayi>0 begin" & vbCr &
                          " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                          " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                            " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " &
                          " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " &
                          " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr &
                          " end COMMIT TRAN"

                ' These updates and the header and detail inserts below run in one transaction
                ' on the same connection.
                Dim guncellestok As New SqlClient.SqlCommand(sqlduzelt, baglanti)
                ' The same three parameters are used by every UPDATE in the batch, so the void
                ' always covers one transaction number in one company and stamps the current user.
                guncellestok.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                guncellestok.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                guncellestok.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text


                Dim Kilit As String

                ' Single quotes in the supplier and company codes are doubled so each value stays
                ' one SQL string literal. The Kilit column of the matching TBLCARI row is read
                ' into Kilit.
                strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", Kilit)

                ' There are three outcomes. "Etkin" blocks the save, any other non-empty value
                ' lets it continue, and an empty result shows a warning but still continues to the
                ' write below.
                If Kilit <> "" Then
                    If Kilit = "Etkin" Then
                        MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr &
                          Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası",
                          vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                        ' The supplier fields are cleared, so the next click fails the
                        ' empty-supplier check until a supplier is picked again.
                        txtcarikod.Text = "" : txtcariadi.Text = ""
                        Exit Sub
                    End If
                Else
                    ' This is informational only: no Exit Sub follows, so the invoice is still
                    ' written.
                    MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr &
                          "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Hizmet Faturası",
                          vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                End If

                ' The transaction starts only after all prompts and the lock check, so no open
                ' transaction is left waiting on a message box.
                Dim tran As SqlTransaction = baglanti.BeginTransaction()
                Try
                ' SqlClient requires a command on a connection with a pending local transaction to
                ' carry that transaction. Each command in the block is assigned tran before it
                ' runs.
                guncellestok.Transaction = tran
                ' The void runs before the header insert. Otherwise the old and new rows would
                ' both carry F=0 for the same IslemNo.
                guncellestok.ExecuteNonQuery()

                Dim bsor As BindingSource = New BindingSource()
                Dim dsor As DataSet = New DataSet()

                Dim c As Integer

                ' The column list and VALUES list are matched by position, so adding a column
                ' means adding it, its parameter name and a Parameters.Add call together.
                Dim cmd As New SqlClient.SqlCommand("INSERT INTO [TBL_AGFATURA]    ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]  ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi])  VALUES      (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No  ,@Tarih  ,@Irsaliye_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar  ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi)  ", baglanti)
                ' The invoice-type code "04" is also written on every detail line, which keeps
                ' header and lines of this form consistent.
                cmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "04"
                cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                cmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                cmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturatarihi.Value
                cmd.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyetarihi.Value
                cmd.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text
                cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                cmd.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
                cmd.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                cmd.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
                ' The totals are passed as text and converted to Money when the command runs.
                ' Non-numeric text fails there, and the Catch below rolls back the void as well.
                cmd.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
                cmd.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
                cmd.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
                cmd.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
                cmd.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
                cmd.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
                cmd.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
                cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                ' Comparing a String with Nothing in VB also matches "", so an empty salesperson
                ' box stores blank code and name instead of SelectedValue.
                If CboxPlasiyer.Text = Nothing Then
                    cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                    cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                Else
                    cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                    cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                End If
                cmd.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                cmd.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                cmd.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
                ' The fixed date string is converted by the DateTime parameter. The e-invoice
                ' reply and envelope fields start out as blanks and this date.
                cmd.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                cmd.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                cmd.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                cmd.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
                cmd.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                ' A new header is always stored as not cancelled.
                cmd.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
                cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = Me.ComboBox6.Text
                cmd.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
                cmd.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
                cmd.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
                cmd.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
                cmd.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
                cmd.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
                cmd.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
                cmd.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
                cmd.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
                cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' F=0 marks the row active, which is what the voiding batch filters on when this
                ' IslemNo is saved again.
                cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                ' Now is the client clock, while the voiding batch stamps KayitTarihi with the
                ' server's GETDATE().
                cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                cmd.CommandType = CommandType.Text
                cmd.Transaction = tran
                ' If the header insert fails, no detail row is attempted, and the Catch undoes the
                ' void.
                cmd.ExecuteNonQuery()


                'DETAY KAYIT
                For c = 0 To DataGridKalemler.RowCount - 1
                    ' VB gives And precedence over Or. A row is saved when it has both a stock
                    ' code and a name, or when it has neither and is an Indirim line. A row with
                    ' only one of code and name filled is skipped without a message.
                    If DataGridKalemler.Item("Stok_Kodu", c).Value <> "" And DataGridKalemler.Item("Stok_Adi", c).Value <> "" Or DataGridKalemler.Item("Stok_Kodu", c).Value = "" And DataGridKalemler.Item("Stok_Adi", c).Value = "" And DataGridKalemler.Item("Tur", c).Value = "Indirim" Then

                        Dim sqllsdtyk As String = "INSERT INTO [TBL_ADFATURA]            " &
                                          "([Fatura_Turu]          ,[IslemNo]          ,[Fatura_No]         ,[Irsaliye_No]        ,[Tarih]" &
                                            "       ,[Tur]      ,[Barkod_Kodu]     ,[Stok_Kodu]    ,[Stok_Adi]   ,[Miktar]  ,[Birim]" &
                                            "           ,[Birim_Fiyat]           ,[Kdv_D_H]         ,[Dovizli_Birim_Fiyat]         ,[Doviz_Turu]" &
                                            "        ,[Indirim]       ,[Kdv]      ,[Vergi_Kodu]     ,[Vergi_Orani]     ,[ReasonCode]" &
                                            "    ,[Tutar]   ,[Doviz_Tutari]  ,[Kdv_Tutari]           ,[Vergi_Tutari]          ,[Ozel_Hareket_No]" &
                                            "         ,[Teslimat_No]        ,[Cikis_Izleme_No]       ,[Siparis_Fis_No]      ,[Siparis_Tarihi]" &
                                            "     ,[Odeme_Sekli]  ,[Depo_Kodu]           ,[Depo_Adi]          ,[Puan_Miktar]" &
                                            "         ,[Puan_Deger]        ,[Sirket_Kodu]       ,[Stok_Turu]      ,[Indirim_Tutar]" &
                                            "     ,[Kdvli_Tutar]    ,[Cari_Kodu]   ,[Cari_Adi]          ,[F],[ID]) " &
                                            " VALUES       " &
                                            "(@Fatura_Turu     ,@IslemNo     ,@Fatura_No    ,@Irsaliye_No   ,@Tarih " &
                                            " ,@Tur          ,@Barkod_Kodu         ,@Stok_Kodu        ,@Stok_Adi       ,@Miktar      ,@Birim" &
                                            "     ,@Birim_Fiyat     , @Kdv_D_H   ,@Dovizli_Birim_Fiyat   ,@Doviz_Turu " &
                                            " ,@Indirim           ,@Kdv          ,@Vergi_Kodu         ,@Vergi_Orani" &
                                            "         ,@ReasonCode        ,@Tutar       ,@Doviz_Tutari      ,@Kdv_Tutari" &
                                            "     ,@Vergi_Tutari    ,@Ozel_Hareket_No   ,@Teslimat_No  ,@Cikis_Izleme_No" &
                                            "         ,@Siparis_Fis_No        ,@Siparis_Tarihi       ,@Odeme_Sekli    ,@Depo_Kodu" &
                                            "   ,@Depo_Adi  ,@Puan_Miktar           ,@Puan_Deger          ,@Sirket_Kodu" &
                                            "         ,@Stok_Turu        ,@Indirim_Tutar       ,@Kdvli_Tutar      ,@Cari_Kodu  " &
                                            "   ,@Cari_Adi   ,@F,@ID)"

                        ' A new command is built for each line, so parameter collections never
                        ' carry over between rows.
                        Dim kmt As New SqlClient.SqlCommand(sqllsdtyk, baglanti)
                        ' Each line command must be enlisted in the same transaction, or SqlClient
                        ' refuses to run it on this connection.
                        kmt.Transaction = tran

                        ' A VB local declared without an initializer inside a loop body keeps its
                        ' value across iterations. ozelid therefore still holds the ID of the last
                        ' non-discount line when a later Indirim row is reached.
                        Dim ozelid As String

                        ' Example: rows A (Hizmet), B (Indirim), C (Hizmet). A gets a new GUID g1,
                        ' B reuses g1, and C gets g2. A discount row with no earlier non-discount
                        ' row gets its own new GUID, because ozelid is still Nothing.
                        If DataGridKalemler.Item("Tur", c).Value <> "Indirim" Then
                            ozelid = System.Guid.NewGuid().ToString()
                            kmt.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = ozelid
                        Else
                            kmt.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = If(ozelid, System.Guid.NewGuid().ToString())
                        End If
                        kmt.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "04"
                        kmt.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        kmt.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                        ' Detail rows always store an empty waybill number, even though the header
                        ' takes txtirsaliyeno.
                        kmt.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = ""
                        kmt.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturatarihi.Value

                        kmt.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", c).Value

                        ' The pattern repeats for most columns below: an unset cell becomes "" for
                        ' text parameters or 0 for numeric ones, otherwise the cell value is
                        ' passed through.
                        If DataGridKalemler.Item("Barkod_Kodu", c).Value = Nothing Then

                            kmt.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", c).Value

                        End If


                        If DataGridKalemler.Item("Stok_Kodu", c).Value = Nothing Then

                            kmt.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", c).Value

                        End If


                        If DataGridKalemler.Item("Stok_Adi", c).Value = Nothing Then

                            kmt.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""

                        Else

                            kmt.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", c).Value

                        End If


                        If DataGridKalemler.Item("Miktar", c).Value = Nothing Then

                            kmt.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0

                        Else

                            kmt.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", c).Value

                        End If


                        If DataGridKalemler.Item("Birim", c).Value = Nothing Then

                            kmt.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", c).Value

                        End If


                        If DataGridKalemler.Item("Birim_Fiyat", c).Value = Nothing Then

                            kmt.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0

                        Else

                            kmt.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", c).Value

                        End If


                        If DataGridKalemler.Item("Kdv_D_H", c).Value = Nothing Then

                            ' The VarChar parameter receives the number 0 and sends it as the text
                            ' "0".
                            kmt.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0

                        Else

                            kmt.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", c).Value

                        End If

                        If DataGridKalemler.Item("Dovizli_Birim_Fiyat", c).Value = Nothing Then

                            kmt.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0

                        Else

                            kmt.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", c).Value

                        End If


                        If DataGridKalemler.Item("Doviz_Turu", c).Value = Nothing Then

                            kmt.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0

                        Else

                            kmt.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", c).Value

                        End If

                        If DataGridKalemler.Item("Indirim", c).Value = Nothing Then

                            kmt.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0

                        Else

                            kmt.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", c).Value

                        End If


                        ' Kdv has no unset-cell branch. The value is converted to Int at
                        ' execution, and a failure rolls back the whole save.
                        kmt.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", c).Value

                        If DataGridKalemler.Item("Vergi_Kodu", c).Value = Nothing Then

                            kmt.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", c).Value

                        End If


                        If DataGridKalemler.Item("Vergi_Orani", c).Value = Nothing Then

                            kmt.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0

                        Else

                            kmt.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", c).Value

                        End If

                        If DataGridKalemler.Item("ReasonCode", c).Value = Nothing Then

                            kmt.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", c).Value

                        End If

                        ' Tutar and Kdv_Tutari are passed without a fallback, so the grid must
                        ' hold convertible values for every saved row.
                        kmt.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", c).Value

                        If DataGridKalemler.Item("Doviz_Tutari", c).Value = Nothing Then

                            kmt.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0

                        Else

                            kmt.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", c).Value

                        End If

                        kmt.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", c).Value

                        If DataGridKalemler.Item("Vergi_Tutari", c).Value = Nothing Then

                            kmt.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0

                        Else

                            kmt.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", c).Value

                        End If

                        If DataGridKalemler.Item("Ozel_Hareket_No", c).Value = Nothing Then

                            kmt.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", c).Value

                        End If


                        If DataGridKalemler.Item("Teslimat_No", c).Value = Nothing Then

                            kmt.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", c).Value

                        End If


                        If DataGridKalemler.Item("Cikis_Izleme_No", c).Value = Nothing Then

                            kmt.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", c).Value

                        End If


                        If DataGridKalemler.Item("Siparis_Fis_No", c).Value = Nothing Then

                            kmt.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", c).Value

                        End If

                        If DataGridKalemler.Item("Siparis_Tarihi", c).Value = Nothing Then

                            ' A line without an order date takes the invoice date rather than a
                            ' fixed default.
                            kmt.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturatarihi.Value

                        Else

                            kmt.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", c).Value

                        End If


                        If DataGridKalemler.Item("Odeme_Sekli", c).Value = Nothing Then

                            kmt.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", c).Value

                        End If

                        If DataGridKalemler.Item("Depo_Kodu", c).Value = Nothing Then

                            kmt.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""

                        Else

                            kmt.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", c).Value

                        End If


                        If DataGridKalemler.Item("Depo_Adi", c).Value = Nothing Then

                            kmt.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""

                        Else

                            kmt.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", c).Value

                        End If

                        ' The grid column is named Puan while the table column is Puan_Miktar; the
                        ' same pairing holds for Puan_Degeri and Puan_Deger.
                        If DataGridKalemler.Item("Puan", c).Value = Nothing Then

                            kmt.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0

                        Else

                            kmt.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", c).Value

                        End If


                        If DataGridKalemler.Item("Puan_Degeri", c).Value = Nothing Then

                            kmt.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0

                        Else

                            kmt.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", c).Value

                        End If


                        kmt.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                        kmt.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""

                        ' Discount amount and VAT-inclusive amount are always stored as 0 on the
                        ' line, whatever the grid shows.
                        kmt.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0

                        kmt.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0

                        ' The header's supplier is copied onto each line, so lines can be queried
                        ' by supplier without joining the header.
                        kmt.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                        kmt.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text

                        ' New lines are active (F=0); a later re-save of the same IslemNo flags
                        ' them all as void.
                        kmt.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        kmt.CommandType = CommandType.Text
                        kmt.ExecuteNonQuery()

                    End If
                Next
                Catch
                    ' Rollback undoes the void, the header and any lines already inserted. Throw
                    ' passes the original exception on, so none of the posting steps below run.
                    tran.Rollback()
                    Throw
                End Try
                ' Commit sits outside the Try, so only a failure inside the Try triggers rollback.
                tran.Commit()

                Dim kayitstok As Boolean
                ' The company's FatKalemleriDahil flag is read into kayitstok and decides whether
                ' stock movements are posted.
                booldeger_al("SELECT FatKalemleriDahil FROM TBLSRKT WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "FatKalemleriDahil", True, kayitstok)
                ' Posting runs after the commit and outside the transaction, so a failure here
                ' leaves the invoice rows already saved.
                If kayitstok Then STOK_HAREKETLERINE_ISLE() 'STOK KARTI HAREKETLERINE ISLE
                ' Current-account posting runs for every save, regardless of the stock flag.
                FATURAYI_CARIYE_ISLE() 'CARI HAREKETLERINE ISLE
                Fisi_Kasaya_Isle() 'KASAYA ISLE
                ' Close does not end the handler; the counter resets and the list refresh below
                ' still run.
                Me.Close()

                ' pcount, psay and cons are reset to 0 after each successful save, so the next
                ' invoice starts from zero.
                pcount = 0
                psay = 0
                cons = 0
                ' The invoice list is refreshed so the new or re-saved invoice appears there.
                FrmFaturalar.Yenile()

            End If
        End If
    End Sub

End Class
