' Saves the delivery note shown on the form to SQL Server and then posts it onward where the
' company settings allow. The account is first looked up by code, name and company, and the save
' stops if that account is locked or not found. Next, one client transaction on the shared
' connection baglanti runs the approval batch, the header insert and one insert per qualifying
' grid row, and it commits only if every statement succeeds. After the commit, two TBLSRKT flags
' are read and the account and stock posting routines are called outside that transaction. Last,
' the save button is disabled, the list form is reloaded and this form is closed.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization


Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the note in a fixed order: refuse a locked or unknown account, approve earlier
    ''' pending rows for this IslemNo, insert the header, insert the line items, then post to
    ''' account and stock movements if the company flags allow it.
    ''' </summary>
    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click


        ' One batch inside one transaction. Only if the header still has pending rows (F=0) for
        ' this IslemNo and company does it flip F to 1 on the header, the lines and the account
        ' and stock movements. @izin is read twice: first Ch_Irs_Degeri gates TBLCARIHAR, then
        ' IrsKalemleriDahil gates TBLSTHARK. A NULL flag or a missing TBLSRKT row makes "@izin=1"
        ' false, so those movements stay untouched. This batch and the header and line inserts
        ' share one client transaction; the postings after them are separate commands.
        Dim sqlirsdurum As String = "SET XACT_ABORT ON declare @sayi as int" & vbCr & "BEGIN TRAN " & vbCr & "set @sayi=(select count(IslemNo) from TBL_AGIRSALIYE where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr & "if @sayi>0 begin" & vbCr & _
        "  UPDATE TBL_AGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo " & _
        " AND F=0 " & _
        " AND Sirket_Kodu=@Sirket_Kodu  " & _
        " UPDATE TBL_ADIRSALIYE SET F='1' WHERE IslemNo=@IslemNo " & _
        " AND F=0 " & _
        " AND Sirket_Kodu=@Sirket_Kodu  " & _
        " declare @izin bit  " & _
        " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu)  " & _
        " UPDATE TBLCARIHAR SET F='1' ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo" & _
        " AND @izin=1 AND F=0 " & _
        " AND Sirket_Kodu=@Sirket_Kodu " & _
        " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " & _
        " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo" & _
        " AND @izin=1 AND F=0 " & _
        " AND Sirket_Kodu=@Sirket_Kodu " & _
        " " & vbCr & " end" & _
        " COMMIT TRAN"

        ' The command is built here but runs only after the account check and once the transaction
        ' exists. Its @IslemNo and @Sirket_Kodu come from the same text boxes the header and line
        ' inserts use, so all three statements act on the same document number and company.
        Dim cmdirsdurum As New SqlCommand(sqlirsdurum, baglanti)
        cmdirsdurum.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        cmdirsdurum.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        cmdirsdurum.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
        Dim cc As New BindingSource
        Dim ds7 As New DataSet
        ' The account must match on code, name and company at once. If only the code matches and
        ' the name text differs, no row comes back and the save stops with the "select an account"
        ' message below.
        Dim str70 As String = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Cari_Adi=@Cari_Adi And Sirket_Kodu=@Sirket_Kodu"
        Dim cmd70 As New SqlCommand(str70, baglanti)
        cmd70.Parameters.AddWithValue("@Cari_Kod", TxtCarikod.Text)
        cmd70.Parameters.AddWithValue("@Cari_Adi", Txtcariadi.Text)
        cmd70.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da70 As New SqlDataAdapter(cmd70)
        da70.Fill(ds7, "TBLCARI")
        ' The result is bound to DataGridView7 only so the lock check can read row 0 by column
        ' name. If the query returns duplicates, only the first row is checked.
        cc.DataSource = ds7.Tables("TBLCARI")
        DataGridView7.DataSource = cc
        DataGridView7.Refresh()
        Dim sayimiz, sayimiz2, i As Integer
        Dim SorguStr As String
        Dim sorgu As SqlCommand
        Try

            ' When the lookup returned no rows, reading row 0 throws ArgumentOutOfRangeException.
            ' The Catch below turns that into a user message instead of an error.
            If DataGridView7.Item("Kilit", 0).Value = "Etkin" Then
                sayimiz = MsgBox("Uyarı : " + Chr(13) + _
                                 "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + Chr(13) + _
                                 "Dizin : " + Chr(13) + _
                                 Application.ExecutablePath + Chr(13) + _
                                 "Gecerli Modul : Irsaliye\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                ' The account fields are cleared before leaving, so the user has to pick an
                ' account again before another save can get past the lookup.
                TxtCarikod.Text = "" : Txtcariadi.Text = ""
                Exit Sub
            End If
        Catch ex As System.ArgumentOutOfRangeException
            ' This is reached when no TBLCARI row matched the code, name and company. The method
            ' exits before any transaction is opened, so nothing is written.
            sayimiz2 = MsgBox("Uyarı : " + Chr(13) + _
                                 "Hata Oluştu.Lütfen Cari Seçiniz" + Chr(13) + _
                                 "Dizin : " + Chr(13) + _
                                 Application.ExecutablePath + Chr(13) + _
                                 "Gecerli Modul : Irsaliye\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End Try
        ' BeginTransaction needs baglanti to be open already. From here on, every command on this
        ' connection must carry tran, or SqlCommand refuses to execute.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        Try
        cmdirsdurum.Transaction = tran
        ' SET XACT_ABORT ON in the batch means a runtime error inside it ends the whole
        ' transaction on the server, including the work of this client transaction, and control
        ' jumps to the Catch.
        cmdirsdurum.ExecuteNonQuery()

        '----------------------Ayırma--------------------------
        SorguStr = "INSERT INTO [TBL_AGIRSALIYE] ([Irsaliye_Turu] ,[IslemNo] ,[Irsaliye_No] ,[D_Tarih] ,[F_Sevk_Tarihi] ,[Zaman] ,[Cari_Kodu] ,[Cari_Adi] ,[Odemeler] ,[Ticari_Islem_G] ,[T_Masraf] ,[T_Indirim] ,[T_Tutar] ,[T_Ek_Vergiler] ,[T_Kdv] ,[T_Tevkifat] ,[Net_Tutar] ,[Plasiyer_Kodu] ,[Plasiyer_Adi]  ,[Senaryo]   ,[UUID]   ,[Irsaliye_Tipi]            ,[Sevk_Cari_Kodu] " & vbCr & _
        "           ,[Sevk_Cari_Adi] " & vbCr & _
        "           ,[Odeme_Tipi] " & vbCr & _
        "           ,[Aciklama] " & vbCr & _
        "           ,[Tasima_Tarihi] " & vbCr & _
        "           ,[Tasiyici_Unvan] " & vbCr & _
        "           ,[Tasiyici_VKN_TCKN] " & vbCr & _
        ",[Sirket_Kodu] ,[F] ,[Kullanici] ,[KayitTarihi]) VALUES (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi ,@Zaman  ,@Cari_Kodu  ,@Cari_Adi  ,@Odemeler  ,@Ticari_Islem_G  ,@T_Masraf  ,@T_Indirim  ,@T_Tutar  ,@T_Ek_Vergiler  ,@T_Kdv  ,@T_Tevkifat ,@Net_Tutar  ,@Plasiyer_Kodu  ,@Plasiyer_Adi   ,@Senaryo   ,@UUID   ,@Irsaliye_Tipi            ,@Sevk_Cari_Kodu " & vbCr & _
        "           ,@Sevk_Cari_Adi " & vbCr & _
        "           ,@Odeme_Tipi " & vbCr & _
        "           ,@Aciklama " & vbCr & _
        "           ,@Tasima_Tarihi " & vbCr & _
        "           ,@Tasiyici_Unvan " & vbCr & _
        "           ,@Tasiyici_VKN_TCKN " & vbCr & _
        ",@Sirket_Kodu  ,@F ,@Kullanici ,@KayitTarihi) "

        ' The header is inserted after the approval batch has run. So the approval touches only
        ' rows saved earlier under this IslemNo, never the row being added now.
        sorgu = New SqlCommand(SorguStr, baglanti)
        sorgu.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
        sorgu.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sorgu.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
        sorgu.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
        sorgu.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
        sorgu.Parameters.Add("@Zaman", SqlDbType.VarChar, 50).Value = TextBox2.Text
        sorgu.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
        sorgu.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
        sorgu.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        sorgu.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
        ' The Money parameters take the text of the total boxes and convert it when the command
        ' executes. A box holding non-numeric text makes the insert throw, and the Catch rolls
        ' everything back.
        sorgu.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text
        sorgu.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = TxtToplamIndirim.Text
        sorgu.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text
        sorgu.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text
        sorgu.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text
        sorgu.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TxtToplamTevkifat.Text
        sorgu.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text
        ' Comparing a String with Nothing in VB is also true for an empty string. So a blank
        ' salesperson box stores empty code and name, and SelectedValue is read only when some
        ' text is present.
        If CboxPlasiyer.Text = Nothing Then
            sorgu.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            sorgu.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            sorgu.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            sorgu.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        ' Spaces are stripped from the scenario text before storing, so a display value such as "A
        ' B" is saved as "AB".
        sorgu.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ComboBox3.Text.Replace(" ", "")
        ' As with the salesperson, an empty or missing UUID text is stored as an empty string
        ' rather than NULL.
        If TextBox5.Text = Nothing Then
            sorgu.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
        Else
            sorgu.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = TextBox5.Text
        End If
        sorgu.Parameters.Add("@Irsaliye_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
        sorgu.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
        sorgu.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
        sorgu.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        sorgu.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        sorgu.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = DateTimePicker5.Value
        sorgu.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 250).Value = TextBox78.Text
        sorgu.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = TextBox77.Text
        sorgu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' The new header starts pending with F=0. It stays that way until the batch above runs
        ' again for the same IslemNo and company.
        sorgu.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        sorgu.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' KayitTarihi here uses the client clock (Now), while the approval batch stamps GETDATE()
        ' from the server clock.
        sorgu.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        sorgu.CommandType = CommandType.Text
        sorgu.Transaction = tran
        sorgu.ExecuteNonQuery()

        ' ID lives outside the loop on purpose. Every non-discount row gets a new GUID, and an
        ' "Indirim" row reuses the GUID of the latest non-discount row above it. That ties the
        ' discount to that item. A discount row before any item row gets a GUID of its own.
        Dim ID As String = Nothing
        ' Every grid row is visited. The condition below decides which rows become line records;
        ' the rest are skipped without any error.
        For i = 0 To DataGridKalemler.RowCount - 1
            ' VB evaluates And before Or, so a row qualifies when it has both a stock code and a
            ' stock name, or when both are empty and Tur is "Indirim". A row with only one of code
            ' or name is dropped. And and Or do not short-circuit, so all three cells are read for
            ' every row.
            If DataGridKalemler.Item("Stok_Kodu", i).Value <> "" And _
               DataGridKalemler.Item("Stok_Adi", i).Value <> "" _
               Or (DataGridKalemler.Item("Stok_Kodu", i).Value = "" _
               And DataGridKalemler.Item("Stok_Adi", i).Value = "" _
               And DataGridKalemler.Item("Tur", i).Value = "Indirim") Then

                Dim SorguStr2 As String = "INSERT INTO [TBL_ADIRSALIYE] " & _
  " ([Irsaliye_Turu] ,[IslemNo] ,[Irsaliye_No] ,[D_Tarih] ,[F_Sevk_Tarihi]      ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Net_Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]            ,[Ozel_Hareket_No]  ,[Teslimat_No]   ,[Cikis_Izleme_No]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]      ,[Odeme_Sekli]         ,[Depo_Kodu]          ,[Depo_Adi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID]) " & _
  " VALUES (@Irsaliye_Turu  ,@IslemNo  ,@Irsaliye_No  ,@D_Tarih  ,@F_Sevk_Tarihi          ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Net_Birim_Fiyat  ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari ,@Ozel_Hareket_No          ,@Teslimat_No         ,@Cikis_Izleme_No        ,@Siparis_Fis_No       ,@Siparis_Tarihi      ,@Odeme_Sekli   ,@Depo_Kodu  ,@Depo_Adi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"

                Dim sorgu2 As New SqlCommand(SorguStr2, baglanti)
                ' Or with ID Is Nothing covers a discount row that comes before any item row.
                ' Without it, the Else branch would bind a Nothing ID.
                If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Or ID Is Nothing Then
                    ID = System.Guid.NewGuid.ToString()
                    sorgu2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = ID
                Else

                    sorgu2.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = ID
                End If
                sorgu2.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox26.Text
                sorgu2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                sorgu2.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
                sorgu2.Parameters.Add("@D_Tarih", SqlDbType.DateTime).Value = DtDTarih.Value
                sorgu2.Parameters.Add("@F_Sevk_Tarihi", SqlDbType.DateTime).Value = DtFSTarih.Value
                ' Tur is copied as is. The same value drives both the filter above and the ID
                ' grouping.
                sorgu2.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", i).Value
                ' For late-bound cell values, = Nothing is true both for an empty cell and for
                ' empty text. In either case an empty string is stored, so these text columns
                ' never receive NULL from this loop.
                If DataGridKalemler.Item("Barkod_Kodu", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Kodu", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Stok_Adi", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    sorgu2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i).Value
                End If
                ' For numeric cells, = Nothing is also true when the value is 0. Either way 0 is
                ' stored, so an empty quantity becomes 0 rather than NULL.
                If DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                Else
                    sorgu2.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", i).Value
                End If
                If DataGridKalemler.Item("Birim", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", i).Value
                End If
                If DataGridKalemler.Item("Birim_Fiyat", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sorgu2.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", i).Value
                End If
                If DataGridKalemler.Item("NetTutar", i).Value = Nothing Or _
                DataGridKalemler.Item("NetTutar", i).Value = 0 Or _
                DataGridKalemler.Item("Miktar", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    ' The stored net unit price is line net over quantity: NetTutar 150 with
                    ' Miktar 3 gives 50. A NetTutar or Miktar of 0 or empty stores 0 with no division.
                    sorgu2.Parameters.Add("@Net_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("NetTutar", i).Value / DataGridKalemler.Item("Miktar", i).Value
                End If
                If DataGridKalemler.Item("Kdv_D_H", i).Value = Nothing Then
                    ' Here the empty case stores the number 0 in a VarChar parameter, so the
                    ' column gets the text "0", not an empty string. The same holds for
                    ' Doviz_Turu, Indirim and Vergi_Orani below.
                    sorgu2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0
                Else
                    sorgu2.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", i).Value
                End If
                If DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                Else
                    sorgu2.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value
                End If
                If DataGridKalemler.Item("Doviz_Turu", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
                Else
                    sorgu2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", i).Value
                End If
                If DataGridKalemler.Item("Indirim", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                Else
                    sorgu2.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", i).Value
                End If
                ' Kdv, Tutar and Kdv_Tutari take the cell value with no empty check, unlike the
                ' fields around them. They depend on the grid having filled these cells for every
                ' qualifying row.
                sorgu2.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", i).Value
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Vergi_Orani", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                Else
                    sorgu2.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", i).Value
                End If
                If DataGridKalemler.Item("ReasonCode", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", i).Value
                End If
                sorgu2.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", i).Value
                If DataGridKalemler.Item("Doviz_Tutari", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                Else
                    sorgu2.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", i).Value
                End If
                sorgu2.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", i).Value
                If DataGridKalemler.Item("Vergi_Tutari", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                Else
                    sorgu2.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", i).Value
                End If
                If DataGridKalemler.Item("Ozel_Hareket_No", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", i).Value
                End If
                If DataGridKalemler.Item("Teslimat_No", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", i).Value
                End If
                If DataGridKalemler.Item("Cikis_Izleme_No", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Fis_No", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", i).Value
                End If
                If DataGridKalemler.Item("Siparis_Tarihi", i).Value = Nothing Then
                    ' A line with no order date of its own falls back to the document date from
                    ' DtDTarih, so Siparis_Tarihi is never empty.
                    sorgu2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtDTarih.Value
                Else
                    sorgu2.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", i).Value
                End If
                If DataGridKalemler.Item("Odeme_Sekli", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", i).Value
                End If
                If DataGridKalemler.Item("Depo_Kodu", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    sorgu2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", i).Value
                End If
                If DataGridKalemler.Item("Depo_Adi", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    sorgu2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", i).Value
                End If
                ' The grid column is named Puan, but it fills the Puan_Miktar column. Puan_Degeri
                ' in the same way fills Puan_Deger.
                If DataGridKalemler.Item("Puan", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                Else
                    sorgu2.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", i).Value
                End If
                If DataGridKalemler.Item("Puan_Degeri", i).Value = Nothing Then
                    sorgu2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                Else
                    sorgu2.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", i).Value
                End If
                sorgu2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Stok_Turu, Indirim_Tutar and Kdvli_Tutar are always written as fixed empty or
                ' zero values. Nothing from the grid reaches them.
                sorgu2.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                sorgu2.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                sorgu2.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                ' Every line repeats the header's account code and name from the form, not from
                ' the grid, so lines and header always agree on the account.
                sorgu2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = TxtCarikod.Text
                sorgu2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Txtcariadi.Text
                ' Lines are stored pending (F=0) like the header. The approval batch flips both
                ' tables together for the same IslemNo.
                sorgu2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                sorgu2.CommandType = CommandType.Text
                ' Each line insert joins tran, so a failure on any row undoes the earlier lines,
                ' the header and the approval batch.
                sorgu2.Transaction = tran
                sorgu2.ExecuteNonQuery()

            End If

        Next
            ' The commit happens only after all qualifying rows are inserted. The batch, the
            ' header and the lines are kept or lost as one unit.
            tran.Commit()
        Catch
            ' When the server has already ended the transaction, for example through XACT_ABORT,
            ' tran.Connection is Nothing and Rollback would throw. The check avoids that, and
            ' Throw then passes the original error up with nothing saved.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try
        Dim bool As Boolean
        ' The flag is read again after the commit, outside any transaction. A later failure in the
        ' posting routines cannot undo the saved note.
        Dim cmdCariIzin As New SqlCommand("select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu", baglanti)
        cmdCariIzin.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim cariIzin As Object = cmdCariIzin.ExecuteScalar()
        ' A missing TBLSRKT row comes back as Nothing and a NULL column as DBNull. Both give
        ' False, the same result the batch's "@izin=1" test gives, so account posting is skipped.
        bool = cariIzin IsNot Nothing AndAlso Not IsDBNull(cariIzin) AndAlso CBool(cariIzin)

        If bool = True Then
            ' Account posting runs only when Ch_Irs_Degeri is true. This is the same flag that
            ' decided whether the batch approved TBLCARIHAR rows.
            Irsaliyeyi_Cariye_Isle()
        End If

        Dim cmdStokIzin As New SqlCommand("select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@Sirket_Kodu", baglanti)
        cmdStokIzin.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim stokIzin As Object = cmdStokIzin.ExecuteScalar()
        ' IrsKalemleriDahil goes through the same Nothing and DBNull handling, so a NULL value or
        ' a missing row means no stock posting.
        bool = stokIzin IsNot Nothing AndAlso Not IsDBNull(stokIzin) AndAlso CBool(stokIzin)

        If bool = True Then
            ' Stock posting runs only when IrsKalemleriDahil is true. This matches the gate the
            ' batch used for TBLSTHARK rows.
            STOK_HAREKETLERINE_ISLE()

        End If

        ' The button is disabled before the form closes, so a second click cannot insert the same
        ' header and lines again.
        BtnKaydet.Enabled = False
        ' The list form is reloaded before closing so the new note appears there at once.
        FrmIrsaliyeler.YeniLoad()
        Me.Close()
        ' Me.Close does not end the method, so these form-level counters are still reset on this
        ' instance after the close call.
        pcount = 0
        psay = 0
        cons = 0
    End Sub

End Class
