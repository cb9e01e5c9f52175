Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Math
Imports System.Data
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports InposExt.Net
Imports System.Runtime.InteropServices
Imports Tulpep.NotificationWindow
Imports CALDEMEX.Module1

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

#Region "Fonksiyonlar"

    ''' <summary>
    ''' Writes one sale in this order: invoice header, then for each grid row an invoice line and a
    ''' stock movement, then the customer account debit, the quick-sale link, and finally each cash
    ''' or card payment with its own account credit. Every insert runs on its own on baglanti and
    ''' nothing here groups them, so an exception partway leaves the rows already written.
    ''' ExecuteNonQuery needs baglanti to be open on entry.
    ''' </summary>
    Sub SatisFaturasiOlustur()
        Dim i As Integer

        Dim FaturaTuru As String
        ' UrunTuru is set only by the scan of the sales grid below and is read once, as the
        ' header's Fatura_Tipi.
        Dim UrunTuru As String
        ' Yaziyla is passed to SayıyıYazıyaCevir together with toplamnet and read straight
        ' afterwards; no other line here assigns it.
        Dim Yaziyla As String
        ' The prefixed text is what gets bound to @Yaziyla_Tutar, which is declared with a size of
        ' 500.
        Dim YaziyazPara As String

        ' The amount-in-words text for toplamnet is stored in the header's Yaziyla_Tutar with the
        ' prefix "YALNIZ : ".
        SayıyıYazıyaCevir(toplamnet, Yaziyla)
        YaziyazPara = "YALNIZ : " & Yaziyla

        ' UrunTuru becomes "OZELMATRAH" as soon as any row has Kdv 0, and the loop stops there.
        ' Otherwise it ends as "SATIS". With an empty grid it stays Nothing and the header gets no
        ' value for Fatura_Tipi.
        For i = 0 To DataGridSatis.Rows.Count - 1
            ' The comparison is late-bound on the cell's Object value, so an empty cell (Nothing)
            ' counts as equal to 0 and also makes the invoice OZELMATRAH; a text cell such as "18"
            ' is converted to a number before it is compared.
            If DataGridSatis.Item("Kdv", i).Value = 0 Then
                UrunTuru = "OZELMATRAH"
                ' Exit For is what keeps the result: without it a later row with a non-zero Kdv
                ' would overwrite OZELMATRAH with SATIS. For rows with Kdv 18, 0 and 8, the scan
                ' stops at the second row and the invoice is OZELMATRAH.
                Exit For
            Else
                ' This is assigned on every non-zero row until a zero row is found; for rows with
                ' Kdv 18 and 8 it is set twice and ends as SATIS.
                UrunTuru = "SATIS"
            End If
        Next

        '  tbl_sgfatura tablosuna ekleme
        '---------------------------------------------------------------------------------------
        Dim sorgufatura As String =
                    "INSERT INTO [TBL_SGFATURA]    ([Fatura_Turu]   ,[Fatura_No]   ,[IslemNo]   ,[Siparis_No]   ,[Siparis_IslemNo]   ,[ServisFis_No]  ,[ServisFis_IslemNo]  ,[Teklif_No]  ,[Teklif_IslemNo]  ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Siparis_Tarihi]   ,[Zaman]   ,[Cari_Kodu]   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]    ,[T_Ek_Vergiler]    ,[T_Kdv]   ,[T_Tevkifat]   ,[Net_Tutar]    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal]  ,[Senaryo]   ,[UUID]   ,[Fatura_Tipi]  ,[Etiket]  ,[Gonderim_Tipi]            ,[Sevk_Cari_Kodu]            ,[Sevk_Cari_Adi]            ,[Odeme_Tipi]            ,[Aciklama]            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]            ,[Notlar4]            ,[Yaziyla_Tutar]            ,[Internet_Satis]            ,[Website]            ,[Odeme_Yontemi]            ,[Odeme_Yontemi_Aciklama]            ,[Odeme_Tarihi]            ,[Tasima_Tarihi]            ,[Tasiyici_Unvan]            ,[Tasiyici_VKN_TCKN]            ,[OzelMatrah]            ,[Oran]            ,[OMVergiTutari]            ,[OMKodu]        ,[Depo_Kodu]          ,[Depo_Adi]   ,[Sirket_Kodu]   ,[F]   ,[Kullanici]   ,[KayitTarihi],[IrsaliyeYerineGecer],[Odeme_Sekli_Kodu]  ,[Odeme_Kanal_Kodu]  ,[Son_Odeme_Tarihi]  ,[Iban]  ,[Para_Birimi]  ,[Banka_Adi]  ,[Sube_Adi]  ,[Harcama_Birim_Cari_Kodu]  ,[Harcama_Birim_Cari_Adi])  VALUES      (@Fatura_Turu    ,@Fatura_No    ,@IslemNo   ,@Siparis_No   ,@Siparis_IslemNo   ,@ServisFis_No  ,@ServisFis_IslemNo  ,@Teklif_No  ,@Teklif_IslemNo ,@Tarih  ,@Irsaliye_Tarihi  ,@Siparis_Tarihi        ,@Zaman       ,@Cari_Kodu      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar      ,@T_Ek_Vergiler     ,@T_Kdv   ,@T_Tevkifat   ,@Net_Tutar   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID   ,@Fatura_Tipi  ,@Etiket  ,@Gonderim_Tipi            ,@Sevk_Cari_Kodu            ,@Sevk_Cari_Adi            ,@Odeme_Tipi            ,@Aciklama            ,@Notlar1            ,@Notlar2            ,@Notlar3            ,@Notlar4            ,@Yaziyla_Tutar            ,@Internet_Satis            ,@Website            ,@Odeme_Yontemi            ,@Odeme_Yontemi_Aciklama            ,@Odeme_Tarihi            ,@Tasima_Tarihi            ,@Tasiyici_Unvan            ,@Tasiyici_VKN_TCKN            ,@OzelMatrah            ,@Oran            ,@OMVergiTutari            ,@OMKodu            ,@Depo_Kodu             ,@Depo_Adi   ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi ,@IrsaliyeYerineGecer   ,@Odeme_Sekli_Kodu   ,@Odeme_Kanal_Kodu   ,@Son_Odeme_Tarihi   ,@Iban   ,@Para_Birimi   ,@Banka_Adi   ,@Sube_Adi   ,@Harcama_Birim_Cari_Kodu   ,@Harcama_Birim_Cari_Adi)  "


        ' This one IslemNo links the header, every line, every stock movement, the account debit
        ' and the quick-sale link. Payments get their own numbers.
        fatislemno = IslemNoGetir()

        ' Parameters are matched by name, so they need not follow the column order in sorgufatura,
        ' but any @name in the text that is never added makes ExecuteNonQuery fail with a
        ' SqlException.
        Dim komutfatura As New SqlCommand(sorgufatura, baglanti)

        'fatura tablosundaki tüm alanlar buraya yazılmalıdır.
        komutfatura.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "02"
        ' TxtE_FaturaNo goes into every table written here: as Fatura_No on the header, lines and
        ' link, and as Fis_No on the stock and account rows.
        komutfatura.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtE_FaturaNo.Text
        ' Here IslemNo is sent as text, while the quick-sale link further down sends the same
        ' fatislemno as Int.
        komutfatura.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = fatislemno
        ' This and the next five order, service-slip and quote references are all sent as empty
        ' strings rather than NULL.
        komutfatura.Parameters.Add("@Siparis_No", SqlDbType.VarChar, 800).Value = ""
        komutfatura.Parameters.Add("@Siparis_IslemNo", SqlDbType.VarChar, 800).Value = ""
        komutfatura.Parameters.Add("@ServisFis_No", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@ServisFis_IslemNo", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Teklif_No", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Teklif_IslemNo", SqlDbType.VarChar, 50).Value = ""
        ' Now is read again for each parameter, so Tarih, Irsaliye_Tarihi and Siparis_Tarihi can
        ' differ by a few milliseconds; they are not one shared timestamp.
        komutfatura.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Now
        komutfatura.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = Now
        komutfatura.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Now
        ' Zaman holds only the time of day, for example "14:05:09", which fits in VarChar 10.
        komutfatura.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = Microsoft.VisualBasic.Format(Now, "HH:mm:ss")
        ' The customer code and name come straight from the two text boxes and are bound again,
        ' unchanged, on the lines, stock movements, account rows and cash rows.
        komutfatura.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
        komutfatura.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
        komutfatura.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
        ' These totals are form fields that are set before this call. Nothing here recomputes them
        ' from the grid rows, so the header holds whatever those fields contain when
        ' SatisFaturasiOlustur runs.
        komutfatura.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = masraftutartoplam
        komutfatura.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = indirimtoplami
        komutfatura.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = tutartoplam
        komutfatura.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = ekvergitoplami
        komutfatura.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = kdvtoplam
        ' Withholding is always stored as 0 for the invoices written here.
        komutfatura.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = 0
        ' toplamnet serves three times: as Net_Tutar here, as the account debit and as the number
        ' spelled out in Yaziyla_Tutar, so all three always agree.
        komutfatura.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = toplamnet
        ' The header's cash register fields stay empty; the register for each payment is stored on
        ' that payment's own TBLNAKIT row.
        komutfatura.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        komutfatura.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        komutfatura.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
        ' The string is converted to a DateTime when the command runs, so the column holds 1
        ' January 1900 rather than NULL. Zarf_Tarihi below gets the same value.
        komutfatura.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        komutfatura.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
        komutfatura.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
        komutfatura.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
        komutfatura.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
        ' Each invoice written here starts with Iptal set to False.
        komutfatura.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
        ' "KAMU FATURASI" is stored as "KAMU". Any other scenario text is stored with its spaces
        ' removed, so "A B" becomes "AB".
        Select Case CBoxSenaryo.Text
            Case "KAMU FATURASI"
                komutfatura.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = "KAMU"
            Case Else
                ' Replace removes only the plain space character; other whitespace such as tabs is
                ' kept.
                komutfatura.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = CBoxSenaryo.Text.Replace(" ", "")
        End Select


        ' A blank ETTN box stores an empty string, not NULL.
        If txtETTN.TextLength = 0 Then
            komutfatura.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
        Else
            komutfatura.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = txtETTN.Text
        End If
        ' Whenever the sales grid has at least one row, UrunTuru is either "OZELMATRAH" or "SATIS"
        ' at this point.
        komutfatura.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = UrunTuru
        ' The label and the sending type are bound as the combo boxes' visible text, with no
        ' mapping to codes.
        komutfatura.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = CboxEtiket.Text
        komutfatura.Parameters.Add("@Gonderim_Tipi", SqlDbType.VarChar, 50).Value = CBoxGonderimTipi.Text
        komutfatura.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
        komutfatura.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
        ' Only the header carries the amount in words; the lines and stock movements have no such
        ' field.
        komutfatura.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = YaziyazPara
        komutfatura.Parameters.Add("@Internet_Satis", SqlDbType.Bit).Value = False
        komutfatura.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = ""
        komutfatura.Parameters.Add("@Odeme_Yontemi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Odeme_Yontemi_Aciklama", SqlDbType.VarChar, 500).Value = ""
        ' Odeme_Tarihi, Tasima_Tarihi and Son_Odeme_Tarihi below all take the moment of saving,
        ' the same as the invoice date.
        komutfatura.Parameters.Add("@Odeme_Tarihi", SqlDbType.DateTime).Value = Now
        komutfatura.Parameters.Add("@Tasima_Tarihi", SqlDbType.DateTime).Value = Now
        komutfatura.Parameters.Add("@Tasiyici_Unvan", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Tasiyici_VKN_TCKN", SqlDbType.VarChar, 11).Value = ""
        ' These four special-base fields stay 0 or empty even when Fatura_Tipi is OZELMATRAH; for
        ' Kdv 0 lines the stock card's MuafiyetKodu is stored per line, as ReasonCode.
        komutfatura.Parameters.Add("@OzelMatrah", SqlDbType.Money).Value = 0
        komutfatura.Parameters.Add("@Oran", SqlDbType.Real).Value = 0
        komutfatura.Parameters.Add("@OMVergiTutari", SqlDbType.Money).Value = 0
        komutfatura.Parameters.Add("@OMKodu", SqlDbType.VarChar, 50).Value = ""
        ' The header's Depo fields stay empty; the stock movements take the warehouse from
        ' txtdepokodu and txtdepoadi instead.
        komutfatura.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
        ' The branch code comes from the login form's txtsubekodu box. The same box scopes the
        ' stock card lookup and fills Sirket_Kodu on every other row written here, except the
        ' quick-sale link, which uses sirketkodu.
        komutfatura.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F is sent as 0 on every table this method writes.
        komutfatura.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        ' The user name is read from the login form's text box at the moment of saving.
        komutfatura.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komutfatura.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        ' The check box's Boolean state maps directly onto the Bit column.
        komutfatura.Parameters.Add("@IrsaliyeYerineGecer", SqlDbType.Bit).Value = Checkirsaliyeyerinegecer.Checked
        komutfatura.Parameters.Add("@Odeme_Sekli_Kodu", SqlDbType.Int).Value = -1
        komutfatura.Parameters.Add("@Odeme_Kanal_Kodu", SqlDbType.VarChar, 10).Value = ""
        komutfatura.Parameters.Add("@Son_Odeme_Tarihi", SqlDbType.DateTime).Value = Now
        komutfatura.Parameters.Add("@Iban", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Para_Birimi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Sube_Adi", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Harcama_Birim_Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutfatura.Parameters.Add("@Harcama_Birim_Cari_Adi", SqlDbType.VarChar, 250).Value = ""
        komutfatura.CommandType = CommandType.Text
        ' The header is written before any line. If this insert throws, nothing else is written,
        ' although fatislemno already holds the number fetched for it.
        komutfatura.ExecuteNonQuery()

        ' Each grid row gives one TBL_SDFATURA line, discount rows included.
        For i = 0 To DataGridSatis.RowCount - 1

            ' The query text is the same on every pass; only the parameter values differ from row
            ' to row.
            Dim sorgu As String =
                     "INSERT INTO [TBL_SDFATURA]  ([Fatura_Turu]    ,[Fatura_No]    ,[IslemNo]      ,[Tarih]       ,[Tur]        ,[Barkod_Kodu]         ,[Stok_Kodu]          ,[Stok_Adi]          ,[Aciklama]           ,[Miktar]            ,[Birim]  ,[Birim_Fiyat]  ,[Kdv_D_H] ,[Dovizli_Birim_Fiyat]   ,[Doviz_Turu]    ,[Indirim]     ,[Kdv]      ,[Vergi_Kodu]       ,[Vergi_Orani]   ,[ReasonCode]       ,[Tutar]         ,[Doviz_Tutari]          ,[Kdv_Tutari]           ,[Vergi_Tutari]    ,[Siparis_Fis_No]     ,[Siparis_Tarihi]  ,[Puan_Miktar]   ,[Puan_Deger]    ,[Sirket_Kodu]     ,[Stok_Turu]      ,[Indirim_Tutar]       ,[Kdvli_Tutar]        ,[Cari_Kodu]         ,[Cari_Adi]          ,[F],[ID])  VALUES     (@Fatura_Turu   ,@Fatura_No   ,@IslemNo ,@Tarih         ,@Tur        ,@Barkod_Kodu       ,@Stok_Kodu      ,@Stok_Adi      ,@Aciklama     ,@Miktar    ,@Birim   ,@Birim_Fiyat   ,@Kdv_D_H  ,@Dovizli_Birim_Fiyat ,@Doviz_Turu         ,@Indirim        ,@Kdv       ,@Vergi_Kodu      ,@Vergi_Orani      ,@ReasonCode     ,@Tutar    ,@Doviz_Tutari   ,@Kdv_Tutari  ,@Vergi_Tutari        ,@Siparis_Fis_No       ,@Siparis_Tarihi ,@Puan_Miktar         ,@Puan_Deger        ,@Sirket_Kodu       ,@Stok_Turu      ,@Indirim_Tutar     ,@Kdvli_Tutar    ,@Cari_Kodu   ,@Cari_Adi  ,@F,@ID)"

            ' A new command for each row keeps each row's parameter set separate; a single reused
            ' command would still carry every parameter added for the previous row.
            Dim komut As New SqlCommand(sorgu, baglanti)
            Dim uniqID As String
            ' A VB local declared inside a loop without an initializer keeps its value across
            ' iterations. An "Indirim" row therefore reuses the ID of the row just before it,
            ' which ties the discount to that line. If the first row is "Indirim", uniqID is still
            ' Nothing.
            If DataGridSatis.Item("Tur", i).Value <> "Indirim" Then
                ' Each non-discount row gets a fresh GUID string, so two product rows never share
                ' an ID, even when they hold the same stock code.
                uniqID = System.Guid.NewGuid.ToString()
                komut.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = uniqID
            Else
                komut.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = uniqID
            End If

            ' "02" matches the header's Fatura_Turu, and the account debit later uses the same
            ' code as its Tip.
            komut.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "02"
            komut.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtE_FaturaNo.Text
            komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = fatislemno
            komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Now
            ' Tur is bound without a Nothing check, and it is the same value that the ID choice
            ' above compares with "Indirim".
            komut.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Tur", i).Value
            ' Empty grid cells are written as "" or 0 so that no column receives NULL.
            If DataGridSatis.Item("BarkodKodu", i).Value = Nothing Then
                komut.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
            Else
                komut.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("BarkodKodu", i).Value
            End If
            If DataGridSatis.Item("StokKodu", i).Value = Nothing Then
                komut.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
            Else
                komut.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", i).Value
            End If
            If DataGridSatis.Item("StokAdi", i).Value = Nothing Then
                komut.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = ""
            Else
                komut.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridSatis.Item("StokAdi", i).Value
            End If

            ' Line descriptions are always stored empty.
            komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""

            ' Real is a 4-byte float, so quantities keep about seven significant digits; an empty
            ' cell and a cell holding 0 both send 0.
            If DataGridSatis.Item("Miktar", i).Value = Nothing Then
                komut.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
            Else
                komut.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridSatis.Item("Miktar", i).Value
            End If
            If DataGridSatis.Item("Birim", i).Value = Nothing Then
                komut.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = ""
            Else
                komut.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Birim", i).Value
            End If
            ' The unit price is stored as the grid shows it, and the constant Kdv_D_H below marks
            ' every line as excluding VAT.
            If DataGridSatis.Item("BirimFiyat", i).Value = Nothing Then
                komut.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = 0
            Else
                komut.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridSatis.Item("BirimFiyat", i).Value
            End If
            ' Every line is marked "Hariç", whatever the grid row holds.
            komut.Parameters.Add("@Kdv_D_H", SqlDbType.VarChar, 50).Value = "Hariç"
            If DataGridSatis.Item("DovizliBirimFiyat", i).Value = Nothing Then
                komut.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
            Else
                komut.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridSatis.Item("DovizliBirimFiyat", i).Value
            End If
            If DataGridSatis.Item("DovizTuru", i).Value = Nothing Then
                ' Doviz_Turu is VarChar, so the 0 written here is sent as the text "0". The same
                ' holds for Indirim and Vergi_Orani.
                komut.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = 0
            Else
                komut.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("DovizTuru", i).Value
            End If
            If DataGridSatis.Item("Indirim", i).Value = Nothing Then
                komut.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
            Else
                komut.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Indirim", i).Value
            End If
            ' Kdv is sent as Int, so the rate stored on the line is a whole number; the same cell
            ' also decides UrunTuru above and whether the ReasonCode lookup below runs.
            If DataGridSatis.Item("Kdv", i).Value = Nothing Then
                komut.Parameters.Add("@Kdv", SqlDbType.Int).Value = 0
            Else
                komut.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridSatis.Item("Kdv", i).Value
            End If
            komut.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
            komut.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
            ' Lines with Kdv 0 take their ReasonCode from the stock card's MuafiyetKodu. Single
            ' quotes in the stock code are doubled because the value is spliced into the SQL text.
            If DataGridSatis.Item("Kdv", i).Value = 0 Then
                Dim ReasonCode As String
                ' This lookup matches on Stok_Kodu only, with no Sirket_Kodu condition, unlike the
                ' parameterised stock card read further down.
                strdeger_al("SELECT MuafiyetKodu FROM TBLSTOK WHERE Stok_Kodu='" & Convert.ToString(DataGridSatis.Item("StokKodu", i).Value).Replace("'", "''") & "'", "MuafiyetKodu", "", ReasonCode)
                komut.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ReasonCode
            Else
                ' Lines with a non-zero VAT rate store an empty ReasonCode.
                komut.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
            End If

            ' Tutar is taken from the grid as it stands; the line total is not recomputed here
            ' from Miktar and Birim_Fiyat.
            If DataGridSatis.Item("Tutar", i).Value = Nothing Then
                komut.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            Else
                komut.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridSatis.Item("Tutar", i).Value
            End If
            If DataGridSatis.Item("DovizTutari", i).Value = Nothing Then
                komut.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
            Else
                komut.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridSatis.Item("DovizTutari", i).Value
            End If
            ' The line's VAT amount comes from the grid column KdvTutari1.
            If DataGridSatis.Item("KdvTutari1", i).Value = Nothing Then
                komut.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
            Else
                komut.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridSatis.Item("KdvTutari1", i).Value
            End If
            ' Vergi_Tutari, and below it the points fields, Indirim_Tutar and Kdvli_Tutar, are
            ' always 0 on the line.
            komut.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
            ' Formatting to "yyyy-MM-dd" drops the time, so Siparis_Tarihi is today at midnight.
            komut.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd")
            komut.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
            komut.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
            komut.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
            komut.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
            komut.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0

            komut.CommandType = CommandType.Text
            ' The line is written before the stock step for the same row, so a row whose stock
            ' movement fails still keeps its invoice line.
            komut.ExecuteNonQuery()

            '------------------------------URUN HAREKET KISMI-----------------------------------
            '-----------------------------------------------------------------------------------
            '++++++++++++++++++++++++++STOK KARTI ISLEMLERI++++++++++++++++++++++++++++++++++++
            '--------------------urun kartı----------------------------------
            Try
                ' Only rows with a stock code get a stock movement. Rows without one, such as
                ' discount rows, only get the invoice line.
                If DataGridSatis.Item("StokKodu", i).Value <> "" Then
                    ' These are reset for every row. If the grid unit differs from the card's
                    ' Fiyat_Birimi, the movement is written with 0 quantity and 0 price. For
                    ' example, a row in "Koli" against a card priced in "Adet" goes out as 0,
                    ' while "adet" is the card's unit and goes out.
                    hmiktar = 0
                    ' hmiktar and brfiyat are not locals of this method, so after the loop they
                    ' still hold the values from the last stock row processed.
                    brfiyat = 0
                    ' alisfiyat is a fresh local for each row and, like the two fields above,
                    ' stays 0 when the units differ, so Alis_Fiyat is then 0 on the movement.
                    Dim alisfiyat As Double = 0
                    Try
                        If DataGridSatis.Item("StokKodu", i).Value <> "" Then
                            Dim bs_ozelurun1 As New BindingSource
                            Dim ds_ozelurun1 As New DataSet
                            Dim sorgu_ozelurun1 As String =
                                                        "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                            Dim sqlkmt_ozelurun As New SqlCommand(sorgu_ozelurun1, baglanti)
                            ' Convert.ToString turns an empty cell into "" rather than Nothing.
                            sqlkmt_ozelurun.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Convert.ToString(DataGridSatis.Item("StokKodu", i).Value)
                            sqlkmt_ozelurun.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                            Dim sqlDa_ozelurun As SqlDataAdapter
                            sqlDa_ozelurun = New SqlDataAdapter(sqlkmt_ozelurun)
                            ' Fill leaves baglanti in the state it found it, so the open
                            ' connection stays usable for the inserts around it; a new DataSet for
                            ' each row means no earlier card's data lingers.
                            sqlDa_ozelurun.Fill(ds_ozelurun1, "Ad_dsstara3")
                            bs_ozelurun1.DataSource = ds_ozelurun1.Tables("Ad_dsstara3")
                            ' DataGridView7 only serves as a holder for the stock card that was
                            ' read. Row 0 is read in the unit check and again for the movement's
                            ' unit. When the lookup returns no row, reading row 0 can throw
                            ' ArgumentOutOfRangeException. The inner catch swallows it, but the read
                            ' for the movement's unit throws again, so the outer catch reports it and
                            ' this row gets no stock movement. The loop
                            ' then goes on with the next row.
                            DataGridView7.DataSource = bs_ozelurun1
                            DataGridView7.Refresh()

                            Try
                                ' Quantity and price move to the stock record only when the grid
                                ' unit equals the card's price unit, case and spaces aside as the
                                ' grid's unit check compares it, so the movement is always in the
                                ' card's own unit.
                                If StrComp(Trim(DataGridSatis.Item("Birim", i).Value), Trim(DataGridView7.Item("Fiyat_Birimi", 0).Value), CompareMethod.Text) = 0 Then
                                    ' For a grid row of 3 at 12.50 in the card's own unit, the
                                    ' movement gets a Cikis_Miktari of 3 and a Fiyat of 12.50.
                                    hmiktar = DataGridSatis.Item("Miktar", i).Value    'miktarı listeden al
                                    brfiyat = DataGridSatis.Item("BirimFiyat", i).Value
                                    ' The card's Alis_Fiyati1 is stored as Alis_Fiyat on the
                                    ' movement; it is read only when the units match.
                                    alisfiyat = DataGridView7.Item("Alis_Fiyati1", 0).Value
                                End If
                            Catch deneme As DivideByZeroException
                                Dim msg As MsgBoxResult
                                msg = MsgBox("Uyarı : " & vbCr & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                                ' Return leaves the whole method: the remaining grid rows, the
                                ' account debit, the quick-sale link and all payments are skipped,
                                ' while the header and the rows already written stay.
                                Return
                            End Try
                        End If

                    Catch ex As ArgumentOutOfRangeException
                    End Try

                    Dim sorgu_urunhareket_kartı As String =
                          "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi])  VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "


                    Dim urunhareket_kartı As New SqlCommand(sorgu_urunhareket_kartı, baglanti)
                    urunhareket_kartı.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", i).Value
                    urunhareket_kartı.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridSatis.Item("StokAdi", i).Value
                    ' Formatting Now to seconds drops the fractional part before it is stored.
                    urunhareket_kartı.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd HH:mm:ss")
                    urunhareket_kartı.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = fatislemno
                    urunhareket_kartı.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtE_FaturaNo.Text
                    urunhareket_kartı.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
                    urunhareket_kartı.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
                    ' Fiyat is brfiyat, which stays 0 when the units differ; the same holds for
                    ' Cikis_Miktari.
                    urunhareket_kartı.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat
                    ' The unit comes from the stock card, not from the grid row, matching the unit
                    ' check above.
                    urunhareket_kartı.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView7.Item("Fiyat_Birimi", 0).Value
                    ' Islem is the fixed text "Satış Faturası" on every movement this method
                    ' writes.
                    urunhareket_kartı.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Satış Faturası"
                    urunhareket_kartı.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                    ' A sale only reduces stock, so Giris_Miktari stays 0 and the quantity goes to
                    ' Cikis_Miktari.
                    urunhareket_kartı.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar
                    ' Bakiye is sent as 0 on each movement; nothing here computes a running
                    ' balance.
                    urunhareket_kartı.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                    ' For invoice number A12 the description reads "A12 Nolu Satış Faturası".
                    urunhareket_kartı.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TxtE_FaturaNo.Text & " Nolu Satış Faturası"
                    urunhareket_kartı.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    ' The warehouse code and name come from txtdepokodu and txtdepoadi, so every
                    ' row of the sale moves stock from one warehouse.
                    urunhareket_kartı.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = txtdepokodu.Text
                    urunhareket_kartı.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = txtdepoadi.Text
                    urunhareket_kartı.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    urunhareket_kartı.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = alisfiyat
                    urunhareket_kartı.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    urunhareket_kartı.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

                    urunhareket_kartı.CommandType = CommandType.Text
                    ' Each movement is written right after its own invoice line, so lines and
                    ' movements alternate row by row.
                    urunhareket_kartı.ExecuteNonQuery()
                End If

            Catch arg As ArgumentOutOfRangeException
                ' Only ArgumentOutOfRangeException is caught here; any other exception, such as a
                ' SqlException from an insert, leaves the method, and everything written before it
                ' stays.
                Dim msg As MsgBoxResult
                msg = MsgBox("Uyarı : " & vbCr & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            End Try
        Next

        ' Both values in the lookup below are spliced into the SQL with their single quotes
        ' doubled, and the customer code is matched together with the branch.
        Dim cariturumu As String
        ' cariturumu decides which side card payments are booked on further down.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_Kod='" & Fat_Txt_CariKod.Text.Replace("'", "''") & "' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Cari_Tipi", "", cariturumu)

        Dim sorgucarihar As String =
                "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Vardiya_No],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Vardiya_No,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        ' The invoice debit is written once for each sale, after all lines and movements, on the
        ' same baglanti.
        Dim komutcarihar As New SqlCommand(sorgucarihar, baglanti)
        komutcarihar.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
        komutcarihar.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
        komutcarihar.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Now
        ' Tip "02" is the same code that the header and the lines carry as Fatura_Turu.
        komutcarihar.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "02"
        komutcarihar.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = fatislemno
        komutcarihar.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtE_FaturaNo.Text
        komutcarihar.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "SATIS FATURASI"
        ' Every account row and cash row here is in "TL"; no currency from the grid is used.
        komutcarihar.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = "TL"
        ' The due date is the moment of saving, so the debit falls due at once.
        komutcarihar.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Now
        ' Every account type gets the same values. The net total is debited and the
        ' payments loop later credits what was paid. For example, a net of 500 with a 200 cash
        ' payment leaves 300 open on the account.
        If cariturumu = "Alıcı" Or cariturumu = "Kefil" Then
            komutcarihar.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = toplamnet
            komutcarihar.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            komutcarihar.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        Else
            komutcarihar.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = toplamnet
            komutcarihar.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            komutcarihar.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        End If
        komutcarihar.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        komutcarihar.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        komutcarihar.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""
        ' Only this debit row records the shift number vno; the payment credits below leave
        ' Vardiya_No out of their column list.
        komutcarihar.Parameters.Add("@Vardiya_No", SqlDbType.VarChar, 50).Value = vno
        komutcarihar.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komutcarihar.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        komutcarihar.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        komutcarihar.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        komutcarihar.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komutcarihar.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        komutcarihar.CommandType = CommandType.Text

        ' The debit is written before any payment credit, so if a payment insert then fails, the
        ' account is left debited for the full net total.
        komutcarihar.ExecuteNonQuery()
        'TBL_FATHIZHAR Tablosuna yapılan hareketler gönderilmektedir.
        Dim sorguFathizHar As String =
         "INSERT INTO [TBL_FATHIZHAR]            ([Fat_IslemNo]            ,[Fatura_No]            ,[HizliSatis_IslemNo]            ,[HizliSatis_No]            ,[Tarih]            ,[F]            ,[SubeKodu])      VALUES            (@Fat_IslemNo            ,@Fatura_No            ,@HizliSatis_IslemNo            ,@HizliSatis_No            ,@Tarih            ,@F            ,@SubeKodu) "
        ' The link row pairs this invoice's fatislemno and number with the quick-sale IslemNo and
        ' number read from toollblislemno and toolfisno.
        Dim komutFatHizHar As New SqlCommand(sorguFathizHar, baglanti)
        ' Both IslemNo values are sent as Int, so fatislemno and toollblislemno.Text must be
        ' numeric text or the insert fails.
        komutFatHizHar.Parameters.Add("@Fat_IslemNo", SqlDbType.Int).Value = fatislemno
        komutFatHizHar.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtE_FaturaNo.Text
        komutFatHizHar.Parameters.Add("@HizliSatis_IslemNo", SqlDbType.Int).Value = toollblislemno.Text
        komutFatHizHar.Parameters.Add("@HizliSatis_No", SqlDbType.VarChar, 50).Value = toolfisno.Text
        komutFatHizHar.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Now
        komutFatHizHar.Parameters.Add("@F", SqlDbType.Int).Value = 0
        komutFatHizHar.Parameters.Add("@SubeKodu", SqlDbType.VarChar, 50).Value = sirketkodu
        komutFatHizHar.CommandType = CommandType.Text
        komutFatHizHar.ExecuteNonQuery()

        ' Payments are reached only after the header, lines, debit and link have been written
        ' without an exception escaping.
        For I = 0 To DataGridOdemeler.Rows.Count - 1
            ' Rows with an empty Fis_Turu are skipped as well, because an empty string compares
            ' equal to Nothing. Veresiye rows get no cash row and no credit, so their share stays
            ' open: on a net of 500 paid with 100 Nakit, 150 KrediKartı and 250 Veresiye, credits
            ' of 100 and 150 are written and 250 remains.
            If DataGridOdemeler.Item("Fis_Turu", I).Value <> Nothing And DataGridOdemeler.Item("Fis_Turu", I).Value <> "Veresiye" Then
                Dim islem_noodemeler As String
                Dim fisnoodemeler As String
                ' Each payment gets its own IslemNo and its own CARI FIS NO, separate from the
                ' invoice numbers.
                islem_noodemeler = IslemNoGetir()

                ' seri, kod1, ayrac and kod2 are not locals of this method; they carry the parts
                ' from this call to the join and to Numara_Kaydet below.
                Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)

                ' The number is joined from its parts before Numara_Kaydet receives the same
                ' parts. For example, "A", "B", "-" and "7" give "AB-7".
                fisnoodemeler = seri & kod1 & ayrac & kod2
                ' Numara_Kaydet runs before either insert for this payment, so it takes effect
                ' even if those inserts then fail.
                Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI FIS NO", FrmGiris.txtsubekodu.Text)
                Dim sorgununakit As String =
                        "INSERT INTO [TBLNAKIT] ([Tarih],[Fis_Turu],[IslemNo],[Fis_No],[Cari_Kodu],[Cari_Adi],[Aciklama],[Doviz],[Borc],[Alacak],[Dovizli_Borc],[Dovizli_Alacak],
[Ozel_Hareket_Kodu] ,[Makbuz_No],[Kur_Farkı_Doviz_Turu],[Kdv_Oranı],[Kdv_Tutari],[Saat],[Banka_Kodu],[Banka_Adi],[Hesap_Kodu],[Hesap_Adi],[Tutar],[Batch_No],[Onay_No],
[Sirket_Kodu],[Kasa_Kodu],[Kasa_Adi],[F],[Bloke],[Banka_Hesap_Kodu],[Banka_Hesap_Adi]) VALUES 
 (@Tarih, @Fis_Turu, @IslemNo,@Fis_No, @Cari_Kodu, @Cari_Adi, @Aciklama, @Doviz, @Borc, @Alacak, @Dovizli_Borc, @Dovizli_Alacak, @Ozel_Hareket_Kodu, @Makbuz_No, @Kur_Farkı_Doviz_Turu,
 @Kdv_Oranı, @Kdv_Tutari, @Saat, @Banka_Kodu, @Banka_Adi,@Hesap_Kodu,@Hesap_Adi ,@Tutar, @Batch_No, @Onay_No, @Sirket_Kodu, @Kasa_Kodu, @Kasa_Adi,@F,@Bloke,@Banka_Hesap_Kodu,@Banka_Hesap_Adi)"

                Dim komutnakit As New SqlCommand(sorgununakit, baglanti)
                komutnakit.CommandType = CommandType.Text

                ' Tarih is sent as text cut to whole seconds and converted to DateTime when the
                ' command runs; the account credit below uses the same format.
                komutnakit.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd HH:mm:ss")
                ' The payment type text is stored three times: as Fis_Turu and Aciklama here and
                ' as Tip on the credit row.
                komutnakit.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Fis_Turu", I).Value
                komutnakit.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = islem_noodemeler
                komutnakit.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = fisnoodemeler
                komutnakit.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
                komutnakit.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
                komutnakit.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = DataGridOdemeler.Item("Fis_Turu", I).Value
                komutnakit.Parameters.Add("@Doviz", SqlDbType.VarChar, 50).Value = "TL"
                ' Only "KrediKartı" and "Nakit" add @Borc and @Alacak. Any other Fis_Turu that
                ' reaches this point leaves them missing and the cash insert fails. For a card,
                ' Satıcı and Diger accounts are booked as Borc and all other types as Alacak.
                If Trim(DataGridOdemeler.Item("Fis_Turu", I).Value) = "KrediKartı" Then
                    ' Card payments are stored with Bloke set to 1, and all other payment types
                    ' with 0.
                    komutnakit.Parameters.Add("@Bloke", SqlDbType.Bit).Value = 1
                    ' For a card payment of 150, a Satıcı or Diger account gets Borc 150 and
                    ' Alacak 0, while an Alıcı, a Kefil or any other type gets Borc 0 and Alacak
                    ' 150.
                    If cariturumu = "Satıcı" Or cariturumu = "Diger" Then
                        ' Math.Abs makes the stored amount positive whatever its sign in the grid,
                        ' so -150 is written as 150.
                        komutnakit.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(DataGridOdemeler.Item("Alacak", I).Value))
                        komutnakit.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    Else
                        komutnakit.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        komutnakit.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(DataGridOdemeler.Item("Alacak", I).Value))
                    End If
                Else
                    ' Bloke is added here for every row that is not a card payment, so the Nakit
                    ' branch below only needs to add Borc and Alacak.
                    komutnakit.Parameters.Add("@Bloke", SqlDbType.Bit).Value = 0
                End If
                ' This is a separate If rather than ElseIf, but a value equal to "KrediKartı"
                ' cannot also equal "Nakit", so at most one Borc and Alacak pair is added. Cash is
                ' always booked as Alacak, whatever the account type.
                If Trim(DataGridOdemeler.Item("Fis_Turu", I).Value) = "Nakit" Then
                    komutnakit.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                    komutnakit.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(DataGridOdemeler.Item("Alacak", I).Value))
                End If
                komutnakit.Parameters.Add("@Dovizli_Borc", SqlDbType.Money).Value = 0
                komutnakit.Parameters.Add("@Dovizli_Alacak", SqlDbType.Money).Value = 0
                komutnakit.Parameters.Add("@Ozel_Hareket_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Makbuz_No", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Kur_Farkı_Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                ' Kdv_Oranı is a TinyInt and is 0 on every payment.
                komutnakit.Parameters.Add("@Kdv_Oranı", SqlDbType.TinyInt).Value = 0
                komutnakit.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
                komutnakit.Parameters.Add("@Saat", SqlDbType.VarChar, 50).Value = ""
                ' The bank, account, batch and approval fields are all left empty, card payments
                ' included.
                komutnakit.Parameters.Add("@Banka_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Banka_Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Banka_Hesap_Adi", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Hesap_Adi", SqlDbType.VarChar, 50).Value = ""
                ' Tutar takes the grid value as it is, sign included, unlike Borc, Alacak and
                ' Alacak_Bakiye, which use Math.Abs.
                komutnakit.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridOdemeler.Item("Alacak", I).Value
                komutnakit.Parameters.Add("@Batch_No", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Onay_No", SqlDbType.VarChar, 50).Value = ""
                komutnakit.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' The register code and name come from the payment row itself, so payments in one
                ' sale can land in different registers.
                komutnakit.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Kasa_Kodu", I).Value
                komutnakit.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Kasa_Adi", I).Value
                komutnakit.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                ' The cash row is written before its account credit, so if the credit insert
                ' fails, the cash row stays without its credit.
                komutnakit.ExecuteNonQuery()
                Dim sorgucarihar_odeme As String =
            "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
                Dim komutcarihar_odeme As New SqlCommand(sorgucarihar_odeme, baglanti)
                komutcarihar_odeme.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Fat_Txt_CariKod.Text
                komutcarihar_odeme.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Fat_Txt_CariAdi.Text
                komutcarihar_odeme.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Microsoft.VisualBasic.Format(Now, "yyyy-MM-dd HH:mm:ss")
                ' The credit's Tip is the payment type, while the invoice debit used "02", so the
                ' two kinds of account rows differ in Tip.
                komutcarihar_odeme.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = DataGridOdemeler.Item("Fis_Turu", I).Value
                ' islem_noodemeler and fisnoodemeler link this credit to its cash row; neither one
                ' carries the invoice's fatislemno or TxtE_FaturaNo.
                komutcarihar_odeme.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = islem_noodemeler
                komutcarihar_odeme.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = fisnoodemeler
                komutcarihar_odeme.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = DataGridOdemeler.Item("Fis_Turu", I).Value
                komutcarihar_odeme.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = "TL"
                komutcarihar_odeme.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Now
                komutcarihar_odeme.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                ' The account always gets a credit here, whatever its type, to offset the invoice's
                ' debit written above.
                komutcarihar_odeme.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(DataGridOdemeler.Item("Alacak", I).Value))
                ' Bakiye is 0 here, as on the debit; no running balance is computed.
                komutcarihar_odeme.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
                komutcarihar_odeme.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutcarihar_odeme.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                komutcarihar_odeme.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""
                komutcarihar_odeme.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                komutcarihar_odeme.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                komutcarihar_odeme.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
                komutcarihar_odeme.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
                komutcarihar_odeme.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                komutcarihar_odeme.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                komutcarihar_odeme.CommandType = CommandType.Text
                ' Once the last payment row has been written, the loop ends and the method goes on
                ' to set the success flag.
                komutcarihar_odeme.ExecuteNonQuery()
            End If
        Next
        ' This flag is set only when every step has finished. The early Return in the unit check and any
        ' exception leave it unchanged.
        satisfaturasiolusturuldumu = True

    End Sub

#End Region

End Class
