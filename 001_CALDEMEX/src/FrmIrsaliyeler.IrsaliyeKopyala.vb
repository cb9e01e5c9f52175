' Copies the selected sales or purchase delivery note, chosen by the active tab, into a new note
' inside one SQL Server transaction. The new note gets a new header, its lines and, when the
' company settings ask for it, copies of the original's stock and current-account movements. Sales
' copies take a fresh number from Numara_Getir and record it with Numara_Kaydet. Purchase copies
' reuse the old number with "-1" appended. Both paths need permission code "322", a Yes answer and
' a current grid cell before any write. Both read the open connection baglanti and the login
' form's user and branch fields.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CALDEMEX.UUID
Imports Tulpep.NotificationWindow
Imports System.Web.Script.Serialization
Imports System.Web
Imports RestSharp
Imports Ionic.Zip
Imports System.Xml.Serialization
Imports System.Linq
Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The copy is driven by the tab caption alone, so renaming either tab text stops that branch
    ''' from running. It does not raise an error.
    ''' </summary>
    Sub IrsaliyeKopyala()

        Dim yetki As Boolean

        ' yetki is read straight after the call, so Yetki_Sorgula is relied on to set it through
        ' its parameter; a False result shows only the refusal box.
        CALL Module1.Yetki_Sorgula("322", yetki)

        ' The two tab checks below are independent If blocks, but only one caption can be selected
        ' at a time, so at most one copy runs per call.
        If yetki = True Then
            'SATIS IRSALİYESİ
            If TabControl1.SelectedTab.Text = "Satıs Irsaliyesi" Then

                ' MsgBox returns a MsgBoxResult that is stored as an Integer and compared with
                ' vbYes; the help flag only adds a Help button.
                Dim sor1 As Integer = MsgBox("Uyarı : " & vbCr & "Secili Irsaliye Kopyalanacaktır. Devam Edilsin Mi ?" & vbCr & _
                                                       vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Fatura\Irsaliyeler", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                ' Any answer but Yes leaves the note uncopied.
                If sor1 = vbYes Then

                    If DataGridSatisIrsaliyeler.CurrentCell Is Nothing Then Exit Sub

                    ' Despite its name, ISLEMNO becomes the new note's Irsaliye_No (@irsno). The
                    ' IslemNo column gets a separate value from IslemNoGetir.
                    Dim no1, no2, no3, no4, ISLEMNO As String

                    'NUMARA GETIR
                    Call Numara_Getir("IRSALIYE", FrmGiris.txtsubekodu.Text, no1, no2, no3, no4)
                    ' The four parts are joined as text with no separator; parts "A", "01", "00",
                    ' "5" give "A01005".
                    ISLEMNO = no1 + no2 + no3 + no4
                    ' The same four parts go back to Numara_Kaydet with the same type and branch,
                    ' so the number just handed out is recorded as used before the copy statement
                    ' runs.
                    Call Numara_Kaydet(no1, no2, no3, no4, "IRSALIYE", FrmGiris.txtsubekodu.Text)

                    ' This needs a current cell. With none selected, CurrentCell is Nothing and
                    ' the copy stops before a number is taken.
                    Dim Index = DataGridSatisIrsaliyeler.CurrentCell.RowIndex
                    ' The primary key picks exactly one header row to copy. The implicit
                    ' conversion of the cell value to Integer relies on Option Strict being off.
                    Dim Pid As Integer = DataGridSatisIrsaliyeler.Item("Primary_Key", Index).Value
                    ' The old note number is what the line copy below matches on, so lines are
                    ' found by number, company and F='0', not by primary key.
                    Dim sIrs As String = DataGridSatisIrsaliyeler.Item("Irsaliye_No", Index).Value

                    ' XACT_ABORT ON makes any runtime error inside the batch roll back the whole
                    ' transaction, so header, lines and movements are copied together or not at
                    ' all. Every copied row gets @islemno, the current user and GETDATE(); other
                    ' columns, UUID included, are carried over unchanged. The stock and account
                    ' inserts run only when the branch's tblsrkt flag is 1; a missing company row
                    ' leaves the flag NULL and skips them. Those movements are found through the
                    ' old note's IslemNo and get the new number as Fis_No.
                    Dim cihdegersrgl As String = (" SET XACT_ABORT ON BEGIN TRAN " & vbCr & _
                                           " declare @irskalemdahil as bit" & vbCr & _
                                            " declare @chirsdeger as bit" & vbCr & _
                                            " declare @islemno as varchar(50)" & vbCr & _
                                              " set @islemno = (@yeniislemno)" & vbCr & _
                                           " INSERT INTO TBL_SGIRSALIYE ([Irsaliye_Turu],[Irsaliye_No],[Teklif_No],[Teklif_IslemNo],[D_Tarih],[F_Sevk_Tarihi],[Zaman],[Cari_Kodu],[Cari_Adi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Plasiyer_Kodu],[Plasiyer_Adi],[Sirket_Kodu],[F],[Matbu_No],[Matbu_Tarihi],[Irsaliye_Durum_Kodu],[Irsaliye_Durum_Aciklamasi],[Irsaliye_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Irsaliye_Cevap_Kodu],[Irsaliye_Cevap_Aciklamasi],[Irsaliye_Cevap_Tarihi],[Iptal],[UUID],[Senaryo],[Irsaliye_Tipi],[Etiket],[Kullanici],[KayitTarihi],[TeslimAlanAdSoyad],[Sevk_Cari_Kodu],[Sevk_Cari_Adi],[Odeme_Tipi],[Aciklama],[Duzenleyen_AdSoyad],[Arac_Plaka],[Ad],[Soyad],[TCKN_VKN],[Notlar1],[Notlar2],[Notlar3],[Notlar4],[Tasima_Tarihi],[Tasiyici_Unvan],[Tasiyici_VKN_TCKN],[IslemNo])" & vbCr & _
                                           " SELECT [Irsaliye_Turu],@irsno,[Teklif_No],[Teklif_IslemNo],[D_Tarih],[F_Sevk_Tarihi],[Zaman],[Cari_Kodu],[Cari_Adi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Plasiyer_Kodu],[Plasiyer_Adi],[Sirket_Kodu],[F],[Matbu_No],[Matbu_Tarihi],[Irsaliye_Durum_Kodu],[Irsaliye_Durum_Aciklamasi],[Irsaliye_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Irsaliye_Cevap_Kodu],[Irsaliye_Cevap_Aciklamasi],[Irsaliye_Cevap_Tarihi],[Iptal],[UUID],[Senaryo],[Irsaliye_Tipi],[Etiket],@kullanici,GETDATE(),[TeslimAlanAdSoyad],[Sevk_Cari_Kodu],[Sevk_Cari_Adi],[Odeme_Tipi],[Aciklama],[Duzenleyen_AdSoyad],[Arac_Plaka],[Ad],[Soyad],[TCKN_VKN],[Notlar1],[Notlar2],[Notlar3],[Notlar4],[Tasima_Tarihi],[Tasiyici_Unvan],[Tasiyici_VKN_TCKN],@islemno " & vbCr & _
                                           " FROM TBL_SGIRSALIYE  WHERE Primary_Key=@pk " & vbCr & _
                                           " INSERT INTO TBL_SDIRSALIYE ([Irsaliye_Turu],[Irsaliye_No],[D_Tarih],[F_Sevk_Tarihi],[Tur],[Barkod_Kodu],[Stok_Kodu],[Stok_Adi],[Miktar],[Birim],[Birim_Fiyat],[Net_Birim_Fiyat],[Dovizli_Birim_Fiyat],[Doviz_Turu],[Indirim],[Kdv],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Tutar],[Doviz_Tutari],[Kdv_Tutari],[Vergi_Tutari],[Ozel_Hareket_No],[Teslimat_No],[Cikis_Izleme_No],[Siparis_Fis_No],[Siparis_Tarihi],[Odeme_Sekli],[Depo_Kodu],[Depo_Adi],[Puan_Miktar],[Puan_Deger],[Sirket_Kodu],[Stok_Turu],[Indirim_Tutar],[Kdvli_Tutar],[Cari_Kodu],[Cari_Adi],[F],[ID],[Kdv_D_H],[IslemNo]) " & vbCr & _
                                           " SELECT [Irsaliye_Turu],@irsno,[D_Tarih],[F_Sevk_Tarihi],[Tur],[Barkod_Kodu],[Stok_Kodu],[Stok_Adi],[Miktar],[Birim],[Birim_Fiyat],[Net_Birim_Fiyat],[Dovizli_Birim_Fiyat],[Doviz_Turu],[Indirim],[Kdv],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Tutar],[Doviz_Tutari],[Kdv_Tutari],[Vergi_Tutari],[Ozel_Hareket_No],[Teslimat_No],[Cikis_Izleme_No],[Siparis_Fis_No],[Siparis_Tarihi],[Odeme_Sekli],[Depo_Kodu],[Depo_Adi],[Puan_Miktar],[Puan_Deger],[Sirket_Kodu],[Stok_Turu],[Indirim_Tutar],[Kdvli_Tutar],[Cari_Kodu],[Cari_Adi],[F],[ID],[Kdv_D_H],@islemno" & vbCr & _
                                           " FROM TBL_SDIRSALIYE   WHERE [Irsaliye_No]=@eskiirsno AND Sirket_Kodu=@subekodu AND F='0' " & vbCr & _
                                           " set @irskalemdahil=(select IrsKalemleriDahil from tblsrkt where Sirket_Kodu=@subekodu) " & vbCr & _
                                           " if @irskalemdahil=1 begin" & vbCr & _
                                            " INSERT INTO TBLSTHARK ([Stok_Kodu],[Stok_Adi],[Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Bakiye],[Aciklama],[Sirket_Kodu],[Depo_Kodu],[Depo_Adi],[F],[Alis_Fiyat],[Kullanici],[KayitTarihi],[IslemNo]) " & vbCr & _
                                            " SELECT [Stok_Kodu],[Stok_Adi],[Tarih],@irsno,[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Bakiye],[Aciklama],[Sirket_Kodu],[Depo_Kodu],[Depo_Adi],[F],[Alis_Fiyat],@kullanici,GETDATE(),@islemno " & vbCr & _
                                            " FROM TBLSTHARK WHERE IslemNo=@eskiislemno AND Sirket_Kodu=@subekodu" & vbCr & _
                                           " end " & vbCr & _
                                            " set @chirsdeger=(select Ch_Irs_Degeri from tblsrkt where Sirket_Kodu=@subekodu) " & vbCr & _
                                         " if @chirsdeger=1 begin" & vbCr & _
                                            " INSERT INTO TBLCARIHAR ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Doviz_Turu],[Vade_Tarihi],[Plasiyer_Kodu],[Plasiyer_Adi],[Gun],[Adat],[TIG_Kodu],[Vardiya_No],[Sirket_Kodu],[F],[Kullanici],[KayitTarihi]) " & vbCr & _
                                            " SELECT [Cari_Kod],[Cari_Adi],[Tarih],[Tip],@islemno,@irsno,[Aciklama],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Doviz_Turu],[Vade_Tarihi],[Plasiyer_Kodu],[Plasiyer_Adi],[Gun],[Adat],[TIG_Kodu],[Vardiya_No],[Sirket_Kodu],[F],@kullanici,GETDATE() " & vbCr & _
                                            " FROM TBLCARIHAR WHERE IslemNo=@eskiislemno AND Sirket_Kodu=@subekodu" & vbCr & _
                                           " end " & vbCr & _
                                           " COMMIT TRAN ")

                    ' The command uses baglanti as it is, so that connection must already be open,
                    ' or ExecuteNonQuery throws.
                    Dim cklhe As New SqlCommand(cihdegersrgl, baglanti)
                    ' IslemNoGetir is called once here, and its text is assigned to @islemno
                    ' inside the batch so every inserted row shares the same value.
                    cklhe.Parameters.AddWithValue("@yeniislemno", Convert.ToString(IslemNoGetir()))
                    ' Only the sales batch references @irsno; the purchase batch builds its number
                    ' in SQL instead.
                    cklhe.Parameters.AddWithValue("@irsno", ISLEMNO)
                    cklhe.Parameters.AddWithValue("@kullanici", FrmGiris.TxtKullaniciAdi.Text)
                    cklhe.Parameters.AddWithValue("@pk", Pid)
                    ' If() swaps a Nothing cell value for an empty string so the parameter always
                    ' carries a value when the batch runs.
                    cklhe.Parameters.AddWithValue("@eskiirsno", If(sIrs, ""))
                    cklhe.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
                    ' Convert.ToString turns a Nothing or DBNull cell into an empty string instead
                    ' of throwing.
                    cklhe.Parameters.AddWithValue("@eskiislemno", Convert.ToString(DataGridSatisIrsaliyeler.Item("IslemNo", Index).Value))
                    ' Any SQL error surfaces here as a SqlException, and YeniLoad below is
                    ' skipped.
                    cklhe.ExecuteNonQuery()

                    ' Reached only after the batch commits, so it runs only after a completed
                    ' copy.
                    YeniLoad()

                End If

            End If


            'Alım IRSALİYESİ
            If TabControl1.SelectedTab.Text = "Alım Irsaliyesi" Then

                ' Same confirmation as the sales path; anything but Yes ends this branch without
                ' touching the database.
                Dim sor1 As Integer = MsgBox("Uyarı : " & vbCr & "Secili Irsaliye Kopyalanacaktır. Devam Edilsin Mi ?" & vbCr & _
                                               vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Fatura\Irsaliyeler", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                If sor1 = vbYes Then

                    ' Unlike the sales path, no number is requested here, so leaving early on a
                    ' missing cell skips every step.
                    If DataGridAlimIrsaliyeler.CurrentCell Is Nothing Then Exit Sub

                    Dim Index = DataGridAlimIrsaliyeler.CurrentCell.RowIndex
                    Dim PID As Integer = DataGridAlimIrsaliyeler.Item("Primary_Key", Index).Value
                    Dim sIrs As String = DataGridAlimIrsaliyeler.Item("Irsaliye_No", Index).Value

                    ' The new number is the old one with "-1" appended: header and lines take it
                    ' from the row's own Irsaliye_No, movements take it from @eskiirsno. For
                    ' example, "A100" becomes "A100-1", and copying that copy gives "A100-1-1".
                    ' The transaction, flag checks and movement copying follow the sales batch.
                    ' The purchase header copies fewer columns than the sales header.
                    Dim cihdegersrgl As String = (" SET XACT_ABORT ON BEGIN TRAN  declare @irskalemdahil as bit" & vbCr & _
                                           " declare @chirsdeger as bit" & vbCr & _
                                            " declare @islemno as varchar(50)" & vbCr & _
                                              " set @islemno = (@yeniislemno)" & vbCr & _
                                          " INSERT INTO TBL_AGIRSALIYE ([Irsaliye_Turu],[Irsaliye_No],[D_Tarih],[F_Sevk_Tarihi],[Zaman],[Cari_Kodu],[Cari_Adi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Plasiyer_Kodu],[Plasiyer_Adi],[Sirket_Kodu],[F],[UUID],[Senaryo],[Irsaliye_Tipi],[Kullanici],[KayitTarihi],[Sevk_Cari_Kodu],[Sevk_Cari_Adi],[Odeme_Tipi],[Aciklama],[Tasima_Tarihi],[Tasiyici_Unvan],[Tasiyici_VKN_TCKN],[IslemNo]) " & _
                                           " SELECT [Irsaliye_Turu],[Irsaliye_No]+'-1',[D_Tarih],[F_Sevk_Tarihi],[Zaman],[Cari_Kodu],[Cari_Adi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[T_Tevkifat],[Net_Tutar],[Plasiyer_Kodu],[Plasiyer_Adi],[Sirket_Kodu],[F],[UUID],[Senaryo],[Irsaliye_Tipi],@kullanici,GETDATE(),[Sevk_Cari_Kodu],[Sevk_Cari_Adi],[Odeme_Tipi],[Aciklama],[Tasima_Tarihi],[Tasiyici_Unvan],[Tasiyici_VKN_TCKN],@islemno" & vbCr & _
                                           " FROM TBL_AGIRSALIYE  WHERE Primary_Key=@pk " & _
                                           " INSERT INTO TBL_ADIRSALIYE ([Irsaliye_Turu],[Irsaliye_No],[D_Tarih],[F_Sevk_Tarihi],[Tur],[Barkod_Kodu],[Stok_Kodu],[Stok_Adi],[Miktar],[Birim],[Birim_Fiyat],[Net_Birim_Fiyat],[Dovizli_Birim_Fiyat],[Doviz_Turu],[Indirim],[Kdv],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Tutar],[Doviz_Tutari],[Kdv_Tutari],[Vergi_Tutari],[Ozel_Hareket_No],[Teslimat_No],[Cikis_Izleme_No],[Siparis_Fis_No],[Siparis_Tarihi],[Odeme_Sekli],[Depo_Kodu],[Depo_Adi],[Puan_Miktar],[Puan_Deger],[Sirket_Kodu],[Stok_Turu],[Indirim_Tutar],[Kdvli_Tutar],[Cari_Kodu],[Cari_Adi],[F],[ID],[Kdv_D_H],[IslemNo]) " & _
                                           " SELECT [Irsaliye_Turu],[Irsaliye_No]+'-1',[D_Tarih],[F_Sevk_Tarihi],[Tur],[Barkod_Kodu],[Stok_Kodu],[Stok_Adi],[Miktar],[Birim],[Birim_Fiyat],[Net_Birim_Fiyat],[Dovizli_Birim_Fiyat],[Doviz_Turu],[Indirim],[Kdv],[Vergi_Kodu],[Vergi_Orani],[ReasonCode],[Tutar],[Doviz_Tutari],[Kdv_Tutari],[Vergi_Tutari],[Ozel_Hareket_No],[Teslimat_No],[Cikis_Izleme_No],[Siparis_Fis_No],[Siparis_Tarihi],[Odeme_Sekli],[Depo_Kodu],[Depo_Adi],[Puan_Miktar],[Puan_Deger],[Sirket_Kodu],[Stok_Turu],[Indirim_Tutar],[Kdvli_Tutar],[Cari_Kodu],[Cari_Adi],[F],[ID],[Kdv_D_H],@islemno" & vbCr & _
                                           " FROM TBL_ADIRSALIYE   WHERE [Irsaliye_No]=@eskiirsno AND Sirket_Kodu=@subekodu AND F='0' " & _
                                "" & vbCr & _
                                           " set @irskalemdahil=(select IrsKalemleriDahil from tblsrkt where Sirket_Kodu=@subekodu) " & vbCr & _
                                           " if @irskalemdahil=1 begin" & vbCr & _
                                            " INSERT INTO TBLSTHARK ([Stok_Kodu],[Stok_Adi],[Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Bakiye],[Aciklama],[Sirket_Kodu],[Depo_Kodu],[Depo_Adi],[F],[Alis_Fiyat],[Kullanici],[KayitTarihi],[IslemNo]) " & vbCr & _
                                            " SELECT [Stok_Kodu],[Stok_Adi],[Tarih],@eskiirsno+'-1',[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Bakiye],[Aciklama],[Sirket_Kodu],[Depo_Kodu],[Depo_Adi],[F],[Alis_Fiyat],@kullanici,GETDATE(),@islemno " & vbCr & _
                                            " FROM TBLSTHARK WHERE IslemNo=@eskiislemno AND Sirket_Kodu=@subekodu" & vbCr & _
                                           " end " & vbCr & _
                                            " set @chirsdeger=(select Ch_Irs_Degeri from tblsrkt where Sirket_Kodu=@subekodu) " & vbCr & _
                                         " if @chirsdeger=1 begin" & vbCr & _
                                            " INSERT INTO TBLCARIHAR ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Doviz_Turu],[Vade_Tarihi],[Plasiyer_Kodu],[Plasiyer_Adi],[Gun],[Adat],[TIG_Kodu],[Vardiya_No],[Sirket_Kodu],[F],[Kullanici],[KayitTarihi]) " & vbCr & _
                                            " SELECT [Cari_Kod],[Cari_Adi],[Tarih],[Tip],@islemno,@eskiirsno+'-1',[Aciklama],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Doviz_Turu],[Vade_Tarihi],[Plasiyer_Kodu],[Plasiyer_Adi],[Gun],[Adat],[TIG_Kodu],[Vardiya_No],[Sirket_Kodu],[F],@kullanici,GETDATE() " & vbCr & _
                                            " FROM TBLCARIHAR WHERE IslemNo=@eskiislemno AND Sirket_Kodu=@subekodu" & vbCr & _
                                           " end " & vbCr & _
                                           " COMMIT TRAN ")

                    Dim cklhe As New SqlCommand(cihdegersrgl, baglanti)
                    ' As in the sales path, one IslemNoGetir value tags the new header, lines and
                    ' movements.
                    cklhe.Parameters.AddWithValue("@yeniislemno", Convert.ToString(IslemNoGetir()))
                    cklhe.Parameters.AddWithValue("@kullanici", FrmGiris.TxtKullaniciAdi.Text)
                    cklhe.Parameters.AddWithValue("@pk", PID)
                    ' This value feeds both the line filter and the "-1" Fis_No of the copied
                    ' stock and account movements, so it should match the header's Irsaliye_No.
                    cklhe.Parameters.AddWithValue("@eskiirsno", If(sIrs, ""))
                    cklhe.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
                    cklhe.Parameters.AddWithValue("@eskiislemno", Convert.ToString(DataGridAlimIrsaliyeler.Item("IslemNo", Index).Value))
                    ' No Numara_Kaydet call is made on this path, because the purchase number is
                    ' derived from the old one.
                    cklhe.ExecuteNonQuery()

                    YeniLoad()

                End If


            End If

            ' Leaves after either branch, or after neither when another tab is active, so the
            ' permission message below is reached only when yetki is False.
            Exit Sub

        Else

            ' The box shows only an OK and a Help button, and its result is not used.
            Dim sor1 As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & _
                                                       "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
End Class
