Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits Form

    ''' <summary>
    ''' Saves the header and lines of the invoice on screen under TxtIslemNo. Although named
    ''' Button9_Click, it handles BtnKaydet.Click. Nothing is written unless the account code and
    ''' invoice number are filled and the user confirms.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' kayit receives the MsgBox result as an Integer, so it can be compared directly with the
        ' vbYes constant. Nothing else in this method reads it.
        Dim kayit As Integer
        ' i is the index for all three validation loops. Each For resets it to 0, so no loop
        ' depends on where the previous one stopped.
        Dim i As Integer

        ' The account check comes first. When both the account code and the invoice number are
        ' empty, the user sees only the account message on this click. A code made of spaces has a
        ' length above zero and passes.
        If Len(txtcarikod.Text) = 0 Then
            ' Showing the message is the whole effect of this branch. All the saving work sits in
            ' the Else parts, so the handler ends once the box is closed.
            MsgBox("Lütfen Cari Seçiniz...", , "Cyletix Yazılım")
        Else
            ' Reached only when an account code is present. An empty invoice number stops the
            ' click before any prompt or database work.
            If Len(TxtFaturaNo.Text) = 0 Then
                ' The user has to type an invoice number and click again. Nothing on the form is
                ' cleared.
                MsgBox("Lütfen Fatura No Giriniz...", , "Cyletix Yazılım")
            Else
                ' Only a Yes answer continues; any other reply leaves the handler without writing.
                kayit = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & _
                     Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbYesNo + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                ' The box has a Help button as well as Yes and No. Only the Yes result enters the
                ' checks and the save below.
                If kayit = vbYes Then

                    ' Count - 2 leaves out the last grid row, which is the empty new-row entry
                    ' when the grid allows adding rows. Discount ("Indirim") rows are exempt. A
                    ' Yes answer ends this check at the first hit, so later rows with the same gap
                    ' are not asked about. A No answer leaves before anything is written.
                    For i = 0 To (DataGridkalemler.Rows.Count - 2)

                        ' The cell values are compared late bound. A cell that was never filled
                        ' holds Nothing, which compares equal to "" here, so an untouched Birim
                        ' cell also raises the prompt. A Tur of Nothing compares unequal to
                        ' "Indirim", so such a row is still checked. And evaluates both sides, so
                        ' both cells are read on every row.
                        If DataGridkalemler.Item("Birim", i).Value = "" And DataGridkalemler.Item("Tur", i).Value <> "Indirim" Then

                            ' uyari is assigned here but not declared in this method; within it,
                            ' it only carries the answer to the next If. The text names the
                            ' executable path and the module, so the user can tell where the
                            ' warning came from.
                            uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & _
                                 Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                            If uyari = vbYes Then
                                Exit For
                            Else
                                ' Leaving here means the flagging batch has been neither built nor
                                ' run, so the database is untouched. After correcting the grid and
                                ' clicking again, all three checks start over from row 0.
                                Exit Sub
                            End If
                        End If

                    Next
                    ' Same pattern for quantity: the first non-discount row whose Miktar equals
                    ' "0" triggers the prompt, and Yes skips checking the remaining rows.
                    For i = 0 To (DataGridkalemler.Rows.Count - 2)

                        ' The test is against the text "0". A numeric 0 in the cell also matches,
                        ' because the late-bound comparison turns "0" into a number. An empty cell
                        ' is treated as "" and does not match, so a row with no quantity at all
                        ' passes this check.
                        If DataGridkalemler.Item("Miktar", i).Value = "0" And DataGridkalemler.Item("Tur", i).Value <> "Indirim" Then

                            ' The checks run in this order: unit, then quantity, then price. A row
                            ' missing all three can bring up three prompts in a row, one per loop,
                            ' each needing Yes.
                            uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & _
                                 Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                            If uyari = vbYes Then
                                Exit For
                            Else
                                ' A No here throws away the Yes already given to the unit prompt.
                                ' The next click asks again from the start.
                                Exit Sub
                            End If
                        End If

                    Next
                    ' Same pattern for unit price, compared with the number 0 rather than a
                    ' string. This is the last check before anything is written.
                    For i = 0 To (DataGridkalemler.Rows.Count - 2)

                        ' Compared with the number 0, an empty cell holding Nothing converts to 0
                        ' and matches. A row whose price was never entered therefore raises the
                        ' prompt just like one holding 0, unless its Tur is "Indirim".
                        If DataGridkalemler.Item("Birim_Fiyat", i).Value = 0 And DataGridkalemler.Item("Tur", i).Value <> "Indirim" Then

                            ' A Yes here is the last confirmation. From this point the method goes
                            ' on to the lock check and the database writes without asking again.
                            uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & _
                                 Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbYesNo + vbCritical + vbQuestion + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                            If uyari = vbYes Then
                                Exit For
                            Else
                                Exit Sub
                            End If
                        End If

                    Next
                    ' sorgula holds the T-SQL batch text. The parameters it names are bound to cmd
                    ' below.
                    Dim sorgula As String
                    ' When a live header (F=0) already exists for this IslemNo and company, this
                    ' batch flags the related account movements, header, lines, stock movements
                    ' and cash transactions with F=1. The inserts below then add the new version
                    ' with F=0, so saving again under the same IslemNo replaces the live rows
                    ' instead of adding a second live set. This batch runs after the account lock
                    ' check, in one transaction with the header and line inserts below.
                    sorgula = "declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=" & _
                    "(select count(IslemNo) from tbl_Agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & _
                    " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
                      " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
                      " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " & _
                      " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
                      " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr & _
                      " end COMMIT TRAN"
                    ' The command is created on the shared connection baglanti before the lock
                    ' check, but it only runs inside the transaction further down. A locked
                    ' account therefore exits without running it. baglanti must already be open,
                    ' because BeginTransaction and ExecuteNonQuery both fail on a closed
                    ' SqlConnection.
                    Dim cmd As New SqlClient.SqlCommand(sorgula, baglanti)
                    ' @IslemNo ties the count and all five UPDATE statements to the invoice on
                    ' screen. An empty TxtIslemNo would only match rows saved with an empty
                    ' IslemNo.
                    cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar).Value = TxtIslemNo.Text
                    ' The branch code from the login form limits every UPDATE to this company. The
                    ' same IslemNo under another Sirket_Kodu is left as it is.
                    cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar).Value = FrmGiris.txtsubekodu.Text
                    ' The user name is stamped on the rows the batch flags, next to the server
                    ' time from GETDATE().
                    cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar).Value = FrmGiris.TxtKullaniciAdi.Text

                    ' carikilit starts as Nothing. If strdeger_al leaves it unassigned, Nothing
                    ' compares equal to "" in the next If, so a missing account row takes the
                    ' warning path rather than the locked path.
                    Dim carikilit As String
                    ' Single quotes are doubled so both values stay inside their SQL string
                    ' literals.
                    strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' And Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Kilit", "", carikilit)

                    ' An empty lock value only shows a warning; the save still goes on.
                    If carikilit = "" Then

                        ' This is informational only. After OK the code falls through past End If
                        ' to BeginTransaction and saves as if the account were unlocked.
                        MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & _
                                 Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbInformation + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                    Else

                        ' A locked account ("Etkin") clears the account fields and stops before
                        ' the header is written.
                        If carikilit = "Etkin" Then
                            ' Only the exact value "Etkin" blocks the save. Any other non-empty
                            ' value lets it go on.
                            MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & _
                                    Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Fiyat Farkı Faturası", vbInformation + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                            ' With the code cleared, the next click stops at the first Len check
                            ' until another account is chosen.
                            txtcarikod.Text = ""
                            ' The name is cleared together with the code, so the form does not
                            ' show a name without a code.
                            txtcariadi.Text = ""
                            ' This exit comes before BeginTransaction, so no transaction is left
                            ' open and the flagging batch has not run.
                            Exit Sub
                        End If
                    End If

                    ' While this local transaction is pending, SqlClient requires every command
                    ' run on baglanti to have its Transaction set to tran. That is why cmd, Cmd
                    ' and each cmd2 are given it before they execute.
                    Dim tran As SqlClient.SqlTransaction = baglanti.BeginTransaction()
                    ' The Try spans the flagging batch, the header insert and the line loop, so a
                    ' failure in any of them rolls all of them back together.
                    Try
                    ' cmd still holds the flagging batch here. The transaction has to be assigned
                    ' before ExecuteNonQuery.
                    cmd.Transaction = tran
                    ' The flagging has to run before the inserts. Run afterwards, the count would
                    ' find the new header and the updates would flag it. The TBL_ADFATURA update
                    ' has no F filter, so it would flag the new lines too, leaving no live version
                    ' at all.
                    cmd.ExecuteNonQuery()

                    ' kaydet and the Kaydet assigned below are one variable, since VB names ignore
                    ' case.
                    Dim kaydet As String

                    ' yenile3 is the row index for the line loop. Declaring it here keeps it
                    ' outside the inner Try.
                    Dim yenile3 As Integer

                    Dim fatura As New BindingSource
                    Dim ds1 As New DataSet
                    ' Each column in the list is paired by position with a parameter of the same
                    ' name in VALUES. Adding a column means adding it to both lists and adding a
                    ' matching Parameters.Add below.
                    Kaydet = "INSERT INTO [TBL_AGFATURA]" & _
                    "   ([Fatura_Turu]" & _
                    "   ,[IslemNo]" & _
                    "   ,[Fatura_No]" & _
                    "   ,[Irsaliye_No]" & _
                    "   ,[Tarih]" & _
                    "   ,[Irsaliye_Tarihi]" & _
                    "   ,[Zaman]" & _
                    "   ,[Cari_Kodu]" & _
                    "   ,[Cari_Adi]" & _
                    "   ,[Odemeler] " & _
                    "   ,[Ticari_Islem_G]" & _
                    "  ,[Kdv_Muafiyet_Kodu]" & _
                    "   ,[Otv_Muafiyet_Kodu]" & _
                    "   ,[T_Masraf]" & _
                    "   ,[T_Indirim] " & _
                    "   ,[T_Tutar] " & _
                    "   ,[T_Ek_Vergiler]" & _
                    "   ,[T_Kdv]" & _
                    "   ,[T_Tevkifat]" & _
                    "   ,[Net_Tutar] " & _
                    "   ,[Kasa_Kodu]" & _
                    "   ,[Kasa_Adi] " & _
                    "  ,[Plasiyer_Kodu]" & _
                    "   ,[Plasiyer_Adi]" & _
                    "   ,[Cevap_Durum_Kodu]" & _
                    "   ,[Cevap_Durum_Aciklamasi]" & _
                    "   ,[Cevap_Durum_Aciklamasi_Detay]" & _
                    "   ,[Fatura_Cevabi]" & _
                    "   ,[Fatura_Cevap_Notu]" & _
                    "   ,[Fatura_Cevap_Tarihi]" & _
                    "   ,[Fatura_Durum_Kodu]" & _
                    "   ,[Fatura_Durum_Aciklamasi]" & _
                    "   ,[Fatura_Durum_Aciklamasi_Detay]" & _
                    "   ,[Zarf_No]" & _
                    "   ,[Zarf_Tarihi]" & _
                    "   ,[Iptal] " & _
                    "   ,[Senaryo] " & _
                    "  ,[UUID]  " & _
                    " ,[Fatura_Tipi]           " & _
                    "  ,[Sevk_Cari_Kodu]           " & _
                    "   ,[Sevk_Cari_Adi]           " & _
                    "   ,[Irsaliye_Turu]           " & _
                    "   ,[Odeme_Tipi]           " & _
                    "   ,[Aciklama]           " & _
                    "   ,[Notlar1]           " & _
                    "   ,[Notlar2]           " & _
                    "   ,[Notlar3]           " & _
                    "   ,[Notlar4]           " & _
                    "   ,[Yaziyla_Tutar] " & _
                    " ,[Sirket_Kodu] " & _
                    "  ,[F] " & _
                    "  ,[Kullanici] " & _
                    "  ,[KayitTarihi])" & _
                    " " & _
                    " VALUES     " & _
                    " (@Fatura_Turu   " & _
                    " ,@IslemNo   " & _
                    " ,@Fatura_No  " & _
                    " ,@Irsaliye_No " & _
                    " ,@Tarih  " & _
                    " ,@Irsaliye_Tarihi        " & _
                    " ,@Zaman      " & _
                    " ,@Cari_Kodu     " & _
                    " ,@Cari_Adi    " & _
                    " ,@Odemeler   " & _
                    " ,@Ticari_Islem_G  " & _
                    " ,@Kdv_Muafiyet_Kodu  " & _
                    " ,@Otv_Muafiyet_Kodu  " & _
                    " ,@T_Masraf  " & _
                    " ,@T_Indirim      " & _
                    " ,@T_Tutar     " & _
                    " ,@T_Ek_Vergiler    " & _
                    " ,@T_Kdv   " & _
                    " ,@T_Tevkifat   " & _
                    " ,@Net_Tutar   " & _
                    " ,@Kasa_Kodu  " & _
                    " ,@Kasa_Adi   " & _
                    " ,@Plasiyer_Kodu   " & _
                    " ,@Plasiyer_Adi   " & _
                    " ,@Cevap_Durum_Kodu  " & _
                    " ,@Cevap_Durum_Aciklamasi  " & _
                    " ,@Cevap_Durum_Aciklamasi_Detay  " & _
                    " ,@Fatura_Cevabi  " & _
                    " ,@Fatura_Cevap_Notu  " & _
                    " ,@Fatura_Cevap_Tarihi  " & _
                    " ,@Fatura_Durum_Kodu  " & _
                    " ,@Fatura_Durum_Aciklamasi  " & _
                    " ,@Fatura_Durum_Aciklamasi_Detay  " & _
                    " ,@Zarf_No  " & _
                    " ,@Zarf_Tarihi  " & _
                    " ,@Iptal  " & _
                    " ,@Senaryo   " & _
                    " ,@UUID   " & _
                    " ,@Fatura_Tipi            " & _
                    " ,@Sevk_Cari_Kodu            " & _
                    " ,@Sevk_Cari_Adi            " & _
                    " ,@Irsaliye_Turu            " & _
                    " ,@Odeme_Tipi            " & _
                    " ,@Aciklama            " & _
                    " ,@Notlar1            " & _
                    " ,@Notlar2            " & _
                    " ,@Notlar3            " & _
                    " ,@Notlar4            " & _
                    " ,@Yaziyla_Tutar  " & _
                    " ,@Sirket_Kodu   " & _
                    " ,@F   " & _
                    " ,@Kullanici   " & _
                    " ,@KayitTarihi)  "

                    ' Cmd is the same variable as cmd above, because VB names ignore case; the
                    ' flagging command is replaced here.
                    Cmd = New SqlClient.SqlCommand(Kaydet, baglanti)
                    ' The header's Fatura_Turu is always the text "13" on this form.
                    Cmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "13"
                    ' This is the same IslemNo the flagging batch used, so the new header takes
                    ' the place of the one just flagged.
                    Cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    Cmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                    Cmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtIrsaliyeno.Text
                    ' The picker's Value carries its time part as well as the date. The same value
                    ' goes into each line's Tarih.
                    Cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                    Cmd.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value
                    ' Zaman is taken from TextBox2, with a declared size of 10.
                    Cmd.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text
                    Cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                    Cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                    ' Odemeler is always written empty from this form, and so are Kasa_Kodu and
                    ' Kasa_Adi below.
                    Cmd.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
                    Cmd.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                    Cmd.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text
                    ' The totals go in as text and are converted to Money only when the command
                    ' runs.
                    Cmd.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
                    ' Text that is not a number in any total box, for example an empty
                    ' TxtToplamIndirim, makes the conversion fail when the header insert runs. The
                    ' exception reaches the outer Catch, which also rolls back the flagging, so
                    ' the previous live version stays live.
                    Cmd.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
                    Cmd.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
                    Cmd.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
                    Cmd.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
                    Cmd.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
                    ' Net_Tutar is taken from the form as shown. It is not recomputed from the
                    ' lines here.
                    Cmd.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
                    Cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
                    ' With no salesperson text, code and name are saved empty. Otherwise the code
                    ' comes from SelectedValue and the name from the visible text.
                    If CboxPlasiyer.Text = vbNullString Then
                        ' vbNullString is Nothing, and a Text of "" compares equal to it, so an
                        ' empty combo box takes this branch.
                        Cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                        Cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                    Else
                        ' The code comes from the combo box's SelectedValue, not from the text the
                        ' user sees.
                        Cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                        ' The name is given size 50 here, against 250 for Cari_Adi.
                        Cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
                    End If

                    ' Reply, status and envelope fields start empty, with 1900-01-01 in their date
                    ' columns and Iptal False. The date strings are converted to DateTime when the
                    ' command runs.
                    Cmd.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                    Cmd.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                    Cmd.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
                    Cmd.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                    Cmd.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
                    Cmd.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
                    Cmd.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
                    Cmd.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
                    Cmd.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
                    Cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
                    ' Fatura_Tipi is whatever text ComboBox6 shows, whether selected or typed.
                    Cmd.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
                    Cmd.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = ""
                    ' TextBox30 supplies Irsaliye_Turu and TextBox31 below supplies Aciklama. The
                    ' note fields and Yaziyla_Tutar are written empty.
                    Cmd.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
                    Cmd.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
                    Cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
                    Cmd.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
                    Cmd.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
                    Cmd.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
                    Cmd.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
                    Cmd.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
                    ' This is the same branch code the flagging batch uses, so a later save under
                    ' this IslemNo finds this header.
                    Cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' F=0 marks the header live. The flagging batch only looks for F=0 headers, so
                    ' a different value here would keep this invoice from being flagged on the
                    ' next save.
                    Cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    ' Kullanici is the logged-in user's name from the login form, as in the
                    ' flagging batch.
                    Cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    ' Now reads the client's clock, while the flagging batch stamps its rows with
                    ' the server's GETDATE(). The two KayitTarihi values of one save can therefore
                    ' differ.
                    Cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    ' Text is already the default CommandType. Setting it changes nothing for this
                    ' plain INSERT.
                    Cmd.CommandType = CommandType.Text
                    ' Without this assignment the insert would be rejected, because tran is
                    ' pending on baglanti.
                    Cmd.Transaction = tran

                    ' The header row goes in before any line. If this insert throws, no line is
                    ' written and the Catch also rolls back the flagging.
                    Cmd.ExecuteNonQuery()

                    ' Take three filled rows plus the grid's new row: RowCount is 4 and the loop
                    ' below visits 0 to 4. Rows 0 to 2 are tested. Row 3, the new row with every
                    ' cell Nothing, fails both parts of the row filter. Index 4 raises the
                    ' exception that is caught.
                    Dim yenile As Integer = DataGridkalemler.RowCount


                    ' The loop runs up to RowCount itself, one index past the last row. Reading
                    ' that index raises ArgumentOutOfRangeException, which the empty Catch below
                    ' absorbs, so that pass writes nothing. The same exception on any real row
                    ' skips that row without a message.
                    For yenile3 = 0 To yenile
                        ' Only ArgumentOutOfRangeException is caught per row. Any other exception
                        ' from a row, such as a failed insert, reaches the outer Catch, which
                        ' rolls back the header and every line already written.
                        Try
                            ' A row is written when it has both a stock code and a stock name, or
                            ' when both are empty and Tur is "Indirim". A row with only one of the
                            ' two filled is left out.
                            If (DataGridkalemler.Item("Stok_Kodu", yenile3).Value <> "" And DataGridkalemler.Item("Stok_Adi", yenile3).Value <> "") Or _
                                (DataGridkalemler.Item("Stok_Kodu", yenile3).Value = "" And DataGridkalemler.Item("Stok_Adi", yenile3).Value = "" And DataGridkalemler.Item("Tur", yenile3).Value = "Indirim") Then


                                ' Kaydet2 is rebuilt for each row that is written. As in the
                                ' header insert, each column is matched by position with a
                                ' parameter, ending with F and ID.
                                Dim Kaydet2 = "INSERT INTO [TBL_ADFATURA] " & _
                 " ([Fatura_Turu]    ,[IslemNo]    ,[Fatura_No]     ,[Irsaliye_No]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat] " & _
                  "  ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[vergi_Kodu]       ,[vergi_Orani]       ,[ReasonCode]        ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]            ,[Ozel_Hareket_No] " & _
                  " ,[Teslimat_No]   ,[Cikis_Izleme_No]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]      ,[Odeme_Sekli]         ,[Depo_Kodu]          ,[Depo_Adi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar] " & _
                   "      ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID])  VALUES     (@Fatura_Turu   ,@IslemNo   ,@Fatura_No  ,@Irsaliye_No " & _
                      ",@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat " & _
                      ",@Doviz_Turu         ,@Indirim        ,@Kdv       ,@vergi_Kodu      ,@vergi_Orani      ,@reasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@vergi_Tutari " & _
                      ",@Ozel_Hareket_No          ,@Teslimat_No         ,@Cikis_Izleme_No        ,@Siparis_Fis_No       ,@Siparis_Tarihi      ,@Odeme_Sekli   ,@Depo_Kodu  ,@Depo_Adi " & _
                      ",@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"

                                Dim cmd2 As SqlClient.SqlCommand
                                ' A new command is created for each row, so the previous row's
                                ' parameter names are not added a second time to the same
                                ' collection.
                                cmd2 = New SqlClient.SqlCommand(Kaydet2, baglanti)
                                Dim sonID As String
                                ' A discount row reuses sonID from the last non-discount line
                                ' saved before it in this click, or gets its own ID when no such
                                ' line came before it. A VB local declared without an
                                ' initializer keeps its value across loop passes, so grid row
                                ' order decides which line a discount shares its ID with.
                                If DataGridkalemler.Item("Tur", yenile3).Value <> "Indirim" OrElse sonID Is Nothing Then
                                    ' Take rows in the order product A, discount, product B,
                                    ' discount. A gets a new GUID g1, the first discount reuses
                                    ' g1, B gets g2 and the second discount reuses g2. A discount
                                    ' in the first written row gets a GUID of its own. A GUID
                                    ' string is 36 characters, within the size of 50.
                                    sonID = Guid.NewGuid().ToString()
                                    cmd2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = sonID
                                Else
                                    cmd2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = sonID
                                End If

                                ' Kept equal to the "13" written for the header, so header and
                                ' lines carry the same Fatura_Turu.
                                cmd2.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "13"
                                ' Lines carry the header's IslemNo, so the TBL_ADFATURA update in
                                ' the flagging batch reaches them on the next save.
                                cmd2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                                cmd2.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                                ' Lines store an empty Irsaliye_No even though the header stores
                                ' txtIrsaliyeno.Text.
                                cmd2.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = ""
                                ' Each line's Tarih is the invoice date from the picker, not a
                                ' grid cell.
                                cmd2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                                ' Tur has no fallback. A row with a stock code and name passes the
                                ' filter whatever its Tur. If Tur is Nothing, this parameter
                                ' carries no value and the insert throws, which rolls back the
                                ' whole save.
                                cmd2.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Tur", yenile3).Value
                                ' From here on, an empty cell falls back to "" for text columns
                                ' and 0 for numeric or code columns.
                                If DataGridkalemler.Item("Barkod_Kodu", yenile3).Value = Nothing Then
                                    ' A cell holding "" also compares equal to Nothing and takes
                                    ' this branch. Either way the stored value is "".
                                    cmd2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Barkod_Kodu", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Stok_Kodu", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Stok_Kodu", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Stok_Adi", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridkalemler.Item("Stok_Adi", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Miktar", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                                Else
                                    ' Miktar is sent as Real. A number, or numeric text, in the
                                    ' cell is converted when the insert runs. Text that is not a
                                    ' number makes the insert throw and the save roll back.
                                    cmd2.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridkalemler.Item("Miktar", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Birim", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Birim", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Birim_Fiyat", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                                Else
                                    ' Birim_Fiyat goes in as Money and is converted when the
                                    ' insert runs, like the header totals.
                                    cmd2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridkalemler.Item("Birim_Fiyat", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Kdv_D_H", yenile3).Value = Nothing Then
                                    ' Kdv_D_H is a VarChar parameter, so the fallback 0 is stored
                                    ' as the text "0". Doviz_Turu, Indirim and Vergi_Orani below
                                    ' do the same.
                                    cmd2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Kdv_D_H", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Dovizli_Birim_Fiyat", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridkalemler.Item("Dovizli_Birim_Fiyat", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Doviz_Turu", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Doviz_Turu", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Indirim", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Indirim", yenile3).Value
                                End If

                                ' Kdv has no fallback; the cell value is passed as it is.
                                cmd2.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridkalemler.Item("Kdv", yenile3).Value
                                If DataGridkalemler.Item("Vergi_Kodu", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Vergi_Kodu", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Vergi_Orani", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                                Else
                                    cmd2.Parameters.Add("@vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Vergi_Orani", yenile3).Value
                                End If
                                If DataGridkalemler.Item("ReasonCode", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("ReasonCode", yenile3).Value
                                End If

                                ' Tutar and Kdv_Tutari below pass the cell value with no fallback.
                                cmd2.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridkalemler.Item("Tutar", yenile3).Value
                                If DataGridkalemler.Item("Doviz_Tutari", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridkalemler.Item("Doviz_Tutari", yenile3).Value
                                End If
                                ' When Tutar or Kdv_Tutari is empty, the parameter value is
                                ' Nothing and SqlClient does not send the parameter, so the insert
                                ' fails with a SqlException. That is not the exception caught per
                                ' row, so the whole save rolls back. The same holds for an empty
                                ' Kdv cell.
                                cmd2.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridkalemler.Item("Kdv_Tutari", yenile3).Value
                                If DataGridkalemler.Item("Vergi_Tutari", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@vergi_Tutari", SqlDbType.Money).Value = 0
                                Else
                                    cmd2.Parameters.Add("@vergi_Tutari", SqlDbType.Money).Value = DataGridkalemler.Item("Vergi_Tutari", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Ozel_Hareket_No", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Ozel_Hareket_No", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Teslimat_No", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Teslimat_No", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Cikis_Izleme_No", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Cikis_Izleme_No", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Siparis_Fis_No", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Siparis_Fis_No", yenile3).Value
                                End If
                                ' An empty order date falls back to the invoice date.
                                If DataGridkalemler.Item("Siparis_Tarihi", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                                Else
                                    cmd2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridkalemler.Item("Siparis_Tarihi", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Odeme_Sekli", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Odeme_Sekli", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Depo_Kodu", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Depo_Kodu", yenile3).Value
                                End If
                                If DataGridkalemler.Item("Depo_Adi", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                                Else
                                    cmd2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridkalemler.Item("Depo_Adi", yenile3).Value
                                End If
                                ' The grid column Puan feeds Puan_Miktar, and Puan_Degeri feeds
                                ' Puan_Deger.
                                If DataGridkalemler.Item("Puan", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridkalemler.Item("Puan", yenile3).Value
                                End If

                                If DataGridkalemler.Item("Puan_Degeri", yenile3).Value = Nothing Then
                                    cmd2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                                Else
                                    cmd2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridkalemler.Item("Puan_Degeri", yenile3).Value
                                End If

                                ' The line's Sirket_Kodu matches the header's and the flagging
                                ' batch's, so a later save finds these lines.
                                cmd2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                                ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are always written as
                                ' "" and 0. They are not taken from the grid.
                                cmd2.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                                cmd2.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                                cmd2.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                                ' Every line repeats the header's account code and name from the
                                ' form, not from the grid.
                                cmd2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                                cmd2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                                ' Lines start live with F=0, like the header.
                                cmd2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0

                                cmd2.CommandType = CommandType.Text
                                ' This is needed for each cmd2, as for the header, because tran is
                                ' still pending.
                                cmd2.Transaction = tran
                                ' Each written row is inserted at once, but it becomes permanent
                                ' only at the Commit below.
                                cmd2.ExecuteNonQuery()

                            End If

                        Catch ex As ArgumentOutOfRangeException
                        End Try

                    Next
                    ' Commit is reached only when the loop ends normally, including the final pass
                    ' whose exception is caught. After it, the flagged old rows and the new live
                    ' rows are permanent together.
                    tran.Commit()
                    Catch
                    ' Rollback undoes the flagging, the header and any lines written so far,
                    ' leaving the database as it was before the click.
                    tran.Rollback()
                    ' Throw rethrows the same exception, so the handler ends here. The posting
                    ' call, the form's closing and the list refresh below do not run, and the form
                    ' stays open with its data.
                    Throw
                    End Try

                    ' Posting runs only after the header and every line have been written.
                    FATURAYI_CARIYE_ISLE()
                    ' Close does not end this handler; the statements after it still run.
                    Me.Close()
                    ' pcount, psay and cons are set to 0 only on the successful path. A
                    ' rolled-back save rethrows before reaching them.
                    pcount = 0
                    psay = 0
                    cons = 0
                    ' The invoice list is refreshed last, after the new rows exist.
                    FrmFaturalar.Yenile()
                End If
            End If
        End If
    End Sub

End Class
