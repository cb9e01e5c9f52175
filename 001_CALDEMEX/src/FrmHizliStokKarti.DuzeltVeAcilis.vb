' Lets the quick stock card form edit a selected product, look one up by barcode, and prepare its
' lists when the form loads. An edit rewrites the TBLSTOK row and then renames the stock code
' across the movement, invoice, waybill, receipt and count tables. It then posts a count movement
' that moves the stored balance to the typed quantity, and replaces the product's picture. Each
' step reuses the shared open connection `baglanti` and the form's controls, so the controls must
' still hold the edited values until the steps finish. After saving, the form is cleared and
' `BackgroundWorker1` is started again, as it is at load.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Management
Imports FastReport
Imports FastReport.Utils
Imports Tulpep.NotificationWindow

Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts one count ("SAYIM") movement per TBLSTOK row matching the code and company, so that
    ''' the balance in the chosen warehouse and unit ends at the quantity typed in TxtStMiktar.
    ''' </summary>
    Sub StokMiktariKaydet(StokKodu As String)
        ' A count number is read and then saved straight away, and its four parts (series, code,
        ' separator, code) are joined into the voucher number written on every inserted row.
        Numara_Getir("SAYIM FIS NO", sirketkodu, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "SAYIM FIS NO", sirketkodu)
        Dim Fisno As String
        Fisno = seri & kod1 & ayrac & kod2
        ' Converts the typed quantity from comma-decimal form for the SQL float variable, e.g.
        ' "1.234,5" loses the thousands dot to give "1234,5", then the comma becomes a dot to give
        ' "1234.5".
        Dim ToplamMiktar As String = TxtStMiktar.Text.Replace(".", "").Replace(",", ".")

        ' A cursor walks the matching stock rows, carrying the typed unit and quantity along as
        ' @birim and @asilmiktar. For each row the current balance is entries minus exits for that
        ' code, unit, company and warehouse, counting only rows with F='0'. The IF blocks run in
        ' order and a later match overwrites an earlier one. Counted 12 against a balance of 10
        ' gives 'SAYIM FAZLASI' with an entry of 2. Counted 8 against 10 gives 'SAYIM EKSIGI' with
        ' an exit of 2. Equal amounts give 'SAYIM NET' with 0. A balance of -3 with 5 counted
        ' gives an entry of 8. With no movements, SUM yields NULL, every comparison is unknown,
        ' and only the last block fires: 'DEVIR' with the whole counted amount as an entry. If no
        ' stock row matches, the loop never runs and nothing is inserted.
        Dim SorguStr As String = " declare @asilmiktar as float " & vbCr &
 " declare @StokMiktar as float " & vbCr &
 " declare @aciklama as varchar(250) " & vbCr &
 " declare @stokkodu as varchar(50) " & vbCr &
 " declare @stokadi as varchar(250) " & vbCr &
 " declare @depokodu as varchar (50) " & vbCr &
 " declare @depoadi as varchar (250) " & vbCr &
 " declare @birim as varchar(50) " & vbCr &
 " declare @tarih as datetime " & vbCr &
 " declare @fisno as varchar (50) " & vbCr &
 " declare @miktar as float " & vbCr &
 " declare @girismiktar as float " & vbCr &
 " declare @cikismiktar as float " & vbCr &
 " DECLARE _sayim CURSOR FOR SELECT Stok_Kodu,Stok_Adi,@pBirim,@pMiktar " & vbCr &
 "      FROM [dbo].[TBLSTOK] where Stok_Kodu=@pStokKodu AND Sirket_Kodu=@pSirketKodu " & vbCr &
 "  OPEN _sayim    " & vbCr &
 "    FETCH NEXT FROM _sayim INTO  @stokkodu,@stokadi,@birim, @asilmiktar " & vbCr &
 "    WHILE @@FETCH_STATUS <> -1       " & vbCr &
 "    begin  " & vbCr &
 "    set @StokMiktar=0 " & vbCr &
 "    set @fisno=@pFisNo " & vbCr &
 "    set @depokodu=@pDepoKodu " & vbCr &
 "    set @depoadi=@pDepoAdi " & vbCr &
 " set @StokMiktar=(SELECT  SUM(Giris_Miktari) - SUM(Cikis_Miktari) AS Miktar " & vbCr &
 " FROM dbo.TBLSTHARK  " & vbCr &
 " WHERE Stok_Kodu = @stokkodu AND Birim = @birim AND Sirket_Kodu=@pSirketKodu and depo_kodu=@depokodu  AND F='0') " & vbCr &
 " if (@asilmiktar>@StokMiktar) " & vbCr &
 " begin " & vbCr &
 " set @miktar=@asilmiktar-@StokMiktar " & vbCr &
 " set @aciklama='SAYIM FAZLASI' " & vbCr &
 " set @girismiktar=@miktar " & vbCr &
 " set @cikismiktar=0 " & vbCr &
 " end " & vbCr &
 " if (@StokMiktar>@asilmiktar) " & vbCr &
 " begin " & vbCr &
 " set @miktar=@StokMiktar-@asilmiktar " & vbCr &
 " set @aciklama='SAYIM EKSIGI' " & vbCr &
 " set @girismiktar=0 " & vbCr &
 " set @cikismiktar=@miktar " & vbCr &
 " end " & vbCr &
 " if (@StokMiktar=@asilmiktar) " & vbCr &
 " begin " & vbCr &
 " set @miktar=0 " & vbCr &
 " set @aciklama='SAYIM NET' " & vbCr &
 " set @girismiktar=@miktar " & vbCr &
 " set @cikismiktar=0 " & vbCr &
 " end " & vbCr &
 " if (@StokMiktar<0) " & vbCr &
 " begin " & vbCr &
 " set @miktar=@asilmiktar+abs(@StokMiktar) " & vbCr &
 " set @aciklama='SAYIM FAZLASI' " & vbCr &
 " set @girismiktar=@miktar " & vbCr &
 " set @cikismiktar=0 " & vbCr &
 " end " & vbCr &
 " if (@stokkodu IS NULL or @StokMiktar IS NULL) " & vbCr &
 " begin " & vbCr &
 " set @miktar=@asilmiktar " & vbCr &
 " set @aciklama='DEVIR' " & vbCr &
 " set @girismiktar=@miktar " & vbCr &
 " set @cikismiktar=0 " & vbCr &
 " end " & vbCr &
 " INSERT INTO [dbo].[TBLSTHARK] " & vbCr &
 "          ([Stok_Kodu] " & vbCr &
 "           ,[Stok_Adi] " & vbCr &
 "           ,[Tarih] " & vbCr &
 "           ,[Fis_No] " & vbCr &
 "           ,[Islem] " & vbCr &
 "           ,[Cari_Kodu] " & vbCr &
 "           ,[Cari_Adi] " & vbCr &
 "           ,[Fiyat] " & vbCr &
 "           ,[Birim] " & vbCr &
 "           ,[Giris_Miktari] " & vbCr &
 "           ,[Cikis_Miktari] " & vbCr &
 "           ,[Bakiye] " & vbCr &
 "           ,[Aciklama] " & vbCr &
 "           ,[Sirket_Kodu] " & vbCr &
 "           ,[Depo_Kodu] " & vbCr &
 "           ,[Depo_Adi] " & vbCr &
 "           ,[F] " & vbCr &
 "           ,[Alis_Fiyat]  " & vbCr &
 "           ,[Kullanici]  " & vbCr &
 "           ,[KayitTarihi]  " & vbCr &
 "           ,[IslemNo])  " & vbCr &
 "     VALUES " & vbCr &
 "           (@stokkodu  " & vbCr &
 "           ,@stokadi  " & vbCr &
 "           ,getdate() " & vbCr &
 "           ,@fisno  " & vbCr &
 "           ,'SAYIM' " & vbCr &
 "           ,''  " & vbCr &
 "           ,'' " & vbCr &
 "           ,'0' " & vbCr &
 "           ,@birim " & vbCr &
 "           ,@girismiktar " & vbCr &
 "           ,@cikismiktar " & vbCr &
 "           ,'0' " & vbCr &
 "           ,@aciklama " & vbCr &
 "           ,@pSirketKodu " & vbCr &
 "           ,@depokodu " & vbCr &
 "            ,@depoadi " & vbCr &
 "           ,'0' " & vbCr &
 "           ,'0' " & vbCr &
 "           ,@pKullanici " & vbCr &
 "           ,GETDATE(),@pIslemNo) " & vbCr
        SorguStr = SorguStr & " FETCH NEXT FROM _sayim  INTO @stokkodu,@stokadi,@birim, @asilmiktar " & vbCr & ""
        SorguStr = SorguStr & "    end    " & vbCr & ""
        SorguStr = SorguStr & "    CLOSE _sayim    " & vbCr & ""
        SorguStr = SorguStr & "    DEALLOCATE _sayim "
        Dim Komut As New SqlClient.SqlCommand(SorguStr, baglanti)
        With Komut
            .Parameters.Add("@pBirim", SqlDbType.VarChar, 50).Value = CBoxBirim.Text
            .Parameters.Add("@pMiktar", SqlDbType.VarChar, 50).Value = ToplamMiktar
            .Parameters.Add("@pStokKodu", SqlDbType.VarChar, 50).Value = StokKodu & ""
            .Parameters.Add("@pSirketKodu", SqlDbType.VarChar, 50).Value = sirketkodu
            .Parameters.Add("@pFisNo", SqlDbType.VarChar, 50).Value = Fisno
            ' A warehouse must be selected in CBoxDepo, because ToString is called on its
            ' SelectedValue.
            .Parameters.Add("@pDepoKodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue.ToString
            .Parameters.Add("@pDepoAdi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
            .Parameters.Add("@pKullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' The same operation number goes on every row this batch inserts.
            .Parameters.Add("@pIslemNo", SqlDbType.VarChar, 50).Value = IslemNoGetir() & ""
        End With
        Dim Da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(Komut)
        Komut.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Saves edits to the product selected in DataGridStoklar after the user confirms. The order of
    ''' steps matters: the product row first, then renaming the code in dependent tables, then the
    ''' count movement, then the picture, then reloading.
    ''' </summary>
    Private Sub BtnDuzelt_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        ' When the OKC permission is on, the product's VAT rate must agree with the chosen
        ' register section before anything is written.
        If Yetki_Okc Then
            If KisimKdvKontrol() = False Then
                MsgBox("Kısım Kdv Oranı ile Ürün Kdv Oranı Uyumsuz")
                Exit Sub
            End If
        End If
        Dim Secim As Integer = MsgBox("Seçili Kayıt Düzeltilecektir. Devam Edilsin Mi?", MsgBoxStyle.YesNo, "Stok Düzeltme")
        If Secim = vbYes Then
            ' The row is identified by the grid's Primary_Key, so the stock code itself can be
            ' changed by this update.
            dduzeltprimary = DataGridStoklar.Item("Primary_Key", DataGridStoklar.CurrentRow.Index).Value
            Dim SorgusozguncelpU As String = "UPDATE [TBLSTOK] SET [Stok_Turu] = @Stok_Turu " &
                                      " ,[Stok_Kodu] = @Stok_Kodu " &
                                      " ,[Stok_Adi] = @Stok_Adi " &
                                      " ,[Risk] = @Risk " &
                                      " ,[Zaman_Birimi] = @Zaman_Birimi " &
                                      " ,[Kdv_Oran1] = @Kdv_Oran1 " &
                                      " ,[Fiyat_Birimi] = @Fiyat_Birimi, [Birim1] = @Fiyat_Birimi " &
                                      " ,[Grup_Kodu] = @Grup_Kodu " &
                                      " ,[Asgari_Miktar] = @Asgari_Miktar " &
                                      " ,[Alis_Fiyati1] = @Alis_Fiyati1 " &
                                      " ,[Satis_Fiyati1] = @Satis_Fiyati1 " &
                                      " ,[Satis_Fiyati2] = @Satis_Fiyati2 " &
                                      " ,[Satis_Fiyati3] = @Satis_Fiyati3 " &
                                      " ,[Satis_Fiyati4] = @Satis_Fiyati4 " &
                                      " ,[Terazi] = @Terazi " &
                                      " ,[SKullanilan] = @SKullanilan " &
                                      " ,[Sira] = @Sira " &
                                      " ,[TETT] = @TETT" &
                                      " ,[PLU_No]=@PLU_No" &
                                      ",[PLU_Tipi]=@PLU_Tipi" &
                                      ",[OkcKisim]=@OkcKisim" &
                                      ",[MuafiyetKodu]=@MuafiyetKodu" &
                                      " ,[KayitTarihi] = @KayitTarihi" &
                                      " ,[Kullanici]=@Kullanici" &
                                      ",[YerliUretim]=@YerliUretim" &
                                      ",[Barkod]=@Barkod" &
                                       " WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"
            Dim PUrunGuncelKomut As New SqlCommand(SorgusozguncelpU, baglanti)
            With PUrunGuncelKomut
                .Parameters.Add("@Primary_Key", SqlDbType.Int).Value = dduzeltprimary
                .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                ' Stock type is always written as "Ticari Mal", whatever the row held before.
                .Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = "Ticari Mal"
                .Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                .Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
                ' Risk, VAT, order and PLU values are passed as text and converted to the
                ' parameter's SQL type only when the command runs, so non-numeric text fails at
                ' ExecuteNonQuery.
                .Parameters.Add("@Risk", SqlDbType.Real).Value = TxtRisk.Text
                .Parameters.Add("@Zaman_Birimi", SqlDbType.VarChar, 50).Value = CboxZamanBirimi.Text
                .Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = CBoxKdv.Text
                .Parameters.Add("@Fiyat_Birimi", SqlDbType.VarChar, 50).Value = CBoxBirim.Text
                ' A group typed by hand, with no matching list item, is added to TBLSTGRUP (code
                ' and name both set to the typed text) if the company doesn't have it yet; an
                ' empty box stores an empty group code.
                If CboxGrupKodu.Text <> "" Then
                    If CboxGrupKodu.SelectedValue = Nothing Then
                        Dim grupkayit As Integer
                        anadeger_al("SELECT COUNT(Grup_Kodu) as Sayi FROM TBLSTGRUP WHERE Grup_Kodu='" & CboxGrupKodu.Text.Replace("'", "''") & "' AND Sirket_Kodu='" & sirketkodu & "'", "Sayi", 0, grupkayit)
                        If grupkayit = 0 Then
                            Dim grupekleStr As String = "INSERT INTO [TBLSTGRUP] ([Grup_Kodu],[Grup_Adi],[Aciklama],[Sirket_Kodu]) VALUES(@Grup_Kodu ,@Grup_Adi,'',@Sirket_Kodu)"
                            Dim grupekleKomut As New SqlCommand(grupekleStr, baglanti)
                            grupekleKomut.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.Text
                            grupekleKomut.Parameters.Add("@Grup_Adi", SqlDbType.VarChar, 250).Value = CboxGrupKodu.Text
                            grupekleKomut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                            Dim grupekleDa As SqlDataAdapter = New SqlDataAdapter(grupekleKomut)
                            grupekleKomut.ExecuteNonQuery()
                        End If
                        .Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.Text
                    Else
                        .Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.SelectedValue.ToString
                    End If
                Else
                    .Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = ""
                End If
                ' CInt raises an exception on empty or non-numeric text, which ends the handler
                ' before the UPDATE runs.
                .Parameters.Add("@Asgari_Miktar", SqlDbType.Int).Value = CInt(txtasgarimiktar.Text)

                ' With "Kdv Dahil" chosen, the typed price is turned into the price before VAT:
                ' 118 at 18% gives 118 / (118/100) = 100. The result is rounded to 4 decimals.
                ' Each of the five prices has its own inclusive/exclusive selector but shares the
                ' one VAT rate in CBoxKdv.
                If ComboBox3.Text = "Kdv Dahil" Then
                    .Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtAlisFiyati.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
                Else
                    .Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtAlisFiyati.Text), 4)
                End If
                If ComboBox4.Text = "Kdv Dahil" Then
                    .Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati1.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
                Else
                    .Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati1.Text), 4)
                End If
                If ComboBox5.Text = "Kdv Dahil" Then
                    .Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati2.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
                Else
                    .Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati2.Text), 4)
                End If
                If ComboBox6.Text = "Kdv Dahil" Then
                    .Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati3.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
                Else
                    .Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati3.Text), 4)
                End If
                If ComboBox7.Text = "Kdv Dahil" Then
                    .Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati4.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
                Else
                    .Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = System.Math.Round(CDbl(TxtSatisFiyati4.Text), 4)
                End If
                .Parameters.Add("@Barkod", SqlDbType.VarChar, 50).Value = TxtBarkod.Text
                .Parameters.Add("@Terazi", SqlDbType.Bit).Value = CheckTerazi.Checked
                .Parameters.Add("@SKullanilan", SqlDbType.Bit).Value = CheckBox1.Checked
                .Parameters.Add("@Sira", SqlDbType.Int).Value = txtsira.Text
                .Parameters.Add("@TETT", SqlDbType.DateTime).Value = DtSKT.Value
                .Parameters.Add("@PLU_No", SqlDbType.Int).Value = TxtPLUNo.Text
                .Parameters.Add("@PLU_Tipi", SqlDbType.Int).Value = CboxPluTipi.SelectedValue

                ' No selected register section is stored as -1, and no exemption reason is stored
                ' as an empty string.
                If CBoxOkcKisim.SelectedValue Is Nothing Then
                    .Parameters.Add("@OkcKisim", SqlDbType.Int).Value = -1
                Else
                    .Parameters.Add("@OkcKisim", SqlDbType.Int).Value = CBoxOkcKisim.SelectedValue
                End If
                If CboxMuafiyetSebebi.SelectedValue Is Nothing Then
                    .Parameters.Add("@MuafiyetKodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    .Parameters.Add("@MuafiyetKodu", SqlDbType.VarChar, 50).Value = CboxMuafiyetSebebi.SelectedValue
                End If


                .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                .Parameters.Add("@YerliUretim", SqlDbType.Bit).Value = CheckYerliUretim.Checked
                .CommandType = CommandType.Text

                .ExecuteNonQuery()
            End With
            ' One batch renames the old stock code to the new code and name in the movement table
            ' (also setting unit, user and time there), the purchase and sales invoices, the
            ' waybills, HSDFIS (with unit) and the count table, limited to the current company.
            Dim SatisCariUrunGuncelKomut As String = " UPDATE [dbo].[TBLSTHARK]" &
                                                    " SET [Stok_Kodu] =@Stok_Kodu " &
                                                    ",[Stok_Adi] =@Stok_Adi" &
                                                    ",Birim=@Birim" &
                                                    " ,Kullanici=@Kullanici" &
                                                    ",KayitTarihi=@KayitTarihi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBL_ADFATURA]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBL_SDFATURA]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBL_ADIRSALIYE]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBL_SDIRSALIYE]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBL_HSDFIS]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi" &
                               ",Birim=@Birim  " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu" & vbCr &
                               " UPDATE [dbo].[TBLSTSAYIM]" &
                               " SET [Stok_Kodu] =@Stok_Kodu " &
                               ",[Stok_Adi] =@Stok_Adi " &
                               " WHERE [Stok_Kodu]=@EskiStok_Kodu " &
                               " AND Sirket_Kodu=@SirketKodu"
            Dim SatisCariUrunGuncelKomutprosed As New SqlCommand(SatisCariUrunGuncelKomut, baglanti)
            With SatisCariUrunGuncelKomutprosed
                ' The old code comes from the grid row. The grid's data was loaded before the
                ' TBLSTOK update and has not been reloaded yet, so the row still shows the code as
                ' it was.
                .Parameters.Add("@EskiStok_Kodu", SqlDbType.VarChar, 50).Value = DataGridStoklar("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
                .Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                .Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
                .Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = CBoxBirim.Text
                .Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                .Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                .Parameters.Add("@SirketKodu", SqlDbType.VarChar, 50).Value = sirketkodu
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With

            ' Runs after the rename so that the balance it sums already includes the past
            ' movements filed under the new code.
            StokMiktariKaydet(TxtStokKodu.Text)

            ' Without a picture file location, existing picture rows stored under eski_stok_Kodu
            ' are moved to the new code and name.
            If PicBoxResim.ImageLocation = "" Then
                Dim Sorgu3 As String = " UPDATE [TBLSTMULT] " &
                  "  SET [Stok_Kodu] = @Stok_Kodu " &
                  "     ,[Stok_Adi] = @Stok_Adi " &
                  "      WHERE [Stok_Kodu] =@EskiStok_Kodu " &
                  " AND Sirket_Kodu=@Sirket_Kodu "
                Dim Komut2 As New SqlClient.SqlCommand(Sorgu3, baglanti)
                Komut2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                Komut2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
                Komut2.Parameters.Add("@EskiStok_Kodu", SqlDbType.VarChar, 50).Value = eski_stok_Kodu & ""
                Komut2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                Komut2.ExecuteNonQuery()
            End If
            ' Picture errors are shown in a message box and do not stop the form from being
            ' cleared and reloaded below; the stock, movement and count changes above are not
            ' undone.
            Try
                ' Only this company's picture rows go, and rows saved without a company code, under
                ' the code they carry after the update above; other companies keep theirs.
                Dim resimSil As New SqlClient.SqlCommand("DELETE FROM TBLSTMULT WHERE Stok_Kodu=@Stok_Kodu AND (Sirket_Kodu=@Sirket_Kodu OR Sirket_Kodu IS NULL)", baglanti)
                resimSil.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                resimSil.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                resimSil.ExecuteNonQuery()

                ' The picture currently in PicBoxResim is re-encoded as JPEG and stored as a
                ' single new row. When the box is empty, the product is left with no picture row
                ' for this company.
                If PicBoxResim.Image IsNot Nothing Then
                    Dim ms As New MemoryStream()
                    PicBoxResim.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Dim Resim() As Byte = ms.GetBuffer
                    Dim sorgu As String
                    sorgu = " INSERT INTO [TBLSTMULT] " &
                            "          ([Stok_Kodu] " &
                            "           ,[Stok_Adi] " &
                            "           ,[Resim] " &
                            "           ,[Sirket_Kodu] ) " &
                            "     VALUES " &
                            "           (@Stok_Kodu " &
                            "           ,@Stok_Adi " &
                            "           ,@Resim " &
                            "           ,@Sirket_Kodu ) "
                    Dim Komut2 As New SqlClient.SqlCommand(sorgu, baglanti)
                    With Komut2
                        .Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                        .Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
                        .Parameters.Add("@Resim", SqlDbType.VarBinary).Value = Resim
                        .Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


            ' Clears the form and reloads in the background. The split container is hidden and
            ' PictureBox1 fills the form while `BackgroundWorker1` runs, the same state the form
            ' starts in at load.
            resim1kontrol = 0
            Hizala_Temizle()
            BackgroundWorker1.RunWorkerAsync()

            SplitContainer1.Visible = False
            PictureBox1.Dock = DockStyle.Fill
            PictureBox1.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Looks the typed barcode up in the loaded stock table, not in the database. A match loads the
    ''' product for editing and a miss prepares a new product.
    ''' </summary>
    Sub barkodara()
        ' Filtering the table's DefaultView decides which rows the grid shows, so the row count
        ' below is the number of products carrying this barcode.
        stoklar.DefaultView.RowFilter = "Barkod ='" & TxtBarkod.Text & "'"
        DataGridStoklar.DataSource = stoklar
        DataGridStoklar.Refresh()
        If DataGridStoklar.Rows.Count > 0 Then
            Dim kayitlibarkodUyari As String
            ' The "already registered" message only appears when the company parameter equals "1";
            ' any other value or a missing row stays silent.
            strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Kayıtlı Urun Uyarısı' AND Sirket_Kodu='" & sirketkodu & "'", "Parametre_Degeri", "", kayitlibarkodUyari)
            If kayitlibarkodUyari = "1" Then
                MsgBox("Kayıtlı Ürün", , "Uyarı")
            End If
            BilgileriGetir()
            ' For an existing product only edit and delete stay active, so the same barcode cannot
            ' be saved a second time.
            BtnKaydet.Enabled = False
            BtnDuzelt.Enabled = True
            BtnSil.Enabled = True
        Else
            YeniUrun()
            ' A new product starts with the first unit in the list, which Load fills from
            ' TBLSTBIRIM.
            CBoxBirim.SelectedIndex = 0
            BtnKaydet.Enabled = True
            BtnDuzelt.Enabled = False
        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtBarkod.KeyDown
        ' Enter runs the lookup and moves on to the name field, so a scanner that ends with Enter
        ' fills the card without a mouse.
        If e.KeyCode = Keys.Enter Then
            barkodara()
            TxtStokAdi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the lookup lists the edit and lookup code rely on, then starts the background load
    ''' with the split container hidden.
    ''' </summary>
    Private Sub FrmHizliStokKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Turns off the cross-thread check, so `BackgroundWorker1` can touch the form's controls
        ' without the framework raising an error.
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        BackgroundWorker1.WorkerSupportsCancellation = True

        ' Column layout table: Id numbers rows 1, 2, 3 and so on, and serves as the primary key;
        ' each row holds a column's name, hidden flag, order and width.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Integer))
        dt.Columns.Add("Genislik", GetType(Integer))
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}


        ' PLU types are blank (0), "Ağırlıklı" (1) and "Adetli" (2); the chosen value goes to
        ' @PLU_Tipi when saving.
        Dim TR_DT As New DataTable
        TR_DT.Columns.Add("TipAdi", GetType(String))
        TR_DT.Columns.Add("TipID", GetType(Integer))
        TR_DT.Rows.Add("", 0)
        TR_DT.Rows.Add("Ağırlıklı", 1)
        TR_DT.Rows.Add("Adetli", 2)

        CboxPluTipi.DataSource = TR_DT
        CboxPluTipi.DisplayMember = "TipAdi"
        CboxPluTipi.ValueMember = "TipId"
        CboxPluTipi.Text = ""

        Dim DovizliRafParametreleri As String
        ' The currency shelf label panel, with its rates and printer list, is only prepared when
        ' the company parameter is exactly "Evet".
        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Dovizli Raf Etiketi Kullanıma Acılsın' AND Sirket_Kodu='" & sirketkodu & "'", "Parametre_Degeri", "", DovizliRafParametreleri)
        If DovizliRafParametreleri = "Evet" Then
            Dim Sorgu As String
            Dim Ds5 As New DataSet
            Dim Bs5 As New BindingSource
            Sorgu = "SELECT * FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
            Dim Komut5 As New SqlClient.SqlCommand(Sorgu, baglanti)
            Komut5.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
            Dim Da5 As New SqlClient.SqlDataAdapter(Komut5)

            Da5.Fill(Ds5, "Kurlar")
            Bs5.DataSource = Ds5.Tables("Kurlar")
            DataGridView3.DataSource = Bs5
            DataGridView3.Refresh()
            CheckedListBox1.Items.Clear()
            ' Currency names are copied from the grid, stopping one row before the grid's last
            ' row.
            For i = 0 To DataGridView3.RowCount() - 2
                CheckedListBox1.Items.Add(DataGridView3.Item("Para_Adi", i).Value)
            Next

            Dim settings As New Printing.PrinterSettings
            Try
                ' Every installed printer is listed. The last name containing "TLP", "Etiket" or
                ' "ETIKET" becomes the selection, and any error while listing printers is shown in
                ' a message box.
                For Each pr As String In Printing.PrinterSettings.InstalledPrinters
                    CBoxPrinter.Items.Add(pr)
                    If pr.Contains("TLP") Or pr.Contains("Etiket") Or pr.Contains("ETIKET") Then
                        CBoxPrinter.Text = pr
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            PanelDovizliRafEtiketi.Visible = True
        Else
            PanelDovizliRafEtiketi.Visible = False
        End If

        ' Units are loaded per company. Selecting index 0 afterwards raises an exception if the
        ' company has no units.
        Dim Sorgubirim As String = "SELECT Primary_Key,Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim Komutbirim As New SqlClient.SqlCommand(Sorgubirim, baglanti)
        Komutbirim.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
        Dim Da4 As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(Komutbirim)
        Dim dtBirim As DataTable = New DataTable
        Da4.Fill(dtBirim)
        CBoxBirim.Items.Clear()
        For i = 0 To dtBirim.Rows.Count - 1
            CBoxBirim.Items.Add(dtBirim.Rows(i)("Birim").ToString)

        Next
        CBoxBirim.SelectedIndex = 0

        'OKC
        If Yetki_Okc Then
            ' Register sections are bound by id, so CBoxOkcKisim.SelectedValue is the id saved as
            ' @OkcKisim.
            kisimlar = OkcKisimlar()
            CBoxOkcKisim.DataSource = kisimlar
            CBoxOkcKisim.DisplayMember = "KisimAd"
            CBoxOkcKisim.ValueMember = "KisimId"
        End If

        SplitContainer1.Visible = False
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.Visible = True
        BackgroundWorker1.RunWorkerAsync()
        ' The section-change handler is attached only after binding, so the selection changes
        ' caused by setting DataSource during load do not run it.
        AddHandler CBoxOkcKisim.SelectedIndexChanged, AddressOf Me.CBoxOkcKisim_SelectedIndexChanged
    End Sub
End Class
