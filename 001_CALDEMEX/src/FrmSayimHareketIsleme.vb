Imports System.Data.SqlClient'sql veritabanı için bir sınıf oluşturmamızı sağlar.

''' <summary>
''' Posts the stock-count differences of one slip as stock movements at the chosen date.
''' </summary>
Public Class FrmSayimHareketIsleme
    Dim stokmiktari, sayımmiktari, asil As Double
    Dim sqli As String
    Dim sqlkayit As String
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ytk As Boolean
        ' Permission 134 gates the whole posting; without it the user only sees the warning.
        Yetki_Sorgula("134", ytk)
        If ytk = True Then
            Dim x As Integer
            ' Nothing is written unless the user answers Yes.
            x = MsgBox("Uyarı : " + Chr(13) + "Secili Sayımdaki Hareketler İslensin Mi?" + Chr(13) +
                   Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath + Chr(13) + "Gecerli Modul : Stok\Sayım Hareketleri Isleme", vbInformation + vbYesNo + vbMsgBoxHelpButton, "© Cyletix Yazılım")
            If x = vbYes Then

                Dim dset As New DataSet
                Dim islemno As String
                islemno = IslemNoGetir()
                ' In the batch, @StokMiktar is reset to NULL for each line so an item with no F=0
                ' movements does not inherit the previous item's balance. For such an item the
                ' NULL comparisons are unknown, so none of the first three branches run, and the
                ' NULL branch posts the counted quantity as a DEVIR inflow: counted 5 with no
                ' history gives inflow 5. A negative balance is checked after the other branches
                ' and overrides them: book -4 and counted 6 give a surplus inflow of 10.
                Dim str As String
                ' Per unprocessed count line (Kontrol='0') of this slip and company, book stock is
                ' the sum of inflows minus outflows in TBLSTHARK rows with F=0 for that item, unit
                ' and warehouse. Counted 12 against 10 posts a surplus of 2 as inflow; counted 7
                ' against 10 posts a shortage of 3 as outflow; equal posts a zero NET row.
                str = "  	    declare @asilmiktar as float 
       declare @StokMiktar as float 
       declare @aciklama as varchar(250) 
       declare @stokkodu as varchar(50) 
       declare @stokadi as varchar(250) 
       declare @depokodu as varchar (50) 
       declare @depoadi as varchar (250) 
       declare @primarykey as int 
       declare @birim as varchar(50) 
       declare @tarih as datetime 
       declare @fisno as varchar (50) 
       declare @islemno as varchar (50) 
       declare @miktar as float 
       declare @girismiktar as float 
       declare @cikismiktar as float 
       set @tarih='" & Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss") & "' 
      DECLARE _sayim CURSOR FOR SELECT Stok_Kodu,Stok_Adi,Birim,Miktar,Depo_Kodu,Fis_No,Depo_Adi,Primary_Key 
            FROM [dbo].[TBLSTSAYIM] where Fis_No=@pFisNo AND Kontrol='0' AND Sirket_Kodu=@pSirketKodu 
        OPEN _sayim    
          FETCH NEXT FROM _sayim INTO  @stokkodu,@stokadi,@birim, @asilmiktar,@depokodu,@fisno,@depoadi,@primarykey 
          WHILE @@FETCH_STATUS <> -1       
          begin  
 set @StokMiktar=NULL 
 SELECT   @StokMiktar= (SUM(TBLSTHARK.Giris_Miktari)- SUM(TBLSTHARK.Cikis_Miktari))   
 FROM         dbo.TBLSTOK RIGHT OUTER JOIN   
              TBLSTHARK ON dbo.TBLSTOK.Stok_Kodu = TBLSTHARK.Stok_Kodu AND dbo.TBLSTOK.Sirket_Kodu = TBLSTHARK.Sirket_Kodu   
             GROUP BY dbo.TBLSTHARK.F, dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi, dbo.TBLSTOK.Sirket_Kodu  
 ,TBLSTHARK.Depo_Kodu,dbo.TBLSTOK.Fiyat_Birimi  
 HAVING      (TBLSTOK.Sirket_Kodu=@pSirketKodu) AND   TBLSTHARK.F=0 AND 
 dbo.TBLSTOK.Stok_Kodu = @stokkodu AND dbo.TBLSTOK.Fiyat_Birimi= @birim AND dbo.TBLSTOK.Sirket_Kodu=@pSirketKodu and TBLSTHARK.Depo_Kodu=@depokodu  
        if (@asilmiktar>@StokMiktar) 
        begin 
        set @miktar=@asilmiktar-@StokMiktar 
       set @aciklama='SAYIM FAZLASI' 
       set @girismiktar=@miktar 
       set @cikismiktar=0 
       end 
       if (@StokMiktar>@asilmiktar) 
       begin 
       set @miktar=@StokMiktar-@asilmiktar 
       set @aciklama='SAYIM EKSIGI' 
       set @girismiktar=0 
       set @cikismiktar=@miktar 
       end 
       if (@StokMiktar=@asilmiktar) 
       begin 
       set @miktar=0 
       set @aciklama='SAYIM NET' 
       set @girismiktar=@miktar 
       set @cikismiktar=0 
       end 
       if (@StokMiktar<0) 
       begin 
       set @miktar=@asilmiktar+abs(@StokMiktar) 
       set @aciklama='SAYIM FAZLASI' 
       set @girismiktar=@miktar 
       set @cikismiktar=0 
       end 
       if (@StokMiktar IS NULL) 
       begin 
       set @miktar=@asilmiktar 
       set @aciklama='DEVIR' 
       set @girismiktar=@miktar 
       set @cikismiktar=0 
       end 
       set @islemno=(SELECT [dbo].[fn_islemnogetir] ('ISLEM NO',@pSirketKodu) as no) 
       UPDATE TBLNO SET Kod2=Kod2+1 WHERE Modul='ISLEM NO' AND Sirket_Kodu=@pSirketKodu 
       INSERT INTO [dbo].[TBLSTHARK] 
                ([Stok_Kodu] 
                 ,[Stok_Adi] 
                 ,[Tarih] 
                 ,[IslemNo] 
                 ,[Fis_No] 
                 ,[Islem] 
                 ,[Cari_Kodu] 
                 ,[Cari_Adi] 
                 ,[Fiyat] 
                 ,[Birim] 
                 ,[Giris_Miktari] 
                 ,[Cikis_Miktari] 
                 ,[Bakiye] 
                 ,[Aciklama] 
                 ,[Sirket_Kodu] 
                 ,[Depo_Kodu] 
                 ,[Depo_Adi] 
                 ,[F] 
                 ,[Alis_Fiyat]  
                 ,[Kullanici]  
                 ,[KayitTarihi])  
           VALUES 
                 (@stokkodu  
                 ,@stokadi  
                 ,@tarih 
                 ,@islemno  
                 ,@fisno  
                 ,'SAYIM' 
                 ,''  
                 ,'' 
                 ,'0' 
                 ,@birim 
                 ,@girismiktar 
                 ,@cikismiktar 
                 ,'0' 
                 ,@aciklama 
                 ,@pSirketKodu 
                 ,@depokodu 
                  ,@depoadi 
                 ,'0' 
                 ,'0' 
                 ,@pKullanici  
                 ,GETDATE())  
       UPDATE [TBLSTSAYIM]   SET [Kontrol] = '1' WHERE Primary_Key=@primarykey 
       FETCH NEXT FROM _sayim  INTO @stokkodu,@stokadi,@birim, @asilmiktar,@depokodu,@fisno,@depoadi,@primarykey 
          end    
          CLOSE _sayim   
          DEALLOCATE _sayim  "
                ' Each inserted row takes its number from fn_islemnogetir, and TBLNO.Kod2 is then
                ' advanced, so consecutive lines get consecutive numbers. Each processed count
                ' line is then set to Kontrol='1', so clicking again skips lines already posted.
                ' The date is taken from DateTimePicker1 and placed in the text as a yyyy-MM-dd
                ' HH:mm:ss literal, while the slip, company and user are passed as parameters.
                ' baglanti must already be open, because ExecuteNonQuery does not open it.
                Dim komut As New SqlCommand(str, baglanti)
                ' The company comes from the login form and the user name is stored on every
                ' inserted movement.
                komut.Parameters.AddWithValue("@pFisNo", TextBox1.Text)
                komut.Parameters.AddWithValue("@pSirketKodu", FrmGiris.txtsubekodu.Text)
                komut.Parameters.AddWithValue("@pKullanici", FrmGiris.TxtKullaniciAdi.Text)
                Dim da As New SqlDataAdapter(komut)
                ' The whole cursor loop runs in one round trip, with no transaction inside the
                ' batch. Rows posted before an error stay inserted and marked, so a rerun
                ' continues with the remaining unmarked lines. The error leaves this handler, and
                ' the success message is not shown.
                komut.ExecuteNonQuery()
                ' This message appears whenever the batch finishes without error, even if no count
                ' lines matched. That happens when the slip number is wrong or every line is
                ' already marked.
                x = MsgBox("Bilgi : " + Chr(13) + "Islem Basarıyla Tamamlanmıstır." + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath + Chr(13) + "Gecerli Modul : Stok\Sayım Hareketleri Isleme", vbInformation + vbMsgBoxHelpButton, "© Cyletix Yazılım")
            End If

        Else
            Dim xkk As Integer
            ' This is the branch for users without permission 134. It only shows a warning and
            ' does not touch the database.
            xkk = MsgBox("Uyarı : " + Chr(13) + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + Chr(13) + "Dizin : " + Chr(13) + Application.ExecutablePath + Chr(13) + "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelpButton, "© Cyletix Yazılım")
        End If
    End Sub
    ''' <summary>
    ''' The slip list is a shared form instance. Its TextBox6 receives this module's title before it
    ''' is shown, and it is shown under the same MDI parent as this form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        FrmSayimFisListesi.TextBox6.Text = "Sayım Hareket Isleme"
        FrmSayimFisListesi.MdiParent = Me.MdiParent
        FrmSayimFisListesi.Show()
    End Sub

    ''' <summary>
    ''' Closing the form discards nothing persistent, because every posting has already been
    ''' committed by the batch when the success message is shown.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
