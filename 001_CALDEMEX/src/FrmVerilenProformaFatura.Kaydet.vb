' Saves a proforma invoice from the form in one SQL Server transaction. After the prompts and a
' customer lock lookup, it marks any live copy with the same IslemNo and Sirket_Kodu as voided by
' setting F to 1. It then inserts one TBL_SGFATURA header and one TBL_SDFATURA row for each
' qualifying grid line, and commits. Every new row is written with F set to 0, which is the flag
' the void script looks for on the next save of the same IslemNo. The shared connection baglanti
' must be open before the click, and the user name and company code are read from FrmGiris. Any
' database error rolls the whole save back and is rethrown, so the refresh steps at the end run
' only after a commit.
Imports InposExt.Net
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Data
Imports System.Xml.Serialization
Imports RestSharp
Imports ExcelDataReader
Imports ExcelDataReader.DataSet
Imports Ionic.Zip
Imports Tulpep.NotificationWindow
Imports System.Management.Instrumentation
Imports System.Web.Script.Serialization
Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the proforma invoice on screen. It checks the input and the customer lock, voids any
    ''' earlier live copy with the same IslemNo and company code, then inserts the header and one
    ''' row per saved grid line.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Only the invoice number is required outright. The unit, quantity and price checks below
        ' are warnings the user may override.
        If Len(txtfaturano.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
            Exit Sub
        End If

        Dim Mesaj As Integer

        Mesaj = MsgBox("Uyarı : " & vbCr & "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
        Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        ' Any answer but Yes cancels the save.
        If Mesaj <> vbYes Then
            Exit Sub
        End If
        Dim satir As Integer

        ' Rows.Count - 2 leaves the last grid row out of all three checks, while the insert loop
        ' further down reads every row. Each check prompts only at the first row that fails it.
        ' Yes stops that loop, so with blank units on rows 2 and 5 the user sees a single prompt.
        ' No ends the save before anything is written to the database.
        For satir = 0 To DataGridKalemler.Rows.Count - 2
            If (efaturamodulaktif) Or (earsivmodulaktif) Then

            End If
            ' Discount rows (Tur = Indirim) are exempt from the unit check, as they are from the
            ' quantity and price checks below.
            If DataGridKalemler.Item("Birim", satir).Value = "" And DataGridKalemler.Item("Tur", satir).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Bos Birim Vardır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                       Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next satir

        For satir = 0 To DataGridKalemler.Rows.Count - 2
            ' Quantity is compared with the string "0", while the price check below compares with
            ' the number 0.
            If DataGridKalemler.Item("Miktar", satir).Value = "0" And DataGridKalemler.Item("Tur", satir).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Miktar Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                       Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next satir

        For satir = 0 To DataGridKalemler.Rows.Count - 2
            ' Answering Yes here is the last prompt before the lock lookup. The transaction has
            ' not started yet, so every Exit Sub up to this point leaves the database untouched.
            If DataGridKalemler.Item("Birim_Fiyat", satir).Value = 0 And DataGridKalemler.Item("Tur", satir).Value <> "Indirim" Then
                uyari = MsgBox("Uyarı : " & vbCr & "Birim Fiyat Girilmemis. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr &
                    Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If uyari = vbYes Then
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next satir


        ' The void script runs under SET XACT_ABORT ON, so a run-time error in any of its updates
        ' aborts the batch. It does nothing unless TBL_SGFATURA holds a live row (F=0) for this
        ' IslemNo and company. In that case it sets F to 1 on that row and on the matching rows of
        ' the other four tables, and stamps user and server time on all of them except
        ' TBL_SDFATURA. The TBL_SDFATURA update also has no F=0 filter. Of those five tables, this
        ' method inserts only into TBL_SGFATURA and TBL_SDFATURA.
        Dim silsgstok As String
        silsgstok =
            "SET XACT_ABORT ON declare @sayi as int" & vbCr &
            "BEGIN TRAN " & vbCr &
            "set @sayi=(select count(IslemNo) from tbl_sgfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr &
            "if @sayi>0 begin" & vbCr &
            " UPDATE TBLCARIHAR    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
            " UPDATE TBL_SGFATURA  SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
            " UPDATE TBL_SDFATURA  SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
            " UPDATE TBLSTHARK     SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
            " UPDATE TBLKASAISL    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
            " end " &
            " COMMIT TRAN "

        ' The connection must already be open. The void script, the header and the line inserts
        ' below run in one transaction.
        Dim varsakstok As New SqlCommand(silsgstok, baglanti)
        ' The void script matches rows by IslemNo and company code. Saving IslemNo X a second time
        ' finds the first save's header with F=0 and flips it and its lines to F=1. The inserts
        ' below then add the new header and lines with F=0, so only the latest save stays live.
        varsakstok.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        varsakstok.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        varsakstok.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' This runs after the customer lock check, so a locked customer leaves the earlier copy
        ' as it is.

        Dim deger As String

        ' The customer code and company code are pasted into the SQL text with each single quote
        ' doubled, so a code such as A'B stays inside its literal. The Kilit value comes back
        ' through deger, which is tested below.
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' And Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Kilit", "", deger)

        ' Only the value Etkin blocks the save, and it also clears the customer code and name
        ' boxes. Any other non-empty value passes. An empty result shows a warning, but the save
        ' still goes on.
        If deger <> "" Then
            If deger = "Etkin" Then

                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub

            End If
        Else
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
        ' The transaction starts only after every prompt and the lock check have passed.
        Dim islem As SqlTransaction = baglanti.BeginTransaction()
        Try
        varsakstok.Transaction = islem
        ' Voiding runs first, so the earlier live copy is flagged before new rows with the same
        ' IslemNo are inserted.
        varsakstok.ExecuteNonQuery()


        Dim bindingSource1 As New BindingSource
        Dim ds As New DataSet

        ' The column list and the VALUES list must stay the same length and order. A column added
        ' to one needs a matching entry in the other and a parameter below. Otherwise the command
        ' fails and the whole save is rolled back.
        Dim sorgusgfatura As String = "INSERT INTO [TBL_SGFATURA]    " &
                  "([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]   ,[Irsaliye_No]   ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]  ,[Etiket]            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]            ,[Internet_Satis]            ,[Website]            ,[Odeme_Yontemi]            ,[Odeme_Yontemi_Aciklama]            ,[Odeme_Tarihi]            ,[Tasima_Tarihi]            ,[Tasiyici_Unvan]            ,[Tasiyici_VKN_TCKN]  " &
                  ",[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi]) " &
                  " VALUES  " &
                 "    (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No  ,@Tarih  ,@Irsaliye_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi  ,@Etiket            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar            ,@Internet_Satis            ,@Website            ,@Odeme_Yontemi            ,@Odeme_Yontemi_Aciklama            ,@Odeme_Tarihi            ,@Tasima_Tarihi            ,@Tasiyici_Unvan            ,@Tasiyici_VKN_TCKN  " &
                  ",@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi)  "


        Dim varsasgstok As New SqlCommand(sorgusgfatura, baglanti)
        ' The same Fatura_Turu value is written on every line row, so the header and its lines
        ' carry the same type.
        varsasgstok.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "10"                  'Fatura_Turu
        varsasgstok.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text     'Islem_No
        varsasgstok.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text 'Fatura_No
        varsasgstok.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 500).Value = Txtirsaliyeno.Text    'Irsaliye_No
        ' Tarih keeps the picker's time of day, while Irsaliye_Tarihi is cut to the date by .Date.
        varsasgstok.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value       'Tarih
        varsasgstok.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value.Date          'Irsaliye_Tarihi
        ' A VarChar parameter with a set size sends at most that many characters, so text longer
        ' than 10 here is cut to 10.
        varsasgstok.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text               'Zaman
        varsasgstok.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text     'Cari_Kodu'
        varsasgstok.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text      'Cari_Adi'
        varsasgstok.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""         'Odemeler
        varsasgstok.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text          'Ticari_Islem_G
        varsasgstok.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox8.Text       'Kdv_Muafiyet_Kodu
        varsasgstok.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = TextBox25.Text    'Otv_Muafiyet_Kodu
        ' The totals are passed as text and converted to Money when the command runs. A box that
        ' does not parse as a number makes ExecuteNonQuery throw at that point, and the whole save
        ' is rolled back.
        varsasgstok.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = TxtToplamMasraf.Text          'T_Masraf
        varsasgstok.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = txtToplamIndirim.Text           'T_Indirim
        varsasgstok.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = TxtToplam.Text                'T_Tutar
        varsasgstok.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = TxtToplamEkVergiler.Text           'T_Ek_Vergiler
        varsasgstok.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TxtToplamKdv.Text               'T_Kdv
        ' The withholding total is written as 0 whatever the grid holds.
        varsasgstok.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = 0                'T_Tevkifat
        varsasgstok.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TxtNetTutar.Text              'Net_Tutar
        varsasgstok.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""      'Kasa_Kodu
        varsasgstok.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""       'Kasa_Adi
        ' An empty salesman box writes a blank code and name. Otherwise the code comes from
        ' SelectedValue and the name from the visible text.
        If CboxPlasiyer.Text = Nothing Then
            varsasgstok.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = "" 'Plasiyer_Kodu
            varsasgstok.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            varsasgstok.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue 'Plasiyer_Kodu
            varsasgstok.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text 'Plasiyer_Adi
        End If
        varsasgstok.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = "" 'Cevap_Durum_Kodu
        varsasgstok.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = "" 'Cevap_Durum_Aciklamasi
        varsasgstok.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = "" 'Cevap_Durum_Aciklamasi_Detay
        varsasgstok.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = "" 'Fatura_Cevabi
        varsasgstok.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = "" 'Fatura_Cevap_Notu
        ' Unset date columns get the string 1900-01-01, which the DateTime parameter converts when
        ' the command runs.
        varsasgstok.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01" 'Fatura_Cevap_Tarihi
        varsasgstok.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = "" 'Fatura_Durum_Kodu
        varsasgstok.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = "" 'Fatura_Durum_Aciklamasi
        varsasgstok.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = "" 'Fatura_Durum_Aciklamasi_Detay
        varsasgstok.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = "" 'Zarf_No
        varsasgstok.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01" 'Zarf_Tarihi
        varsasgstok.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False 'Iptal
        varsasgstok.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = "" 'Senaryo
        varsasgstok.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = "" 'UUID
        varsasgstok.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = "" 'Fatura_Tipi
        varsasgstok.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = "" 'Etiket

        varsasgstok.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = TextBox27.Text
        varsasgstok.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox28.Text
        varsasgstok.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
        varsasgstok.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        varsasgstok.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
        varsasgstok.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
        varsasgstok.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
        varsasgstok.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
        varsasgstok.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
        varsasgstok.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
        varsasgstok.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = False
        varsasgstok.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = ""
        varsasgstok.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ""
        varsasgstok.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = ""
        ' DateTime.MaxValue formats as 9999-12-31 23:59:59, which lies inside SQL Server's
        ' datetime range. The payment and transport dates therefore get a far-future value instead
        ' of a null.
        varsasgstok.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = Format(DateTime.MaxValue, "yyyy-MM-dd HH:mm:ss")
        varsasgstok.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = Format(DateTime.MaxValue, "yyyy-MM-dd HH:mm:ss")
        varsasgstok.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = ""
        varsasgstok.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = ""
        varsasgstok.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text 'Sirket_Kodu
        ' F=0 marks the header as live. The void script at the start of the next save with this
        ' IslemNo sets it to 1.
        varsasgstok.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0 'F
        varsasgstok.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text 'Kullanici
        ' KayitTarihi uses the client clock here, while the void script stamps voided rows with
        ' the server's GETDATE().
        varsasgstok.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now 'KayitTarihi
        varsasgstok.CommandType = CommandType.Text
        varsasgstok.Transaction = islem
        varsasgstok.ExecuteNonQuery()

        Dim y As Integer = 0
        ' kayitsayisi is RowCount - 1, so this loop visits every row, including the last one that
        ' the checks skipped. The filter below decides which rows are written.
        Dim kayitsayisi As Integer = DataGridKalemler.RowCount - 1
        Dim id As String
        For y = 0 To kayitsayisi
            ' A row is saved when it has both a stock code and a name, or when both are empty and
            ' its Tur is Indirim. Rows with only one of code and name, and blank non-discount
            ' rows, are skipped without a message. Under VB's late-bound comparison, a Nothing
            ' cell compares equal to "", so an untouched cell counts as empty.
            If (DataGridKalemler.Item("Stok_Kodu", y).Value <> "" And DataGridKalemler.Item("Stok_Adi", y).Value <> "") Or (DataGridKalemler.Item("Stok_Kodu", y).Value = "" And DataGridKalemler.Item("Stok_Adi", y).Value = "" And DataGridKalemler.Item("Tur", y).Value = "Indirim") Then
                Dim sorgusdfatura As String = "INSERT INTO [TBL_SDFATURA]  " &
                  "([Fatura_Turu]    ,[IslemNo]    ,[Fatura_No]     ,[Irsaliye_No]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]            ,[Ozel_Hareket_No]  ,[Teslimat_No]   ,[Cikis_Izleme_No]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]      ,[Odeme_Sekli]         ,[Depo_Kodu]          ,[Depo_Adi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID]) " &
                  " VALUES  " &
                  "   (@Fatura_Turu   ,@IslemNo   ,@Fatura_No  ,@Irsaliye_No ,@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi     ,@Miktar    ,@Birim   ,@Birim_Fiyat  ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari ,@Ozel_Hareket_No          ,@Teslimat_No         ,@Cikis_Izleme_No        ,@Siparis_Fis_No       ,@Siparis_Tarihi      ,@Odeme_Sekli   ,@Depo_Kodu  ,@Depo_Adi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"
                ' A new command is built for each saved row, so parameters never carry over from
                ' the row before.
                Dim varsadfatura As New SqlCommand(sorgusdfatura, baglanti)
                ' Each item row gets a new GUID. A discount row reuses the ID of the last item row
                ' before it, which ties the discount to that item. id is declared outside the loop
                ' so it carries over between iterations; with no item row before it, a discount
                ' row gets a new GUID.
                If DataGridKalemler.Item("Tur", y).Value <> "Indirim" Or id Is Nothing Then
                    id = Guid.NewGuid.ToString
                    varsadfatura.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = id
                Else
                    varsadfatura.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = id
                End If
                ' The header fields IslemNo, Fatura_No, Irsaliye_No and Tarih are repeated on each
                ' line, so lines can be matched to their header and voided by IslemNo.
                varsadfatura.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "10"
                varsadfatura.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text 'IslemNo
                varsadfatura.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text 'Fatura_No
                varsadfatura.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = Txtirsaliyeno.Text 'Irsaliye_No
                varsadfatura.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                varsadfatura.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Tur", y).Value 'Tur
                ' Each optional cell follows one pattern. A Nothing value is replaced by "" for
                ' text columns or 0 for numeric ones; otherwise the cell value is passed as is and
                ' converted by the parameter type when the command runs.
                If DataGridKalemler.Item("Barkod_Kodu", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = "" 'Barkod_Kodu
                Else
                    varsadfatura.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Barkod_Kodu", y).Value 'Barkod_Kodu
                End If
                If DataGridKalemler.Item("Stok_Kodu", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = "" 'Stok_Kodu
                Else
                    varsadfatura.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", y).Value 'Stok_Kodu
                End If
                If DataGridKalemler.Item("Stok_Adi", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = "" 'Stok_Adi
                Else
                    varsadfatura.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", y).Value 'Stok_Adi
                End If
                If DataGridKalemler.Item("Miktar", y).Value = Nothing Then

                    ' Miktar is sent as Real, a single-precision float, so a quantity with many
                    ' significant digits is rounded when stored.
                    varsadfatura.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0 'Miktar

                Else

                    varsadfatura.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", y).Value 'Miktar

                End If
                If DataGridKalemler.Item("Birim", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = "" 'Birim
                Else
                    varsadfatura.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", y).Value 'Birim
                End If
                If DataGridKalemler.Item("Birim_Fiyat", y).Value = Nothing Then

                    varsadfatura.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0 'Birim_Fiyat

                Else

                    varsadfatura.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Birim_Fiyat", y).Value 'Birim_Fiyat

                End If
                If DataGridKalemler.Item("Kdv_D_H", y).Value = Nothing Then
                    ' Kdv_D_H, Doviz_Turu, Indirim and Vergi_Orani are VarChar parameters, so
                    ' their 0 default is stored as the text 0.
                    varsadfatura.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = 0 'Kdv_D_H
                Else
                    varsadfatura.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Kdv_D_H", y).Value 'Kdv_D_H
                End If
                If DataGridKalemler.Item("Dovizli_Birim_Fiyat", y).Value = Nothing Then

                    varsadfatura.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0 'Dovizli_Birim_Fiyat

                Else

                    varsadfatura.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridKalemler.Item("Dovizli_Birim_Fiyat", y).Value 'Dovizli_Birim_Fiyat

                End If
                If DataGridKalemler.Item("Doviz_Turu", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0 'Doviz_Turu
                Else
                    varsadfatura.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Doviz_Turu", y).Value 'Doviz_Turu
                End If
                If DataGridKalemler.Item("Indirim", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0 'Indirim
                Else
                    varsadfatura.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Indirim", y).Value 'Indirim
                End If
                ' Kdv, Tutar and Kdv_Tutari have no Nothing check, unlike the cells around them,
                ' so their grid values go to the command unchanged.
                varsadfatura.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridKalemler.Item("Kdv", y).Value 'Kdv
                If DataGridKalemler.Item("Vergi_Kodu", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = "" 'Vergi_Kodu
                Else
                    varsadfatura.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Kodu", y).Value 'Vergi_Kodu
                End If
                If DataGridKalemler.Item("Vergi_Orani", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0 'Vergi_Orani
                Else
                    varsadfatura.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Vergi_Orani", y).Value 'Vergi_Orani
                End If
                If DataGridKalemler.Item("ReasonCode", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = "" 'ReasonCode
                Else
                    varsadfatura.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("ReasonCode", y).Value 'ReasonCode
                End If
                varsadfatura.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridKalemler.Item("Tutar", y).Value 'Tutar
                If DataGridKalemler.Item("Doviz_Tutari", y).Value = Nothing Then

                    varsadfatura.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0 'Doviz_Tutari

                Else

                    varsadfatura.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Doviz_Tutari", y).Value 'Doviz_Tutari

                End If
                varsadfatura.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Kdv_Tutari", y).Value 'Kdv_Tutari
                If DataGridKalemler.Item("Vergi_Tutari", y).Value = Nothing Then

                    varsadfatura.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0 'Vergi_Tutari

                Else

                    varsadfatura.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = DataGridKalemler.Item("Vergi_Tutari", y).Value 'Vergi_Tutari

                End If
                If DataGridKalemler.Item("Ozel_Hareket_No", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = "" 'Ozel_Hareket_No
                Else
                    varsadfatura.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Ozel_Hareket_No", y).Value 'Ozel_Hareket_No
                End If
                If DataGridKalemler.Item("Teslimat_No", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = "" 'Teslimat_No
                Else
                    varsadfatura.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Teslimat_No", y).Value 'Teslimat_No
                End If
                If DataGridKalemler.Item("Cikis_Izleme_No", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = "" 'Cikis_Izleme_No
                Else
                    varsadfatura.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Cikis_Izleme_No", y).Value 'Cikis_Izleme_No
                End If
                If DataGridKalemler.Item("Siparis_Fis_No", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = "" 'Siparis_Fis_No
                Else
                    varsadfatura.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Siparis_Fis_No", y).Value 'Siparis_Fis_No
                End If
                If DataGridKalemler.Item("Siparis_Tarihi", y).Value = Nothing Then
                    ' A missing order date falls back to the invoice date rather than to the fixed
                    ' 1900-01-01 used on the header.
                    varsadfatura.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                Else
                    varsadfatura.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = DataGridKalemler.Item("Siparis_Tarihi", y).Value 'Siparis_Tarihi
                End If
                If DataGridKalemler.Item("Odeme_Sekli", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = "" 'Odeme_Sekli
                Else
                    varsadfatura.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Odeme_Sekli", y).Value 'Odeme_Sekli
                End If
                If DataGridKalemler.Item("Depo_Kodu", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = "" 'Depo_Kodu
                Else
                    varsadfatura.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", y).Value 'Depo_Kodu
                End If
                If DataGridKalemler.Item("Depo_Adi", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = "" 'Depo_Adi
                Else
                    varsadfatura.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", y).Value 'Depo_Adi
                End If
                ' The grid column Puan feeds Puan_Miktar, and Puan_Degeri feeds Puan_Deger, so the
                ' grid and table names differ here.
                If DataGridKalemler.Item("Puan", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0 'Puan_Miktar
                Else
                    varsadfatura.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = DataGridKalemler.Item("Puan", y).Value 'Puan_Miktar
                End If
                If DataGridKalemler.Item("Puan_Degeri", y).Value = Nothing Then
                    varsadfatura.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0 'Puan_Deger
                Else
                    varsadfatura.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = DataGridKalemler.Item("Puan_Degeri", y).Value 'Puan_Deger
                End If
                varsadfatura.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text 'Sirket_Kodu
                ' Stok_Turu is written as empty text, and Indirim_Tutar and Kdvli_Tutar as 0, for
                ' every row, whatever the grid holds.
                varsadfatura.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                varsadfatura.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                varsadfatura.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                ' The customer code and name are copied onto every line as well as onto the
                ' header.
                varsadfatura.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text 'Cari_Kodu
                varsadfatura.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text 'Cari_Adi
                ' Lines are written live with F=0, matching their header, so the next save's void
                ' script will catch them.
                varsadfatura.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0 'F
                varsadfatura.CommandType = CommandType.Text
                varsadfatura.Transaction = islem
                varsadfatura.ExecuteNonQuery()
            End If
        Next
            ' Commit happens once, after the void script, the header and all line rows have run.
            islem.Commit()
        Catch
            ' After a commit or a completed rollback, the transaction's Connection is Nothing, so
            ' this test skips Rollback when there is nothing left to undo. Throw then passes the
            ' original error on, and the code after End Try does not run.
            If islem.Connection IsNot Nothing Then islem.Rollback()
            Throw
        End Try
        ' FrmFaturalar.Yenile is reached only after a successful commit, so it runs once the new
        ' rows exist.
        FrmFaturalar.Yenile()

        Call Dizayn_Ac()
        ' pcount, psay and cons are fields declared outside this method. They are set to 0 only
        ' after a successful save, following Dizayn_Ac.
        pcount = 0
        psay = 0
        cons = 0


    End Sub

End Class
