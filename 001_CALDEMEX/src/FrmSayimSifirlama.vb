' Zeroes the stock balance of every item that has a balance in the selected count slip's company
' and depot but does not appear on that slip. Button1 checks permission, asks for confirmation,
' then sends one T-SQL batch that walks the nonzero balances with a cursor and inserts an
' offsetting movement for each. The slip number comes from TextBox1, and the company code and user
' name from FrmGiris. Button3 opens FrmSayimFisListesi under the same MDI parent with a heading
' for this operation. Load clears TextBox1 and sets the date picker to today.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class FrmSayimSifirlama
    Dim uyari As Integer
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' FrmSayimFisListesi is the shared default instance, so the heading is set before Show and
        ' stays on that instance.
        FrmSayimFisListesi.TextBox6.Text = "Sayılmayanların Sıfırlanması"
        FrmSayimFisListesi.MdiParent = Me.MdiParent
        FrmSayimFisListesi.Show()


    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmSayimSifirlama_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        TextBox1.Clear()
        ' Now.Date drops the time part, so the picker shows today at midnight.
        DateTimePicker1.Value = Now.Date

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim Durum As Boolean
        ' Durum starts False, so the work below runs only if Yetki_Sorgula sets it to True for
        ' permission code "136".
        Yetki_Sorgula("136", Durum)
        If Durum = True Then

            ' Style 4 + 32 + 16384 is Yes/No buttons, a question icon and foreground display; only
            ' the Yes answer (vbYes) continues.
            Dim cevap As Integer = MsgBox("Sayılmayan Stoklar Sıfırlanacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Sayılmayan Stokların Sıfırlanması Islemi", 4 + 32 + 16384, "© Cyletix Yazılım")
            If cevap = vbYes Then
                Dim kaydet As New BindingSource
                Dim ds As New DataSet
                ' The cursor sums each item's inflow minus outflow for the slip's company and its
                ' depot code and name, counting only rows with F='0', and keeps only nonzero
                ' balances. For example, in 10 and out 3 gives 7, which becomes an outflow of 7
                ' marked 'SAYIM EKSIGI'. A balance of -4 becomes an inflow of 4 marked 'SAYIM
                ' FAZLASI'. Either way the balance ends at zero. Because zero balances are
                ' filtered out, one of the two IF branches always sets the quantities.
                Dim sorgu As String = " declare @Miktar as float " _
                                    & "declare @StokAdi as varchar (250) " _
                                    & "declare @stokkodu as varchar(50) " _
                                    & "declare @birim as varchar(50) " _
                                    & "declare @CariAdi as varchar (250) " _
                                    & "declare @CariKodu as varchar (50) " _
                                    & "declare @Tarih as datetime " _
                                    & "declare @FTno as varchar (50) " _
                                    & "declare @sirketkodu as varchar (50) " _
                                    & "declare @depokodu as varchar (50) " _
                                    & "declare @depoadi as varchar (250) " _
                                    & "declare @girismiktar as float " _
                                    & "declare @cikismiktar as float " _
                                    & "declare @aciklama as varchar (250) " _
                                    & "DECLARE _sthark CURSOR FOR SELECT  Stok_Kodu, Birim, SUM(Giris_Miktari) - SUM(Cikis_Miktari) AS Miktar, " _
                                    & " Sirket_Kodu, Depo_Kodu, Depo_Adi " _
                                    & " FROM dbo.TBLSTHARK WHERE NOT Stok_Kodu IN (SELECT Stok_Kodu " _
                                    & " FROM TBLSTSAYIM WHERE Fis_No=@prmFisNo) AND Sirket_Kodu=@prmSubeKodu AND Depo_Kodu=(SELECT TOP 1 Depo_Kodu " _
                                    & " FROM TBLSTSAYIM WHERE Fis_No=@prmFisNo) AND Depo_Adi=(SELECT  TOP 1 Depo_Adi " _
                                    & " FROM TBLSTSAYIM WHERE Fis_No=@prmFisNo) AND F='0' " _
                                    & " GROUP BY Depo_Kodu, Stok_Kodu, " _
                                    & " Depo_Adi, Birim, Sirket_Kodu " _
                                    & " HAVING SUM(Giris_Miktari) - SUM(Cikis_Miktari)<>0 " _
                                    & " OPEN _sthark     " _
                                    & " FETCH NEXT FROM _sthark INTO " _
                                    & " @stokkodu,@birim,@Miktar,@sirketkodu,@depokodu,@depoadi         " _
                                    & " WHILE @@FETCH_STATUS <> -1    " _
                                    & " begin    " _
                                    & " if (@Miktar<0) BEGIN  " _
                                    & " set @girismiktar=ABS(@Miktar)  " _
                                    & " set @cikismiktar='0'  " _
                                    & " set @aciklama='SAYIM FAZLASI'   " _
                                    & " END    " _
                                    & " if (@Miktar>0) BEGIN  " _
                                    & " set @girismiktar='0'  " _
                                    & " set @cikismiktar=ABS(@Miktar)     " _
                                    & " set @aciklama='SAYIM EKSIGI'   " _
                                    & " END"

                ' The first part of the batch ends in "END" with no trailing space, so the leading
                ' tab keeps it from running into "set".
                sorgu += vbTab & "set @StokAdi=(SELECT TOP 1 Stok_Adi FROM TBLSTOK WHERE (Stok_Kodu=@stokkodu) AND (Sirket_Kodu=@prmSubeKodu))" _
                      & vbTab & "set @ftno=@prmFisNo" _
                      & vbTab & "set @Tarih=(SELECT TOP 1 Tarih " _
                      & " FROM TBLSTSAYIM WHERE Fis_No=@prmFisNo)" _
                      & vbTab & "insert into TBLSTHARK (Stok_Kodu,Stok_Adi,Tarih,Fis_No,Islem,Cari_Kodu,Cari_Adi,Fiyat,Birim,Giris_Miktari,Cikis_Miktari,Bakiye,Aciklama,Sirket_Kodu,Depo_Kodu,Depo_Adi,F,Alis_Fiyat,Kullanici,KayitTarihi) " _
                      & " values (@stokkodu,@StokAdi,@tarih,@ftno,'SAYIM','','','0'," _
                      & vbTab & "@birim,@girismiktar,@cikismiktar,'0'," _
                      & vbTab & "@aciklama,@sirketkodu,@depokodu,@depoadi,'0','0',@prmKullanici,GETDATE())" _
                      & vbTab & "FETCH NEXT FROM _sthark " _
                      & " INTO " _
                      & " @stokkodu,@birim,@Miktar,@sirketkodu,@depokodu,@depoadi         " _
                      & " end       " _
                      & " CLOSE _sthark  " _
                      & "DEALLOCATE _sthark "

                ' The @prm names inside the batch are bound here: the slip number, the company
                ' code and the user recorded in Kullanici.
                Dim komut As New SqlCommand(sorgu, baglanti)
                komut.Parameters.AddWithValue("@prmFisNo", TextBox1.Text)
                komut.Parameters.AddWithValue("@prmSubeKodu", FrmGiris.txtsubekodu.Text)
                komut.Parameters.AddWithValue("@prmKullanici", FrmGiris.TxtKullaniciAdi.Text)
                Dim da As New SqlDataAdapter(komut)
                ' Fill sends the whole batch in one call. The cursor loop and the inserts run on
                ' the server, and each new row carries the slip number, Islem 'SAYIM', F='0', the
                ' slip's date and the current server time.
                da.Fill(ds, "sj1")
                kaydet.DataSource = ds.Tables("sj1")

                ' Style 64 + 16384 shows an information icon in the foreground once the batch has
                ' finished.
                Dim bilgi As Integer = MsgBox("Bilgi : " & Chr(13) & "Islem Basarıyla Tamamlanmıstır." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Sayılmayan Stokların Sıfırlanması Islemi", 64 + 16384, "© Cyletix Yazılım")
            End If
        Else
            ' Style 16 + 16384 shows a critical icon in the foreground when the permission check
            ' fails. No database work is done in this case.
            Dim hata As Integer = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", 16 + 16384, "© Cyletix Yazılım")
        End If
    End Sub
End Class
