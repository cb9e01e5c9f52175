Imports System.Data.SqlClient

Partial Public Class FrmSatisIrsaliyesi
    Inherits Form

    ''' <summary>
    ''' Saves the waybill in this order. It validates the carrier and asks for confirmation, then
    ''' checks the customer lock. It closes the earlier open set of the same IslemNo and inserts the
    ''' header and item lines. Depending on company flags it posts to the customer account and
    ''' stock. Finally it stamps the waybill number on linked quotes and service records.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' 16420 is Help (16384), Question (32) and YesNo (4). The other prompts use 16432 for
        ' Exclamation with OK, 16436 for Exclamation with YesNo, and 16448 for Information with
        ' OK.
        Dim mesaj As Integer = MsgBox("Uyarı : " & vbCr &
             "Irsaliye Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr &
             "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
             "Gecerli Modul : Irsaliye\Satıs Irsaliyesi", 16420, "© Cyletix Yazılım")
        ' The whole save runs only on Yes.
        If mesaj = vbYes Then
            ' With the e-waybill module active, missing carrier details stop the save. Otherwise
            ' the user may confirm and continue without them.
            If eirsaliyemodulaktif = True Then
                ' A waybill needs either complete carrier company details (title and tax or ID
                ' number) or complete vehicle details (driver name, surname, ID number and plate).
                ' This check only runs when the company pair is incomplete.
                If Trim(TxtTasiyiciUnvan.Text) = "" Or Trim(TxtTasiyiciVKNTCKN.Text) = "" Then
                    ' Reached only when the carrier company pair is incomplete. Trim makes a field
                    ' holding only spaces count as blank, so one blank among driver name, surname,
                    ' driver ID number and plate stops the save. When the company title and tax or
                    ' ID number are both filled, this test is never reached and the vehicle fields
                    ' may stay empty.
                    If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
                        ' The message names both ways of completing the carrier data, because
                        ' either complete set lets the save go on.
                        MsgBox("Uyarı : " & vbCr &
         "Lütfen Taşıyıcı Araç Bilgilerini ya da Taşıyıcı Firma Bilgilerini Eksiksiz Doldurunuz" & vbCr &
         "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
         "Gecerli Modul : Irsaliye\Satıs Irsaliyesi", 16432, "© Cyletix Yazılım")
                        ' This return comes before the closing batch is built, before the customer
                        ' lookup and before any transaction starts. The database is untouched, and
                        ' the user can fill the fields and click Save again.
                        Exit Sub
                    End If
                End If
            Else
                ' This is the same two-level test as the e-waybill branch, company pair first and
                ' vehicle set second, but here it only decides whether to ask. Complete data in
                ' either set skips the question.
                If Trim(TxtTasiyiciUnvan.Text) = "" Or Trim(TxtTasiyiciVKNTCKN.Text) = "" Then
                    If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
                        Dim Mesaj2 As Integer
                        ' Only Yes lets the save continue with the carrier fields incomplete.
                        ' Those fields are then written into the header exactly as they stand in
                        ' their boxes.
                        Mesaj2 = MsgBox("Uyarı : " & vbCr &
         "Taşıyıcı Araç Bilgilerini ya da Taşıyıcı Firma Bilgilerini Girilmemiştir. Yine De Devam Edilsin Mi?" & vbCr &
         "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
         "Gecerli Modul : Irsaliye\Satıs Irsaliyesi", 16436, "© Cyletix Yazılım")
                        ' Any answer but Yes leaves the save before anything is written.
                        If Mesaj2 = vbYes Then
                        Else
                            ' Like the other exits before the transaction, this one leaves the
                            ' earlier open set of this IslemNo untouched.
                            Exit Sub
                        End If
                    End If
                End If

            End If

            ' Only the SQL text is built here. The command runs later, after the customer lock
            ' check has passed, inside the client transaction that also covers the header and line
            ' inserts.
            Dim islem As String
            ' Closes the open set of this transaction before the new one is written. Rows with F=0
            ' for IslemNo and company become F=1: the header, its lines, and, when the company
            ' flags allow, the customer account and stock movements. This must run before the
            ' inserts below, which write F=0 rows, or the new rows would be closed as well.
            islem = ("SET XACT_ABORT ON declare @sayi as int" & vbCr &
                     "BEGIN TRAN " & vbCr &
                     "set @sayi=(select count(IslemNo) from tbl_SGIRSALIYE where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr &
                     "if @sayi>0 begin" & vbCr &
                     "  UPDATE TBL_SGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 " & " AND Sirket_Kodu=@Sirket_Kodu " & "  UPDATE TBL_SDIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0 " & " AND Sirket_Kodu=@Sirket_Kodu " & " " &
                     " declare @izin bit " &
                     " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " &
                     " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() " & " WHERE IslemNo=@IslemNo AND F=0 " & " AND @izin=1" & " AND Sirket_Kodu=@Sirket_Kodu " &
                     " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " &
                     " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 " & " AND @izin=1" & " AND Sirket_Kodu=@Sirket_Kodu " & " " & vbCr &
                     " END COMMIT TRAN")
            ' The connection must already be open, because it is not opened here and
            ' ExecuteNonQuery needs an open connection.
            Dim tbl_irsaliye_update As SqlCommand = New SqlCommand(islem, baglanti)
            ' IslemNo ties the header, its lines and the account and stock movements together.
            ' Each UPDATE in the batch filters on it together with F=0 and the company code, so
            ' only the current set of this transaction in this company is closed.
            tbl_irsaliye_update.Parameters.Add("@IslemNo", SqlDbType.VarChar).Value = TxtIslemNo.Text
            tbl_irsaliye_update.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            ' The user name and GETDATE() stamp the closed header, account and stock rows, while
            ' the line rows only get F=1. These VarChar parameters carry no size, so each size is
            ' taken from the length of the text sent.
            tbl_irsaliye_update.Parameters.Add("@Kullanici", SqlDbType.VarChar).Value = FrmGiris.TxtKullaniciAdi.Text


            ' Holds the customer rows loaded for the lock check. The DataSet and this
            ' BindingSource are created anew on each save.
            Dim ısstockmove As New BindingSource
            Dim dataset_ısstockmove As New DataSet
            ' The customer is matched on both code and name within the company. Its row is bound
            ' to DataGridView7 only so the Kilit column can be read below.
            Dim strsql_ısstockmove As String = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Cari_Adi=@Cari_Adi And Sirket_Kodu=@Sirket_Kodu"
            ' The customer must match on code and name together. If the name was edited in the
            ' text box after the customer was picked, no row is found, and the select-customer
            ' message below is shown.
            Dim cmd_sql_ısstockmove As SqlCommand = New SqlCommand(strsql_ısstockmove, baglanti)
            cmd_sql_ısstockmove.Parameters.Add("@Cari_Kod", SqlDbType.VarChar).Value = txtcarikod.Text
            cmd_sql_ısstockmove.Parameters.Add("@Cari_Adi", SqlDbType.VarChar).Value = txtcariadi.Text
            cmd_sql_ısstockmove.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            Dim da_ısstockmove As SqlDataAdapter
            da_ısstockmove = New SqlDataAdapter(cmd_sql_ısstockmove)
            ' Fill opens the connection itself only when it is closed, and then closes it again.
            ' An already open baglanti stays open, which the transaction and the ExecuteNonQuery
            ' calls below rely on.
            da_ısstockmove.Fill(dataset_ısstockmove, "TBLCARI")
            ısstockmove.DataSource = dataset_ısstockmove.Tables("TBLCARI")
            ' Binding the result to DataGridView7 replaces whatever that grid showed before. The
            ' lock check then reads the Kilit column from it by name.
            DataGridView7.DataSource = ısstockmove
            DataGridView7.Refresh()


            ' Only the lock check sits in this Try. It catches nothing from the database writes
            ' that follow.
            Try
                ' Only the first row of the loaded customer grid is checked. When no customer
                ' matches the code, name and company, the grid is empty and reading row 0 throws
                ' ArgumentOutOfRangeException, which the handler below catches.
                If DataGridView7.Item("Kilit", 0).Value = "Etkin" Then
                    ' Only a Kilit cell holding "Etkin" blocks the save. Any other text lets it
                    ' continue to the transaction.
                    Dim mesaj6 As Integer = MsgBox("Uyarı : " & vbCr &
                                  "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr &
                                  "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                                  "Gecerli Modul : Irsaliye\Satış Irsaliyesi", 16448, "© Cyletix Yazılım")
                    ' Clearing the customer fields forces the user to pick a customer again before
                    ' the next save attempt.
                    txtcarikod.Text = ""
                    txtcariadi.Text = ""
                    ' The save ends before the transaction begins, so no row of the earlier set is
                    ' closed and nothing new is written.
                    Exit Sub
                End If
            Catch Exc As ArgumentOutOfRangeException
                ' Unlike the lock branch, the customer fields keep their values here. The user can
                ' see which code and name failed to match and pick a customer again.
                Dim mesaj99 As Integer = MsgBox("Uyarı : " & vbCr &
                                  "Hata Oluştu.Lütfen Cari Seçiniz" & vbCr &
                                  "Dizin : " & vbCr & Application.ExecutablePath & vbCr &
                                  "Gecerli Modul : Irsaliye\Satış Irsaliyesi", 16448, "© Cyletix Yazılım")
                ' Leaving here also skips the transaction, so the earlier set of this IslemNo
                ' stays open.
                Exit Sub
            End Try
            ' The closing batch and the header and line inserts share one transaction.
            Dim tran As SqlTransaction = baglanti.BeginTransaction()
            ' Everything from the closing batch to the last line insert runs inside this Try. Any
            ' exception rolls all of it back together and is then rethrown.
            Try
            ' While a local transaction is pending on baglanti, every command run on it must have
            ' its Transaction set to tran, or ExecuteNonQuery throws InvalidOperationException.
            ' Each command inside this Try is enlisted the same way.
            tbl_irsaliye_update.Transaction = tran
            ' The batch's own BEGIN TRAN nests inside tran, and its COMMIT TRAN only lowers the
            ' nesting count. The closing updates therefore become permanent only at tran.Commit.
            ' With XACT_ABORT ON, a run-time error inside the batch rolls back the whole
            ' transaction.
            tbl_irsaliye_update.ExecuteNonQuery()

            ' The column list and the VALUES list must keep the same order and count. The
            ' parameters below are bound by name, so the order in which they are added does not
            ' matter.
            Dim ekle_sgirsaliye As String
            ekle_sgirsaliye = ("INSERT INTO [TBL_SGIRSALIYE] " &
                                                   "([Irsaliye_Turu] " &
                                                   ",[Irsaliye_No] " &
                                                   ",[Teklif_No] " &
                                                   ",[Teklif_IslemNo] " &
                                                   ",[IslemNo] " &
                                                   ",[D_Tarih] " &
                                                   ",[F_Sevk_Tarihi] " &
                                                   ",[Zaman] " &
                                                   ",[Cari_Kodu] " &
                                                   ",[Cari_Adi] " &
                                                   ",[Matbu_No] " &
                                                   ",[Matbu_Tarihi] " &
                                                   ",[Odemeler] " &
                                                   ",[Ticari_Islem_G] " &
                                                   ",[T_Masraf] " &
                                                   ",[T_Indirim] " &
                                                   ",[T_Tutar] " &
                                                   ",[T_Ek_Vergiler] " &
                                                   ",[T_Kdv] " &
                                                   ",[T_Tevkifat] " &
                                                   ",[Net_Tutar] " &
                                                   ",[Plasiyer_Kodu] " &
                                                   ",[Plasiyer_Adi]  " &
                                                   ",[Irsaliye_Durum_Kodu]  " &
                                                   ",[Irsaliye_Durum_Aciklamasi]  " &
                                                   ",[Irsaliye_Durum_Aciklamasi_Detay]  " &
                                                   ",[Zarf_No]  " &
                                                   ",[Zarf_Tarihi]  " &
                                                   ",[Irsaliye_Cevap_Kodu]  " &
                                                   ",[Irsaliye_Cevap_Aciklamasi]  " &
                                                   ",[Irsaliye_Cevap_Tarihi]  " &
                                                   ",[Iptal]  " &
                                                   ",[Senaryo]   " &
                                                   ",[UUID]   " &
                                                   ",[Irsaliye_Tipi]  " &
                                                   ",[Etiket]  " &
                                                   ",[TeslimAlanAdSoyad]            " &
                                                   ",[Sevk_Cari_Kodu] " &
                                                   ",[Sevk_Cari_Adi] " &
                                                   ",[Odeme_Tipi] " &
                                                   ",[Aciklama] " &
                                                   ",[Duzenleyen_AdSoyad] " &
                                                   ",[Arac_Plaka] " &
                                                   ",[Ad] " &
                                                   ",[Soyad] " &
                                                   ",[TCKN_VKN] " &
                                                   ",[Notlar1] " &
                                                   ",[Notlar2] " &
                                                   ",[Notlar3] " &
                                                   ",[Notlar4] " &
                                                   ",[Tasima_Tarihi] " &
                                                   ",[Tasiyici_Unvan] " &
                                                   ",[Tasiyici_VKN_TCKN] " &
                                                   ",[Sirket_Kodu] " &
                                                   ",[F] " &
                                                   ",[Kullanici] " &
                                                   ",[KayitTarihi]) " &
                                                    " VALUES " &
                                                   "(@Irsaliye_Turu " &
                                                   ",@Irsaliye_No " &
                                                   ",@Teklif_No" &
                                                   ",@Teklif_IslemNo" &
                                                   ",@IslemNo " &
                                                   ",@D_Tarih " &
                                                   ",@F_Sevk_Tarihi" &
                                                   ",@Zaman " &
                                                   ",@Cari_Kodu " &
                                                   ",@Cari_Adi " &
                                                   ",@Matbu_No" &
                                                   ",@Matbu_Tarihi" &
                                                   ",@Odemeler " &
                                                   ",@Ticari_Islem_G " &
                                                   ",@T_Masraf " &
                                                   ",@T_Indirim " &
                                                   ",@T_Tutar " &
                                                   ",@T_Ek_Vergiler " &
                                                   ",@T_Kdv " &
                                                   ",@T_Tevkifat" &
                                                   ",@Net_Tutar " &
                                                   ",@Plasiyer_Kodu " &
                                                   ",@Plasiyer_Adi  " &
                                                   ",@Irsaliye_Durum_Kodu  " &
                                                   ",@Irsaliye_Durum_Aciklamasi  " &
                                                   ",@Irsaliye_Durum_Aciklamasi_Detay  " &
                                                   ",@Zarf_No  " &
                                                   ",@Zarf_Tarihi  " &
                                                   ",@Irsaliye_Cevap_Kodu  " &
                                                   ",@Irsaliye_Cevap_Aciklamasi  " &
                                                   ",@Irsaliye_Cevap_Tarihi  " &
                                                   ",@Iptal  " &
                                                   ",@Senaryo   " &
                                                   ",@UUID   " &
                                                   ",@Irsaliye_Tipi  " &
                                                   ",@Etiket  " &
                                                   ",@TeslimAlanAdSoyad            " &
                                                   ",@Sevk_Cari_Kodu " &
                                                   ",@Sevk_Cari_Adi " &
                                                   ",@Odeme_Tipi " &
                                                   ",@Aciklama " &
                                                   ",@Duzenleyen_AdSoyad " &
                                                   ",@Arac_Plaka " &
                                                   ",@Ad " &
                                                   ",@Soyad " &
                                                   ",@TCKN_VKN " &
                                                   ",@Notlar1 " &
                                                   ",@Notlar2 " &
                                                   ",@Notlar3 " &
                                                   ",@Notlar4 " &
                                                   ",@Tasima_Tarihi " &
                                                   ",@Tasiyici_Unvan " &
                                                   ",@Tasiyici_VKN_TCKN " &
                                                   ",@Sirket_Kodu " &
                                                   ",@F " &
                                                   ",@Kullanici " &
                                                   ",@KayitTarihi) " &
                                                   "  ")

            ' The command uses the same baglanti and is enlisted in tran below. The header
            ' therefore exists only if every line insert after it also succeeds.
            Dim tbl_sgirsaliye As SqlCommand = New SqlCommand(ekle_sgirsaliye, baglanti)
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            tbl_sgirsaliye.Parameters.Add("@Teklif_No", SqlDbType.VarChar, 50).Value = txtteklifno.Text
            tbl_sgirsaliye.Parameters.Add("@Teklif_IslemNo", SqlDbType.VarChar, 50).Value = txtteklifislemno.Text
            tbl_sgirsaliye.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            ' The delivery and shipping dates come straight from the pickers as DateTime values,
            ' including their time parts.
            tbl_sgirsaliye.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
            tbl_sgirsaliye.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
            ' Zaman is stored as the text of TextBox2 and is not derived from the date pickers.
            tbl_sgirsaliye.Parameters.Add("@Zaman", SqlDbType.VarChar, 50).Value = TextBox2.Text
            tbl_sgirsaliye.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            tbl_sgirsaliye.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            tbl_sgirsaliye.Parameters.Add("@Matbu_No", SqlDbType.VarChar, 50).Value = TextBox33.Text
            tbl_sgirsaliye.Parameters.Add("@Matbu_Tarihi", SqlDbType.DateTime).Value = DateTimePicker3.Value
            ' Odemeler, and Odeme_Tipi further down, are always written as empty strings from this
            ' form.
            tbl_sgirsaliye.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            ' These Money parameters take the text box contents. The text is converted when the
            ' command runs, so each box must hold a number the current culture can parse.
            tbl_sgirsaliye.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
            tbl_sgirsaliye.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
            tbl_sgirsaliye.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
            tbl_sgirsaliye.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
            tbl_sgirsaliye.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
            tbl_sgirsaliye.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
            ' The totals are written as the text boxes show them, and nothing here recomputes them
            ' from the grid rows. The boxes must be up to date before saving for the header to
            ' agree with its lines.
            tbl_sgirsaliye.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
            ' Without a salesperson, both columns get empty strings. SelectedValue would be
            ' Nothing, and a parameter whose Value is Nothing is treated as not supplied.
            If CboxPlasiyer.Text = Nothing Then
                tbl_sgirsaliye.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                tbl_sgirsaliye.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                ' The code comes from SelectedValue and the name from the displayed Text of the
                ' same combo.
                tbl_sgirsaliye.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                tbl_sgirsaliye.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If
            ' The e-waybill status, envelope and response fields all start empty on every save,
            ' whatever values the earlier set of this IslemNo held.
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            ' Envelope and response dates start at 1900-01-01 and the status and response codes
            ' start empty. The string is converted to DateTime when the command executes.
            tbl_sgirsaliye.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Cevap_Kodu", SqlDbType.VarChar, 50).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Cevap_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            ' Each waybill saved here is written as not cancelled.
            tbl_sgirsaliye.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            ' Spaces are stripped from the scenario text before storing, so "A B" is saved as
            ' "AB".
            tbl_sgirsaliye.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
            ' An unset uuid is stored as an empty string rather than left without a value.
            If uuid = Nothing Then
                ' uuid = Nothing is also True for an empty string in VB, so both cases store "".
                tbl_sgirsaliye.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
            Else
                tbl_sgirsaliye.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = uuid
            End If
            ' Waybill type and label are taken from the combo texts as typed or selected.
            tbl_sgirsaliye.Parameters.Add("@Irsaliye_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
            tbl_sgirsaliye.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = CBoxEtiket.Text
            tbl_sgirsaliye.Parameters.Add("@TeslimAlanAdSoyad", SqlDbType.VarChar, 150).Value = TxtTeslialanadsoyad.Text
            ' The ship-to customer code and name come from their own boxes, so they can differ
            ' from Cari_Kodu and Cari_Adi.
            tbl_sgirsaliye.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
            tbl_sgirsaliye.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
            tbl_sgirsaliye.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            tbl_sgirsaliye.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
            tbl_sgirsaliye.Parameters.Add("@Duzenleyen_AdSoyad", SqlDbType.VarChar, 100).Value = TxtIrsaliyeDuzenleyen.Text
            tbl_sgirsaliye.Parameters.Add("@Arac_Plaka", SqlDbType.VarChar, 50).Value = CBoxAracPlaka.Text
            ' Driver name and surname are saved as they stand, even when only the carrier company
            ' details were filled and these boxes are blank.
            tbl_sgirsaliye.Parameters.Add("@Ad", SqlDbType.VarChar, 100).Value = TxtTasiyiciAd.Text
            tbl_sgirsaliye.Parameters.Add("@Soyad", SqlDbType.VarChar, 100).Value = TxtTasiyiciSoyad.Text
            ' The driver ID number is sized to 11 characters. The carrier tax or ID number at the
            ' Tasiyici_VKN_TCKN parameter uses the same size.
            tbl_sgirsaliye.Parameters.Add("@TCKN_VKN", SqlDbType.VarChar, 11).Value = TxtTasiyiciPersonelTCKN.Text
            ' The four note boxes go to Notlar1 to Notlar4 in order, each sized to 500 characters
            ' by its parameter.
            tbl_sgirsaliye.Parameters.Add("@Notlar1", SqlDbType.VarChar, 500).Value = TxtNot1.Text
            tbl_sgirsaliye.Parameters.Add("@Notlar2", SqlDbType.VarChar, 500).Value = TxtNot2.Text
            tbl_sgirsaliye.Parameters.Add("@Notlar3", SqlDbType.VarChar, 500).Value = TxtNot3.Text
            tbl_sgirsaliye.Parameters.Add("@Notlar4", SqlDbType.VarChar, 500).Value = TxtNot4.Text
            ' The transport date comes from its own picker, separate from the delivery and
            ' shipping dates above.
            tbl_sgirsaliye.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DtTasimaTarihi.Value
            tbl_sgirsaliye.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 250).Value = TxtTasiyiciUnvan.Text
            ' A value longer than the parameter size is cut to 11 characters when sent, the same
            ' as for the driver ID number.
            tbl_sgirsaliye.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TxtTasiyiciVKNTCKN.Text
            ' The company code from the login form scopes every row this save writes, just as it
            ' scopes the closing batch.
            tbl_sgirsaliye.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F=0 marks this header as the current set for IslemNo. It is exactly the state the
            ' closing batch above looks for on the next save of the same transaction.
            tbl_sgirsaliye.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            ' KayitTarihi uses the client clock through Now, while the closing batch stamps closed
            ' rows with the server's GETDATE(). The two times can therefore differ.
            tbl_sgirsaliye.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            tbl_sgirsaliye.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            ' Text is already the SqlCommand default, so this setting does not change how the
            ' statement runs.
            tbl_sgirsaliye.CommandType = CommandType.Text
            tbl_sgirsaliye.Transaction = tran
            ' If this insert fails, the Catch below rolls back the closing batch as well, so the
            ' earlier set stays open with F=0.
            tbl_sgirsaliye.ExecuteNonQuery()


            ' The loop visits every grid row, including a new-row placeholder if the grid shows
            ' one. The placeholder's blank cells fail both tests below, so it is skipped. For
            ' example, a discount row with empty code and name is saved, while a row with code
            ' filled but no name is dropped.
            For a = 0 To DataGridKalemler.RowCount - 1


                ' And binds tighter than Or, so this reads (code and name both filled) Or (code
                ' and name both empty And Tur is "Indirim"). Rows with only one of code or name
                ' are skipped. Blank cells count as empty because Nothing = "" is True in VB.
                If DataGridKalemler.Item("Stok_Kodu", a).Value <> "" And DataGridKalemler.Item("Stok_Adi", a).Value <> "" Or DataGridKalemler.Item("Stok_Kodu", a).Value = "" And DataGridKalemler.Item("Stok_Adi", a).Value = "" And DataGridKalemler.Item("Tur", a).Value = "Indirim" Then

                    ' The statement text is the same for every row. Only the parameter values
                    ' change from line to line.
                    Dim texteirsaliye_kalem1 = "INSERT INTO [TBL_SDIRSALIYE] " & _
                 " ([Irsaliye_Turu] " & _
                 ",[Irsaliye_No] " & _
                 ",[IslemNo] " & _
                 ",[D_Tarih] " & _
                 ",[F_Sevk_Tarihi] " & _
                 "     ,[Tur] " & _
                "       ,[Barkod_Kodu] " & _
                "        ,[Stok_Kodu] " & _
                 "         ,[Stok_Adi] " & _
                 "          ,[Miktar] " & _
                "         ,[Birim] " & _
                "           ,[Birim_Fiyat] " & _
                "           ,[Net_Birim_Fiyat] " & _
                "             ,[Kdv_D_H]" & _
                 "   ,[Dovizli_Birim_Fiyat]  " & _
                 "    ,[Doviz_Turu]  " & _
                 "    ,[Indirim]  " & _
                 "    ,[Kdv]  " & _
                 "     ,[Vergi_Kodu]  " & _
                "     ,[Vergi_Orani]  " & _
                "      ,[ReasonCode]  " & _
                 "     ,[Tutar]  " & _
                 "     ,[Doviz_Tutari]  " & _
                "     ,[Kdv_Tutari]  " & _
                "      ,[Vergi_Tutari]  " & _
                "       ,[Ozel_Hareket_No] " & _
                "           ,[Teslimat_No] " & _
                "            ,[Cikis_Izleme_No] " & _
                "             ,[Siparis_Fis_No] " & _
                "             ,[Siparis_Tarihi] " & _
                  "           ,[Odeme_Sekli] " & _
                  "           ,[Depo_Kodu] " & _
                 "            ,[Depo_Adi] " & _
                "             ,[Puan_Miktar] " & _
                  "          ,[Puan_Deger] " & _
                 "           ,[Sirket_Kodu]  " & _
                  "         ,[Stok_Turu]  " & _
                "           ,[Indirim_Tutar]  " & _
                 "          ,[Kdvli_Tutar]  " & _
                "             ,[Cari_Kodu]  " & _
                "             ,[Cari_Adi] " & _
                 "    ,[F],[ID]) " & _
                "  VALUES " & _
                 " (@Irsaliye_Turu " & _
                 ",@Irsaliye_No " & _
                  ",@IslemNo" & _
                  ",@D_Tarih" & _
                "   ,@F_Sevk_Tarihi " & _
                   ",@Tur       " & _
                  "  ,@Barkod_Kodu      " & _
                  "  ,@Stok_Kodu      " & _
                 "   ,@Stok_Adi    " & _
                  "  ,@Miktar    " & _
                   ",@Birim   " & _
                  "  ,@Birim_Fiyat  " & _
                  "  ,@Net_Birim_Fiyat  " & _
                  "  ,@Kdv_D_H " & _
                 "  ,@Dovizli_Birim_Fiyat" & _
                 "   ,@Doviz_Turu        " & _
                 "   ,@Indirim        " & _
                   ",@Kdv     " & _
                 "   ,@Vergi_Kodu     " & _
                "    ,@Vergi_Orani     " & _
                "    ,@ReasonCode     " & _
                 "   ,@Tutar    " & _
                  "  ,@Doviz_Tutari  " & _
                    ",@Kdv_Tutari " & _
                 "  ,@Vergi_Tutari" & _
                 "   ,@Ozel_Hareket_No         " & _
                 "   ,@Teslimat_No        " & _
                 "   ,@Cikis_Izleme_No       " & _
                 "   ,@Siparis_Fis_No " & _
                  "  ,@Siparis_Tarihi" & _
                  "  ,@Odeme_Sekli  " & _
                   ",@Depo_Kodu " & _
                 "   ,@Depo_Adi" & _
                "    ,@Puan_Miktar      " & _
                  "  ,@Puan_Deger       " & _
                 "   ,@Sirket_Kodu      " & _
                  "  ,@Stok_Turu     " & _
                    ",@Indirim_Tutar " & _
                  "  ,@Kdvli_Tutar    " & _
                  "  ,@Cari_Kodu  " & _
                  "  ,@Cari_Adi " & _
                  "  ,@F,@ID)"


                    ' Each row gets its own command, enlisted in tran below. A failing line undoes
                    ' the header and all earlier lines.
                    Dim tbl_sdirsaliye_kalem1 As SqlCommand = New SqlCommand(texteirsaliye_kalem1, baglanti)
                    Dim yeniId As String
                    ' In VB a Dim without an initializer inside a loop keeps its value between
                    ' iterations. An item row gets a fresh GUID here, and a discount row reuses
                    ' the ID of the last item row before it, so each discount line shares the ID
                    ' of the item it follows. A discount row before any item row gets its own.
                    If DataGridKalemler.Item("Tur", a).Value <> "Indirim" Or yeniId Is Nothing Then
                        ' For example, rows Malzeme, Indirim, Malzeme, Indirim get the IDs G1, G1,
                        ' G2, G2, where G1 and G2 are two fresh GUIDs.
                        yeniId = System.Guid.NewGuid.ToString()
                        tbl_sdirsaliye_kalem1.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = yeniId
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = yeniId
                    End If
                    ' Irsaliye_Turu, Irsaliye_No, IslemNo and both dates repeat the header values.
                    ' This keeps each line matched to its header and to the closing batch, which
                    ' filters on IslemNo.
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                    tbl_sdirsaliye_kalem1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    tbl_sdirsaliye_kalem1.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
                    tbl_sdirsaliye_kalem1.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
                    ' Tur is sent as the cell holds it, with no blank fallback.
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", a).Value
                    ' Each optional cell falls back to an empty string or 0 when blank, so no
                    ' parameter is sent without a value.
                    If DataGridKalemler.Item("Barkod_Kodu", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", a).Value
                    End If
                    If DataGridKalemler.Item("Stok_Kodu", a).Value = Nothing Then
                        ' A discount row has blank code and name, so it stores empty strings here
                        ' and in Stok_Adi.
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", a).Value
                    End If
                    If DataGridKalemler.Item("Stok_Adi", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", a).Value
                    End If
                    ' In VB a number compared with Nothing is compared with 0. A Miktar of 0
                    ' therefore also takes this branch and sends 0, the same value either way.
                    If DataGridKalemler.Item("Miktar", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", a).Value
                    End If
                    If DataGridKalemler.Item("Birim", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", a).Value
                    End If
                    ' Birim_Fiyat may hold the text that FormatNumber wrote in the grid handlers.
                    ' It becomes Money only when the command executes, parsed under the current
                    ' culture.
                    If DataGridKalemler.Item("Birim_Fiyat", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", a).Value
                    End If
                    ' Net unit price is line net over quantity. For example, NetTutar 250 with
                    ' Miktar 10 stores 25. A blank or zero net stores 0 without dividing. Miktar
                    ' must be nonzero whenever NetTutar is set.
                    If DataGridKalemler.Item("NetTutar", a).Value = Nothing Or DataGridKalemler.Item("NetTutar", a).Value = 0 Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("NetTutar", a).Value / DataGridKalemler.Item("Miktar", a).Value
                    End If
                    ' These VarChar columns fall back to 0, which is stored as the text "0" rather
                    ' than an empty string. The same holds for Doviz_Turu, Indirim and Vergi_Orani
                    ' below.
                    If DataGridKalemler.Item("Kdv_D_H", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", a).Value
                    End If
                    If DataGridKalemler.Item("Dovizli_Birim_Fiyat", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", a).Value
                    End If
                    If DataGridKalemler.Item("Doviz_Turu", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", a).Value
                    End If
                    ' The discount cell, editable only on Indirim rows, is sent as text because
                    ' its parameter is VarChar.
                    If DataGridKalemler.Item("Indirim", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", a).Value
                    End If
                    ' Kdv, Tutar and Kdv_Tutari have no blank fallback. These cells must be filled
                    ' on every saved row.
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", a).Value
                    ' Vergi_Kodu and ReasonCode are saved as the grid holds them. The exemption
                    ' prompt raised on cell leave does not block this save when ReasonCode is
                    ' still empty.
                    If DataGridKalemler.Item("Vergi_Kodu", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", a).Value
                    End If
                    If DataGridKalemler.Item("Vergi_Orani", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", a).Value
                    End If
                    If DataGridKalemler.Item("ReasonCode", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", a).Value
                    End If
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", a).Value
                    If DataGridKalemler.Item("Doviz_Tutari", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", a).Value
                    End If
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", a).Value
                    If DataGridKalemler.Item("Vergi_Tutari", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", a).Value
                    End If
                    If DataGridKalemler.Item("Ozel_Hareket_No", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", a).Value
                    End If
                    If DataGridKalemler.Item("Teslimat_No", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", a).Value
                    End If
                    If DataGridKalemler.Item("Cikis_Izleme_No", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", a).Value
                    End If
                    If DataGridKalemler.Item("Siparis_Fis_No", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", a).Value
                    End If
                    ' A line without an order date takes the document date.
                    If DataGridKalemler.Item("Siparis_Tarihi", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtDTarih.Value
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", a).Value
                    End If
                    If DataGridKalemler.Item("Odeme_Sekli", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", a).Value
                    End If
                    If DataGridKalemler.Item("Depo_Kodu", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", a).Value
                    End If
                    If DataGridKalemler.Item("Depo_Adi", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", a).Value
                    End If
                    ' The grid column Puan feeds Puan_Miktar, and Puan_Degeri feeds Puan_Deger.
                    If DataGridKalemler.Item("Puan", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", a).Value
                    End If
                    If DataGridKalemler.Item("Puan_Degeri", a).Value = Nothing Then
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                    Else
                        tbl_sdirsaliye_kalem1.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", a).Value
                    End If
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' Stock type, discount amount and VAT-inclusive amount are always written as
                    ' empty or 0 from this form.
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                    ' Every line carries the header's customer code and name. Each line is written
                    ' with F=0, like the header.
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    tbl_sdirsaliye_kalem1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    tbl_sdirsaliye_kalem1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    tbl_sdirsaliye_kalem1.CommandType = CommandType.Text
                    tbl_sdirsaliye_kalem1.Transaction = tran
                    tbl_sdirsaliye_kalem1.ExecuteNonQuery()
                End If

            Next
                ' Commit runs once, after the last line. The closing updates, header and lines
                ' become visible together or not at all.
                tran.Commit()
            Catch
                ' SqlTransaction.Connection is Nothing once the transaction is finished or no
                ' longer usable, for example after the server has already rolled it back under
                ' XACT_ABORT. Rollback is only called on a live transaction.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                ' Throw rethrows the original exception with its stack. The caller sees the real
                ' database error, and the posting, quote and service steps after this Try do not
                ' run.
                Throw
            End Try
            ' Posting follows the same company flags that the closing batch used. A missing
            ' company row or a NULL flag reads as False, and then nothing is posted.
            Dim izin As Boolean
            ' From here on, commands run after the commit without a Transaction. This is allowed
            ' because no local transaction is pending on baglanti any more. A failure below leaves
            ' the header and lines saved.
            izin = SirketBoolDegeriAl("select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu")
            If izin = True Then
                ' Runs only when the company's Ch_Irs_Degeri flag is set. The same flag decides,
                ' in the closing batch, whether TBLCARIHAR rows of this IslemNo are closed.
                Irsaliyeyi_Cariye_Isle()
            End If
            izin = SirketBoolDegeriAl("select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu")
            If izin = True Then
                ' This step is tied to IrsKalemleriDahil, the flag that controls closing TBLSTHARK
                ' rows in the batch.
                STOK_HAREKETLERINE_ISLE()
            End If
            ' Both the quote header and its lines get the waybill number for the same quote within
            ' the company.
            Dim updateteklif As String = "  UPDATE TBL_SGTEKLIF SET " & _
"Irsaliye_No=@Irsaliye_No " & _
"WHERE Teklif_No=@Teklif_No AND @Teklif_No<>'' AND Sirket_Kodu=@Sirket_Kodu  " & _
"UPDATE TBL_SDTEKLIF SET Irsaliye_No=@Irsaliye_No " & _
"WHERE Teklif_No=@Teklif_No AND @Teklif_No<>'' AND Sirket_Kodu=@Sirket_Kodu"

            ' Both UPDATEs run in one command on the open connection, outside the committed
            ' transaction.
            Dim tbl_teklif_update As SqlCommand = New SqlCommand(updateteklif, baglanti)
            tbl_teklif_update.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar).Value = txtirsaliyeno.Text
            ' A missing quote number is sent as an empty string, because a Nothing value would
            ' leave the parameter unsupplied.
            tbl_teklif_update.Parameters.Add("@Teklif_No", SqlDbType.VarChar).Value = If(teklif_no, "")
            tbl_teklif_update.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            Dim da_teklif_update As SqlDataAdapter
            da_teklif_update = New SqlDataAdapter(tbl_teklif_update)
            ' With an empty quote number, @Teklif_No<>'' is false, so both UPDATEs match no row,
            ' and a waybill not made from a quote changes nothing here. The match uses the
            ' teklif_no field, not the txtteklifno.Text written into the header.
            tbl_teklif_update.ExecuteNonQuery()

            ' This follows the same pattern as the quote update. The service record with this slip
            ' number in the company gets the waybill number, and an empty slip number matches
            ' nothing.
            Dim updateservis As String = " UPDATE TBLSRV SET Irsaliye_No=@Irsaliye_No WHERE Fis_No=@Fis_No AND @Fis_No<>'' AND Sirket_Kodu=@Sirket_Kodu "
            Dim tbl_servis_update As SqlCommand = New SqlCommand(updateservis, baglanti)
            tbl_servis_update.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar).Value = txtirsaliyeno.Text
            ' A missing service slip number is sent as an empty string, for the same reason as the
            ' quote number.
            tbl_servis_update.Parameters.Add("@Fis_No", SqlDbType.VarChar).Value = If(servis_no, "")
            tbl_servis_update.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            Dim da_servis_update As SqlDataAdapter
            da_servis_update = New SqlDataAdapter(tbl_servis_update)
            tbl_servis_update.ExecuteNonQuery()
            ' Opens the design picker right after a successful save, listing the company's
            ' Irsaliye print designs for the waybill just written.
            Dizayn_Ac()

            ' After a save the button stays disabled. A second click would close the set just
            ' written and insert it again.
            BtnKaydet.Enabled = False
            ' Reloads the waybill list so the new record appears there.
            FrmIrsaliyeler.YeniLoad()

        End If
    End Sub

    Private Function SirketBoolDegeriAl(sorgu As String) As Boolean
        ' Using disposes the command when the function returns, including on the early Return
        ' False.
        Using komut As New SqlCommand(sorgu, baglanti)
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
            Dim sonuc As Object = komut.ExecuteScalar()
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return False
            ' A value that CBool cannot convert, such as non-numeric text, raises
            ' InvalidCastException to the caller.
            Return CBool(sonuc)
        End Using
    End Function

End Class
