' Saves a new stock card from the quick-entry form. After an optional VAT-section check and a
' Yes/No confirmation, it first stores the picture in TBLSTMULT and may create a missing group in
' TBLSTGRUP. It then inserts the TBLSTOK card, an opening movement in TBLSTHARK and a warehouse
' row in TBLSTDEPO under one transaction on the shared connection baglanti. The picture and group
' inserts run before that transaction begins, so a later rollback leaves them in the database. On
' success the form returns to browse mode, calls Hizala_Temizle and starts BackgroundWorker1.
Imports System.Data.SqlClient

Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

#Region "Kaydet"

    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        ' KisimKdvKontrol is called only when Yetki_Okc is set; otherwise the product's VAT rate
        ' is never compared with its section.
        If Yetki_Okc Then
            If KisimKdvKontrol() = False Then
                MsgBox("Kısım Kdv Oranı ile Ürün Kdv Oranı Uyumsuz")
                Exit Sub
            End If
        End If

        ' MsgBox returns a MsgBoxResult, which is compared with vbYes; any other answer ends the
        ' handler without writing anything.
        Dim control As Integer = MsgBox("Bilgiler Kayıt Edilecektir. Devam Edilsin Mi?", MsgBoxStyle.YesNo, "Stok Kayıt")

        If control = vbYes Then


            ' A failure in the picture insert is only shown in a message box, and the save then
            ' goes on with the stock card regardless.
            Try
                If (PicBoxResim.Image IsNot Nothing) Then
                    Dim stream As New System.IO.MemoryStream
                    ' The image is re-encoded as JPEG whatever format it was loaded in.
                    PicBoxResim.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Dim bytearrImage() As Byte
                    bytearrImage = stream.GetBuffer
                    Dim strSQL As String = " INSERT INTO [TBLSTMULT] " &
                        "          ([Stok_Kodu] " &
                        "           ,[Stok_Adi] " &
                        "           ,[Resim] " &
                        "           ,[Sirket_Kodu] " &
                        ") " &
                        "     VALUES " &
                        "           (@Stok_Kodu " &
                        "           ,@Stok_Adi " &
                        "           ,@Resim " &
                        "           ,@Sirket_Kodu " &
                        ") "
                    Dim sqlcommand As New SqlCommand(strSQL, baglanti)
                    ' The picture row is keyed by stock code, name and company. It is written before
                    ' the TBLSTOK row exists.
                    sqlcommand.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
                    sqlcommand.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
                    sqlcommand.Parameters.Add("@Resim", SqlDbType.VarBinary).Value = bytearrImage
                    sqlcommand.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                    sqlcommand.CommandType = CommandType.Text
                    sqlcommand.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' The flag is cleared whether the picture insert ran, failed or was skipped.
            resim1kontrol = 0

            Dim sqlkmt As String
            Dim sqlcmd As SqlCommand
            ' Birim1 and Fiyat_Birimi both receive the single @Fiyat_Birimi value, so a new card
            ' starts with the same unit for pricing and for its first unit.
            sqlkmt = "INSERT INTO [TBLSTOK] ([Sirket_Kodu]  " &
                ",[Stok_Turu]  " &
                ",[Barkod]  " &
                ",[Stok_Kodu]  " &
                ",[Stok_Adi]  " &
                ",[Risk]  " &
                ",[Zaman_Birimi]  " &
                ",[Kdv_Oran1]  " &
                ",[Fiyat_Birimi],[Birim1]  " &
                ",[Grup_Kodu]  " &
                ",[Azami_Miktar]  " &
                ",[Asgari_Miktar]  " &
                ",[Alis_Fiyati1]  " &
                ",[Satis_Fiyati1]  " &
                ",[Satis_Fiyati2]  " &
                ",[Satis_Fiyati3]  " &
                ",[Satis_Fiyati4]  " &
                ",[Terazi]  " &
                ",[SKullanilan]  " &
                ",[Sira]  " &
                ",[TETT]  " &
                ",[PLU_No]  " &
                ",[PLU_Tipi]  " &
                ",[OkcKisim]  " &
                ",[MuafiyetKodu]  " &
                ",[OlusturulmaTarihi]  " &
                ",[Kullanici]  " &
                ",[KayitTarihi]  " &
                ",[YerliUretim]) " &
                "VALUES " &
                "(@Sirket_Kodu  " &
                ",@Stok_Turu  " &
                ",@Barkod  " &
                ",@Stok_Kodu  " &
                ",@Stok_Adi  " &
                ",@Risk  " &
                ",@Zaman_Birimi  " &
                ",@Kdv_Oran1  " &
                ",@Fiyat_Birimi,@Fiyat_Birimi  " &
                ",@Grup_Kodu  " &
                ",@Azami_Miktar  " &
                ",@Asgari_Miktar  " &
                ",@Alis_Fiyati1  " &
                ",@Satis_Fiyati1  " &
                ",@Satis_Fiyati2  " &
                ",@Satis_Fiyati3  " &
                ",@Satis_Fiyati4  " &
                ",@Terazi  " &
                ",@SKullanilan  " &
                ",@Sira  " &
                ",@TETT  " &
                ",@PLU_No  " &
                ",@PLU_Tipi  " &
                ",@OkcKisim  " &
                ",@MuafiyetKodu  " &
                ",@OlusturulmaTarihi  " &
                ",@Kullanici  " &
                ",@KayitTarihi  " &
                ",@YerliUretim)"
            sqlcmd = New SqlCommand(sqlkmt, baglanti)
            sqlcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
            ' Every card made here gets the fixed type "Ticari Mal", zero risk and an empty time
            ' unit.
            sqlcmd.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = "Ticari Mal"
            sqlcmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
            sqlcmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
            sqlcmd.Parameters.Add("@Risk", SqlDbType.Real).Value = 0
            sqlcmd.Parameters.Add("@Zaman_Birimi", SqlDbType.VarChar, 50).Value = ""
            ' The combo text is converted to Int only when the command executes, so a non-numeric
            ' rate fails inside the transaction below and is rolled back.
            sqlcmd.Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = CBoxKdv.Text
            sqlcmd.Parameters.Add("@Fiyat_Birimi", SqlDbType.VarChar, 50).Value = CBoxBirim.Text
            ' There are three group cases: an empty box stores an empty code, a selected list item
            ' stores its value, and typed text not in the list is stored as typed, after the group
            ' is created if needed.
            If CboxGrupKodu.Text <> "" Then
                ' SelectedValue is Nothing when the typed text matches no entry in the bound list.
                If CboxGrupKodu.SelectedValue = Nothing Then
                    Dim say As Integer
                    ' Both values are quoted by doubling single quotes because this count query is
                    ' built as a string rather than with parameters.
                    anadeger_al("SELECT COUNT(Grup_Kodu) as Sayi FROM TBLSTGRUP WHERE Grup_Kodu='" & Replace(CboxGrupKodu.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Sayi", 0, say)
                    ' The new group reuses the code as its name, with an empty description. This
                    ' insert is not part of the later transaction, so it remains even if the stock
                    ' card is rolled back.
                    If say = 0 Then 'Hiçbir kayıt yoksa
                        Dim strStokSelect As String = "INSERT INTO [TBLSTGRUP] ([Grup_Kodu],[Grup_Adi],[Aciklama],[Sirket_Kodu]) VALUES(@Grup_Kodu ,@Grup_Kodu,'',@Sirket_Kodu)"
                        Dim bscmd As New SqlCommand(strStokSelect, baglanti)
                        bscmd.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.Text
                        bscmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
                        Dim bsdta As New SqlDataAdapter(bscmd)
                        bscmd.ExecuteNonQuery()
                    End If
                    sqlcmd.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.Text
                Else
                    sqlcmd.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = CboxGrupKodu.SelectedValue.ToString
                End If
            Else
                sqlcmd.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = ""
            End If
            sqlcmd.Parameters.Add("@Azami_Miktar", SqlDbType.Int).Value = 0
            ' CType throws on a non-numeric minimum quantity. This happens before the transaction,
            ' after any picture or group row has already been written.
            sqlcmd.Parameters.Add("@Asgari_Miktar", SqlDbType.Int).Value = CType(txtasgarimiktar.Text, Integer)
            ' A VAT-included price is turned into a net price by dividing by (100 + rate) / 100
            ' and rounding to 4 places. For example, 118 at rate 18 gives 118 / 1.18 = 100.0000,
            ' while a "Kdv Haric" entry is only rounded.
            If ComboBox3.Text = "Kdv Dahil" Then
                sqlcmd.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(TxtAlisFiyati.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
            Else
                sqlcmd.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(TxtAlisFiyati.Text), 4)
            End If
            ' Each of the four sales prices follows the same rule, with its own include/exclude
            ' combo deciding the conversion.
            If ComboBox4.Text = "Kdv Dahil" Then
                sqlcmd.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati1.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
            Else
                sqlcmd.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati1.Text), 4)
            End If
            If ComboBox5.Text = "Kdv Dahil" Then
                sqlcmd.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati2.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
            Else
                sqlcmd.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati2.Text), 4)
            End If
            If ComboBox6.Text = "Kdv Dahil" Then
                sqlcmd.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati3.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
            Else
                sqlcmd.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati3.Text), 4)
            End If
            If ComboBox7.Text = "Kdv Dahil" Then
                sqlcmd.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati4.Text) / ((100 + CDbl(CBoxKdv.Text)) / 100), 4)
            Else
                sqlcmd.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(CDbl(TxtSatisFiyati4.Text), 4)
            End If
            sqlcmd.Parameters.Add("@Barkod", SqlDbType.VarChar, 50).Value = TxtBarkod.Text
            sqlcmd.Parameters.Add("@Terazi", SqlDbType.Bit).Value = CheckTerazi.Checked
            sqlcmd.Parameters.Add("@SKullanilan", SqlDbType.Bit).Value = CheckBox1.Checked
            sqlcmd.Parameters.Add("@Sira", SqlDbType.Int).Value = txtsira.Text
            ' Formatting to a yyyy-MM-dd string drops the time, so the shelf-life date is stored
            ' at midnight of the picked day.
            sqlcmd.Parameters.Add("@TETT", SqlDbType.DateTime).Value = Format(DtSKT.Value, "yyyy-MM-dd")
            sqlcmd.Parameters.Add("@PLU_No", SqlDbType.Int).Value = TxtPLUNo.Text
            sqlcmd.Parameters.Add("@PLU_Tipi", SqlDbType.Int).Value = CboxPluTipi.SelectedValue
            ' With nothing selected, the section is stored as -1 and the exemption code as an
            ' empty string, instead of leaving those columns null.
            If CBoxOkcKisim.SelectedValue Is Nothing Then
                sqlcmd.Parameters.Add("@OkcKisim", SqlDbType.Int).Value = -1
            Else
                sqlcmd.Parameters.Add("@OkcKisim", SqlDbType.Int).Value = CBoxOkcKisim.SelectedValue
            End If
            If CboxMuafiyetSebebi.SelectedValue Is Nothing Then
                sqlcmd.Parameters.Add("@MuafiyetKodu", SqlDbType.VarChar, 50).Value = ""
            Else
                sqlcmd.Parameters.Add("@MuafiyetKodu", SqlDbType.VarChar, 50).Value = CboxMuafiyetSebebi.SelectedValue
            End If
            ' Creation and record dates each read Now separately, so they can differ by a few
            ' milliseconds.
            sqlcmd.Parameters.Add("@OlusturulmaTarihi", SqlDbType.DateTime).Value = Now
            sqlcmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            sqlcmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            sqlcmd.Parameters.Add("@YerliUretim", SqlDbType.Bit).Value = CheckYerliUretim.Checked
            sqlcmd.CommandType = CommandType.Text
            ' The operation number is fetched before BeginTransaction, so that call runs outside
            ' trn; the value is later written to the movement row's IslemNo.
            Dim islemNo As Object = IslemNoGetir()
            ' BeginTransaction requires baglanti to be open. While the transaction is pending,
            ' every command on this connection must have its Transaction set to trn, or SqlCommand
            ' refuses to execute.
            Dim trn As SqlTransaction = baglanti.BeginTransaction()
            Try
            sqlcmd.Transaction = trn
            sqlcmd.ExecuteNonQuery()

            ' The opening movement uses Islem "Acılıs" and Fis_No "-", with no account. The entry
            ' quantity comes from TxtStMiktar, and exit and balance are zero.
            Dim strinsert As String = " INSERT INTO [TBLSTHARK] " &
            "([Stok_Kodu] " &
            ",[Stok_Adi] " &
            ",[Tarih] " &
            ",[Fis_No] " &
            ",[Islem] " &
            ",[Cari_Kodu] " &
            ",[Cari_Adi] " &
            ",[Fiyat] " &
            ",[Birim] " &
            ",[Giris_Miktari] " &
            ",[Cikis_Miktari] " &
            ",[Bakiye] " &
            ",[Aciklama] " &
            ",[Sirket_Kodu] " &
            ",[Depo_Kodu] " &
            ",[Depo_Adi] " &
            ",[F] " &
            ",[Alis_Fiyat] " &
            " ,[Kullanici] " &
            " ,[KayitTarihi] " &
            " ,[IslemNo]) " &
            "  VALUES " &
            "(@Stok_Kodu " &
            ",@Stok_Adi " &
            ",@Tarih " &
            ",@Fis_No " &
            ",@Islem " &
            ",@Cari_Kodu " &
            ",@Cari_Adi " &
            ",@Fiyat " &
            " ,@Birim " &
            ",@Giris_Miktari " &
            " ,@Cikis_Miktari " &
            ",@Bakiye  " &
            ",@Aciklama " &
            ",@Sirket_Kodu " &
            ",@Depo_Kodu " &
            ",@Depo_Adi " &
            ",@F " &
            ",@Alis_Fiyat " &
            " ,@Kullanici " &
            " ,@KayitTarihi " &
            " ,@IslemNo ) "
            Dim insertcommand As New SqlCommand(strinsert, baglanti)
            insertcommand.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
            insertcommand.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
            insertcommand.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd")
            insertcommand.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = "-"
            insertcommand.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Acılıs"
            insertcommand.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
            insertcommand.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = ""
            ' Fiyat and Alis_Fiyat take the raw purchase-price text, not the VAT-adjusted net
            ' value. With "Kdv Dahil", 118 at rate 18 stores 100 on the card but 118 on this
            ' movement.
            insertcommand.Parameters.Add("@Fiyat", SqlDbType.Money).Value = TxtAlisFiyati.Text
            insertcommand.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = CBoxBirim.Text
            insertcommand.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = TxtStMiktar.Text
            insertcommand.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
            insertcommand.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
            insertcommand.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "Acılıs Fisi"
            insertcommand.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
            ' The three inserts share one transaction. If this line throws because no warehouse is
            ' selected, the TBLSTOK row above is rolled back and the form is not reset.
            insertcommand.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue.ToString
            insertcommand.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
            insertcommand.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            insertcommand.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = TxtAlisFiyati.Text
            insertcommand.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            insertcommand.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            insertcommand.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = islemNo
            insertcommand.CommandType = CommandType.Text
            insertcommand.Transaction = trn
            insertcommand.ExecuteNonQuery()


            ' The warehouse link row has empty shelf fields and Miktar '0', whatever opening
            ' quantity the movement above recorded.
            Dim strdepo As String = "INSERT INTO [TBLSTDEPO] " &
                "([Depo_Kodu]" &
                ",[Depo_Adi]" &
                ",[Raf_Sutun_No]" &
                ",[Raf_No]" &
                ",[Sirket_Kodu]" &
                ",[Stok_Kodu]" &
                ",[Stok_Adi]" &
                ",[Miktar]) " &
                "VALUES (@Depo_Kodu,@Depo_Adi,'','',@Sirket_Kodu,@Stok_Kodu,@Stok_Adi,'0')"
            Dim krytcommand As New SqlCommand(strdepo, baglanti)
            ' SelectedValue is read a second time here; if it is Nothing, the earlier movement
            ' insert has already thrown before this line.
            krytcommand.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = CBoxDepo.SelectedValue.ToString
            krytcommand.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = CBoxDepo.Text
            krytcommand.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
            krytcommand.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
            krytcommand.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
            Dim sqlda As New SqlDataAdapter(krytcommand)
            Dim dta As New DataSet
            Dim bndla As New BindingSource
            krytcommand.Transaction = trn
            krytcommand.ExecuteNonQuery()
            ' Commit runs only after all three inserts succeed, so the card, its opening movement
            ' and its warehouse row are saved together or not at all.
            trn.Commit()
            Catch
                ' After rollback the exception is rethrown out of the click handler. The steps
                ' below are then skipped, so the form stays in entry mode with Kaydet still
                ' enabled.
                trn.Rollback()
                Throw
            End Try

            ' Browsing, editing and deleting are re-enabled and saving is disabled until the form
            ' is prepared for another new card.
            DataGridStoklar.Enabled = True
            BtnDuzelt.Enabled = True
            BtnSil.Enabled = True
            BtnKaydet.Enabled = False
            Hizala_Temizle()

            ' RunWorkerAsync throws InvalidOperationException if BackgroundWorker1 is still busy
            ' from an earlier start.
            BackgroundWorker1.RunWorkerAsync()
            ' SplitContainer1 is hidden and PictureBox1 is docked to fill its container, taking
            ' its place on screen.
            SplitContainer1.Visible = False
            PictureBox1.Dock = DockStyle.Fill
            PictureBox1.Visible = True

        End If
    End Sub

#End Region

End Class
