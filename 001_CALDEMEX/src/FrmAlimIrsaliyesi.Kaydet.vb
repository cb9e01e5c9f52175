' Saves the waybill on this form to SQL Server when the save button is clicked. The F column acts
' as a "current record" marker: the new header and lines are written with F=0, and a later save of
' the same IslemNo first sets every earlier F=0 row to 1, so only the latest save stays at 0.
' SirketAyariOku reads two company flags that control both what that batch also flags and which
' posting routines run after the commit. All commands share baglanti and take the company code and
' user name from FrmGiris.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form
#Region "Kaydet"

    ''' <summary>
    ''' Saves in this order: checks the customer lock, finalizes earlier drafts of this IslemNo,
    ''' inserts the header, inserts each line, posts according to company settings, refreshes the
    ''' list and closes. Every statement runs on the shared connection baglanti, which must already
    ''' be open. The draft batch and the header and line inserts share one transaction; the
    ''' postings that follow are separate statements.
    ''' </summary>
    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' The batch acts only when at least one F=0 header exists for this IslemNo and company. If
        ' none exists, it does nothing. The header and line rows are always flagged. TBLCARIHAR
        ' rows are flagged only when the company's Ch_Irs_Degeri is 1, and TBLSTHARK rows only
        ' when IrsKalemleriDahil is 1, because @izin is reloaded before each update. XACT_ABORT ON
        ' makes any runtime error abort the whole transaction. The inner BEGIN TRAN/COMMIT only
        ' raises and lowers the nesting count, so the client transaction begun later still decides
        ' the final commit.
        Dim Sorgu1 = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from tbl_AGIRSALIYE where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & "  UPDATE TBL_AGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() " & "WHERE IslemNo=@IslemNo  AND F=0  AND Sirket_Kodu=@Sirket_Kodu  " & " UPDATE TBL_ADIRSALIYE SET F='1' " & "WHERE IslemNo=@IslemNo  AND F=0  AND Sirket_Kodu=@Sirket_Kodu  " & " declare @izin bit  " & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu)  " & " UPDATE TBLCARIHAR SET F='1'" & " ,Kullanici=@Kullanici,KayitTarihi=GETDATE() " & "WHERE IslemNo=@IslemNo AND @izin=1 AND F=0  AND Sirket_Kodu=@Sirket_Kodu " & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0  AND Sirket_Kodu=@Sirket_Kodu  " & vbCr & " end COMMIT TRAN"

        ' The command is built here but not run until it has been given the transaction.
        Dim komut61 As New SqlCommand(Sorgu1, baglanti)
        komut61.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        komut61.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komut61.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text

        Dim Binddd As New BindingSource
        Dim Ds3 As New DataSet
        ' The customer row must match code, name and company together. If the name box was edited
        ' after picking a customer, no row comes back and the check below treats it as no customer
        ' selected.
        Dim Sorgu3 = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Cari_Adi=@Cari_Adi And Sirket_Kodu=@Sirket_Kodu"
        Dim Cmd3 As New SqlCommand(Sorgu3, baglanti)
        Cmd3.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
        Cmd3.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
        Cmd3.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim Da3 As New SqlDataAdapter(Cmd3)
        Da3.Fill(Ds3, "TBLCARI")
        Binddd.DataSource = Ds3.Tables("TBLCARI")
        ' The row is shown in DataGridView7 only so that its Kilit cell can be read by column
        ' name.
        DataGridView7.DataSource = Binddd
        DataGridView7.Refresh()

        Try
            ' With no matching customer the grid has no row 0, so reading the cell throws
            ' ArgumentOutOfRangeException and the Catch below handles it. Any Kilit value other
            ' than "Etkin" lets the save go on.
            If DataGridView7.Item("Kilit", 0).Value = "Etkin" Then
                Dim yanit1 As Integer
                yanit1 = MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Alım Irsaliyesi", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.Information, "© Cyletix Yazılım")
                TxtCarikod.Text = ""
                Txtcariadi.Text = ""
                ' Leaves before the draft finalization runs and before any header or line is
                ' inserted.
                Exit Sub
            Else
            End If
        Catch ex As ArgumentOutOfRangeException
            ' Nothing has been written yet at this point, so leaving needs no rollback.
            Dim yanit1 As Integer
            yanit1 = MsgBox("Uyarı : " & vbCr & "Hata Oluştu.Lütfen Cari Seçiniz" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Alım Irsaliyesi", MsgBoxStyle.MsgBoxHelp Or MsgBoxStyle.Information, "© Cyletix Yazılım")
            Exit Sub
        End Try
        ' BeginTransaction needs baglanti to be open already. Everything up to tran.Commit either
        ' commits together or is rolled back together.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        ' While a local transaction is pending on the connection, SqlClient refuses to run a
        ' command whose Transaction is not set. So each command in this block is given tran before
        ' it executes.
        komut61.Transaction = tran
        ' The earlier drafts are flagged before the insert. If the insert ran first, the new F=0
        ' header would also match the batch's F=0 filter and be flagged.
        komut61.ExecuteNonQuery()

#Region "Insert"
        Dim Sorgu = "INSERT INTO [TBL_AGIRSALIYE] ([Irsaliye_Turu] ,[IslemNo] ,[Irsaliye_No] ,[D_Tarih] ,[F_Sevk_Tarihi] ,[Zaman] ,[Cari_Kodu] ,[Cari_Adi] ,[Odemeler] ,[Ticari_Islem_G] ,[T_Masraf] ,[T_Indirim] ,[T_Tutar] ,[T_Ek_Vergiler] ,[T_Kdv] ,[T_Tevkifat] ,[Net_Tutar] ,[Plasiyer_Kodu] ,[Plasiyer_Adi] " &
       " ,[Senaryo] " &
       "  ,[UUID] " &
       "  ,[Irsaliye_Tipi] " &
       "           ,[Sevk_Cari_Kodu] " & vbCr &
       "           ,[Sevk_Cari_Adi] " & vbCr &
       "           ,[Odeme_Tipi] " & vbCr &
       "           ,[Aciklama] " & vbCr &
       "           ,[Tasima_Tarihi] " & vbCr &
       "           ,[Tasiyici_Unvan] " & vbCr &
       "           ,[Tasiyici_VKN_TCKN] " & vbCr & ",[Sirket_Kodu] ,[F] ,[Kullanici] ,[KayitTarihi]) " &
       "VALUES (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi " &
       ",@Zaman  ,@Cari_Kodu  ,@Cari_Adi  ,@Odemeler  ,@Ticari_Islem_G  ,@T_Masraf  ,@T_Indirim  ,@T_Tutar  ,@T_Ek_Vergiler  ,@T_Kdv  ,@T_Tevkifat " &
       ",@Net_Tutar  ,@Plasiyer_Kodu  ,@Plasiyer_Adi  " &
       " ,@Senaryo  " &
       " ,@UUID  " &
       " ,@Irsaliye_Tipi " &
       "           ,@Sevk_Cari_Kodu " & vbCr &
       "           ,@Sevk_Cari_Adi " & vbCr &
       "           ,@Odeme_Tipi " & vbCr &
       "           ,@Aciklama " & vbCr &
       "           ,@Tasima_Tarihi " & vbCr &
       "           ,@Tasiyici_Unvan " & vbCr &
       "           ,@Tasiyici_VKN_TCKN " & vbCr & ",@Sirket_Kodu  ,@F ,@Kullanici ,@KayitTarihi) "

        Dim Komut = New SqlCommand(Sorgu, baglanti)
#Region "Insert Degerler"
        Komut.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
        Komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        Komut.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
        Komut.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
        Komut.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
        Komut.Parameters.Add("@Zaman", SqlDbType.VarChar, 50).Value = TextBox2.Text
        Komut.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
        Komut.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
        Komut.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        Komut.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
        ' The Money parameters get text from the total boxes. SqlClient converts it when the
        ' command runs. Text that is not a valid amount makes ExecuteNonQuery throw, and the Catch
        ' then rolls back the draft flagging as well.
        Komut.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
        Komut.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
        Komut.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
        Komut.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
        Komut.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
        Komut.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
        Komut.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
        ' Comparing a String to Nothing in VB is also true for an empty string. An empty
        ' salesperson box therefore stores empty code and name instead of reading SelectedValue.
        If CboxPlasiyer.Text = Nothing Then
            Komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            Komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            Komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            Komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        ' Every space is removed, so a value such as "A B" is stored as "AB".
        Komut.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ComboBox3.Text.Replace(" ", "")
        If TextBox5.Text = Nothing Then
            Komut.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
        Else
            Komut.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = TextBox5.Text
        End If
        Komut.Parameters.Add("@Irsaliye_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
        Komut.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
        Komut.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
        Komut.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        Komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        Komut.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DateTimePicker5.Value
        Komut.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 250).Value = TextBox78.Text
        ' The parameter is sized to 11 characters, and SqlClient sends at most that many
        ' characters of the box's text.
        Komut.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TextBox77.Text
        Komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F=0 marks this header as the current one. It is the value the batch in Sorgu1 looks for
        ' on the next save of the same IslemNo.
        Komut.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        Komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The insert uses the client clock here, while the draft flagging stamps KayitTarihi with
        ' the server's GETDATE().
        Komut.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
#End Region
        Komut.CommandType = CommandType.Text
        Komut.Transaction = tran
        Komut.ExecuteNonQuery()
#End Region
#Region "Kalemler"
        ' Every grid row is visited, including a blank new-entry row if the grid shows one. The
        ' condition below decides which rows become lines.
        For i As Integer = 0 To DataGridKalemler.RowCount - 1
            ' And binds tighter than Or in VB, so a row is saved when it has both stock code and
            ' name, or when both are empty and Tur is "Indirim". Under late binding a Nothing cell
            ' compares equal to "", so a fully blank row has no Tur of "Indirim" and is skipped. A
            ' row with only one of code or name is skipped too.
            If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And DataGridKalemler.Item("Stok_Adi", i).Value <> "" Or DataGridKalemler.Item("Stok_Kodu", i).Value = "" And DataGridKalemler.Item("Stok_Adi", i).Value = "" And DataGridKalemler.Item("Tur", i).Value = "Indirim" Then

                Dim Sorgu2 = "INSERT INTO [TBL_ADIRSALIYE] " &
         " ([Irsaliye_Turu] ,[IslemNo] ,[Irsaliye_No] ,[D_Tarih] ,[F_Sevk_Tarihi] " &
         "     ,[Tur] " &
         "     ,[Barkod_Kodu] " &
         "     ,[Stok_Kodu] " &
         "     ,[Stok_Adi] " &
         "     ,[Miktar] " &
         "     ,[Birim] " &
         "     ,[Birim_Fiyat] " &
         "     ,[Net_Birim_Fiyat] " &
         "     ,[Kdv_D_H] " &
         "     ,[Dovizli_Birim_Fiyat] " &
         "     ,[Doviz_Turu] " &
         "     ,[Indirim] " &
         "     ,[Kdv] " &
         "     ,[Vergi_Kodu] " &
         "     ,[Vergi_Orani] " &
         "     ,[ReasonCode] " &
         "     ,[Tutar] " &
         "     ,[Doviz_Tutari] " &
         "     ,[Kdv_Tutari] " &
         "     ,[Vergi_Tutari] " &
         "     ,[Ozel_Hareket_No] " &
         "     ,[Teslimat_No] " &
         "     ,[Cikis_Izleme_No] " &
         "     ,[Siparis_Fis_No] " &
         "     ,[Siparis_Tarihi] " &
         "     ,[Odeme_Sekli] " &
         "     ,[Depo_Kodu] " &
         "     ,[Depo_Adi] " &
         "     ,[Puan_Miktar] " &
         "     ,[Puan_Deger] " &
         "     ,[Sirket_Kodu] " &
         "     ,[Stok_Turu] " &
         "     ,[Indirim_Tutar] " &
         "     ,[Kdvli_Tutar] " &
         "     ,[Cari_Kodu] " &
         "     ,[Cari_Adi] " &
         "     ,[F],[ID]) " &
         " VALUES" &
         " (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi " &
         "         ,@Tur " &
         "         ,@Barkod_Kodu " &
         "         ,@Stok_Kodu " &
         "         ,@Stok_Adi " &
         "         ,@Miktar " &
         "         ,@Birim " &
         "         ,@Birim_Fiyat " &
         "         ,@Net_Birim_Fiyat " &
         "         ,@Kdv_D_H " &
         "         ,@Dovizli_Birim_Fiyat " &
         "         ,@Doviz_Turu " &
         "         ,@Indirim " &
         "         ,@Kdv " &
         "         ,@Vergi_Kodu " &
         "         ,@Vergi_Orani " &
         "         ,@ReasonCode " &
         "         ,@Tutar " &
         "         ,@Doviz_Tutari " &
         "         ,@Kdv_Tutari " &
         "         ,@Vergi_Tutari " &
         "         ,@Ozel_Hareket_No " &
         "         ,@Teslimat_No " &
         "         ,@Cikis_Izleme_No " &
         "         ,@Siparis_Fis_No " &
         "         ,@Siparis_Tarihi " &
         "         ,@Odeme_Sekli " &
         "         ,@Depo_Kodu " &
         "         ,@Depo_Adi " &
         "         ,@Puan_Miktar " &
         "         ,@Puan_Deger " &
         "         ,@Sirket_Kodu " &
         "         ,@Stok_Turu " &
         "         ,@Indirim_Tutar " &
         "         ,@Kdvli_Tutar " &
         "         ,@Cari_Kodu " &
         "         ,@Cari_Adi " &
         "         ,@F,@ID)"

                ' Each saved line gets its own command with a full parameter set. Parameters are
                ' never shared across iterations.
                Dim Komut2 = New SqlCommand(Sorgu2, baglanti)
                ' In VB a Dim without an initializer inside a loop keeps its value between
                ' iterations. A discount line therefore reuses the ID of the last saved
                ' non-discount line before it. For example, rows item A, discount, item B,
                ' discount give the first discount A's ID and the second one B's. Reordering the
                ' grid changes which line a discount is tied to. Before any non-discount line has
                ' been saved, UUId is still Nothing and the discount line gets an ID of its own.
                Dim UUId As String
                If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Or UUId Is Nothing Then
                    UUId = Guid.NewGuid.ToString
                    Komut2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = UUId
                Else
                    Komut2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = UUId
                End If
                Komut2.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
                Komut2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                Komut2.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                Komut2.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
                Komut2.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value

                Komut2.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", i).Value
                ' The `= Nothing` checks below also match empty text (and 0 for numeric cells)
                ' under late binding. Each such cell is stored as the default given in that
                ' branch.
                If DataGridKalemler.Item("Barkod_Kodu", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Adi", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    Komut2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                End If
                If DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                Else
                    Komut2.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", i).Value
                End If
                If DataGridKalemler.Item("Birim", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value
                End If
                If DataGridKalemler.Item("Birim_Fiyat", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                End If

                ' The net unit price is the line net total divided by the quantity, so NetTutar
                ' 250 and Miktar 10 give 25. An empty or zero NetTutar or Miktar stores 0 without
                ' dividing.
                If DataGridKalemler.Item("NetTutar", i).Value = Nothing Or DataGridKalemler.Item("NetTutar", i).Value = 0 Or DataGridKalemler.Item("Miktar", i).Value = Nothing Or DataGridKalemler.Item("Miktar", i).Value = 0 Then
                    Komut2.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("NetTutar", i).Value / DataGridKalemler.Item("Miktar", i).Value
                End If

                If DataGridKalemler.Item("Kdv_D_H", i).Value = Nothing Then
                    ' Several VarChar parameters default to the number 0 rather than "". For
                    ' Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani an empty cell is sent as the
                    ' text "0".
                    Komut2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                Else
                    Komut2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", i).Value
                End If

                If DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value
                End If

                If DataGridKalemler.Item("Doviz_Turu", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                Else
                    Komut2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", i).Value
                End If
                If DataGridKalemler.Item("Indirim", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                Else
                    Komut2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", i).Value
                End If
                ' Kdv, Tutar and Kdv_Tutari are passed without an empty check. A missing or
                ' non-numeric value fails at ExecuteNonQuery and rolls back the whole save.
                Komut2.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", i).Value
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Orani", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                Else
                    Komut2.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", i).Value
                End If
                If DataGridKalemler.Item("ReasonCode", i).Value = Nothing Then
                    Komut2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", i).Value
                End If
                Komut2.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", i).Value
                If DataGridKalemler.Item("Doviz_Tutari", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", i).Value
                End If
                Komut2.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", i).Value
                If DataGridKalemler.Item("Vergi_Tutari", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Ozel_Hareket_No", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", i).Value
                End If

                If DataGridKalemler.Item("Teslimat_No", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", i).Value
                End If

                If DataGridKalemler.Item("Cikis_Izleme_No", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", i).Value
                End If

                If DataGridKalemler.Item("Siparis_Fis_No", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Tarihi", i).Value = Nothing Then
                    ' A line with no order date takes the document date from DtDTarih.
                    Komut2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtDTarih.Value
                Else
                    Komut2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", i).Value
                End If
                If DataGridKalemler.Item("Odeme_Sekli", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", i).Value
                End If
                If DataGridKalemler.Item("Depo_Kodu", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    Komut2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", i).Value
                End If

                If DataGridKalemler.Item("Depo_Adi", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    Komut2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", i).Value
                End If

                ' The grid's Puan and Puan_Degeri columns feed the Puan_Miktar and Puan_Deger
                ' database columns.
                If DataGridKalemler.Item("Puan", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                Else
                    Komut2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", i).Value
                End If
                If DataGridKalemler.Item("Puan_Degeri", i).Value = Nothing Then
                    Komut2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                Else
                    Komut2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", i).Value
                End If
                Komut2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are always written as constants,
                ' whatever is in the grid.
                Komut2.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                Komut2.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                Komut2.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                Komut2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
                Komut2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
                Komut2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                Komut2.CommandType = CommandType.Text
                Komut2.Transaction = tran
                ' A failure on any line jumps to the Catch. The header and any lines already
                ' inserted in this loop are then undone along with the draft flagging.
                Komut2.ExecuteNonQuery()
            End If
        Next
            ' The commit comes only after the last line is inserted. A header never stays saved
            ' without its lines.
            tran.Commit()
        Catch
            ' After XACT_ABORT has already ended the transaction on the server, tran.Connection is
            ' Nothing. Rollback is then skipped, because calling it would throw. Throw passes the
            ' original error on, so the postings, list refresh and Close below do not run and the
            ' form stays open.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try
#End Region
        ' The postings run after the commit and outside any transaction. If one of them fails, the
        ' waybill stays saved. These are the same two company columns that the draft batch in
        ' Sorgu1 checks.
        Dim Net As Boolean
        Net = SirketAyariOku("select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu")
        If Net = True Then
            Irsaliyeyi_Cariye_Isle()
        End If
        Net = SirketAyariOku("select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu")
        If Net = True Then
            STOK_HAREKETLERINE_ISLE()
        End If

        ' The button is disabled before the list is reloaded and the form closed. It cannot start
        ' a second save of the same IslemNo while that happens.
        BtnKaydet.Enabled = False
        ' FrmIrsaliyeler.YeniLoad runs while this form is still open, and after the commit, so the
        ' reload can read the new header.
        FrmIrsaliyeler.YeniLoad()
        Me.Close()
        ' pcount, psay and cons are set to zero after Me.Close returns.
        pcount = 0
        psay = 0
        cons = 0
    End Sub

    Private Function SirketAyariOku(sorgu As String) As Boolean
        Using cmd As New SqlCommand(sorgu, baglanti)
            cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' ExecuteScalar returns the first column of the first row and ignores any other rows.
            Dim sonuc = cmd.ExecuteScalar()
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return False
            ' CBool turns a bit 1 into True and 0 into False. Any non-zero number also gives True.
            Return CBool(sonuc)
        End Using
    End Function

#End Region

End Class
