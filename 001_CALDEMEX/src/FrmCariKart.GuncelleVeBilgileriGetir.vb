' Edits and displays one row of the TBLCARI table through this form, using the DataGridCariListe
' grid as both the list and the source for the edit controls. Guncelle asks for confirmation, then
' sends one SQL batch that rewrites the TBLCARI row chosen by Primary_Key from the form controls.
' The same batch carries the new code and name into related tables wherever rows still hold the
' old code for the current company code. It then calls Yenile and Bilgileri_Getir, which copies
' the grid's current row back into the controls. Hizala hides, sizes and titles the grid columns.
' Both Guncelle and Bilgileri_Getir read the grid's current row, so that row must be the card
' being edited.
Imports System.Data.SqlClient

Partial Public Class FrmCariKart
    Inherits Form

    ''' <summary>
    ''' Runs only when the user answers Yes. The command runs on baglanti without opening it here,
    ''' so that connection must already be open when this is called.
    ''' </summary>
    Public Sub Guncelle()
        ' The answer is kept in mesaj1. Any answer other than vbYes leaves the method without
        ' touching the database.
        mesaj1 = MsgBox("Uyarı : " & Chr(13) & "Cari Kart Güncelleme İslemi Yapılacak.Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Cari\Cari Kart", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If mesaj1 = vbYes Then
            ' XACT_ABORT ON with one explicit transaction means a runtime error in any statement
            ' rolls back the whole batch, so the card and every related table change together or
            ' not at all. Only the TBLCARI statement matches by Primary_Key. Every other statement
            ' matches by @EskiCari_Kod plus @SirketKodu, so renaming code C001 to C002 moves, for
            ' example, all TBLCARIHAR rows of C001 in this company to C002 with the new name. Some
            ' tables name the column Cari_Kod and others Cari_Kodu. TBLCARI's own Sirket_Kodu is
            ' overwritten with the current company code.
            Dim islem As String = " SET XACT_ABORT ON BEGIN TRAN " &
                    " UPDATE [TBLCARI]" &
                  "   SET [Cari_Kod] = @Cari_Kod" &
                     "  ,[Cari_Adi] = @Cari_Adi " &
                     "  ,[Adres] = @Adres  " &
                     "  ,[Ulke_Kodu] = @Ulke_Kodu " &
                     "  ,[Ulke] = @Ulke  " &
                     "  ,[Il_Kodu] = @Il_Kodu " &
                     "  ,[Il] = @Il  " &
                     "  ,[Ilce_Kodu] = @Ilce_Kodu " &
                     "  ,[Ilce] = @Ilce  " &
                     "  ,[Posta_Kodu] = @Posta_Kodu  " &
                     "  ,[Sahis_Sirketi] = @Sahis_Sirketi " &
                     "  ,[Ad] = @Ad  " &
                     "  ,[Soyad] = @Soyad  " &
                     "  ,[Vergi_Dairesi] = @Vergi_Dairesi  " &
                     "  ,[TC_Kimlik_No] = @TC_Kimlik_No " &
                     "  ,[Vergi_Kimlik_No] = @Vergi_Kimlik_No " &
                     "  ,[Telefon1] = @Telefon1  " &
                     "  ,[Telefon1_Dahili] = @Telefon1_Dahili " &
                     "  ,[Telefon2] = @Telefon2  " &
                     "  ,[Telefon2_Dahili] = @Telefon2_Dahili " &
                     "  ,[Cep_Telefonu] = @Cep_Telefonu " &
                     "  ,[Fax] = @Fax  " &
                     "  ,[Fax_Dahili] = @Fax_Dahili  " &
                     "  ,[Ilgili_Kisi] = @Ilgili_Kisi " &
                     "  ,[E_Posta] = @E_Posta  " &
                     "  ,[Web_Sayfa] = @Web_Sayfa  " &
                     "  ,[Cari_Tipi] = @Cari_Tipi  " &
                     "  ,[Plasiyer_Kodu] = @Plasiyer_Kodu  " &
                     "  ,[Plasiyer_Adi] = @Plasiyer_Adi  " &
                     "  ,[Mutabakat_Tarihi] = @Mutabakat_Tarihi " &
                     "  ,[Vade_Gunu] = @Vade_Gunu " &
                     "  ,[Iskonto_Orani] = @Iskonto_Orani " &
                     "  ,[Fiyat_Turu] = @Fiyat_Turu  " &
                     "  ,[Hesap_Limiti] = @Hesap_Limiti " &
                     "  ,[Kilit] = @Kilit  " &
                     "  ,[Resim] = @Resim  " &
                     "  ,[Aciklama] = @Aciklama  " &
                     "  ,[Sirket_Kodu] = @SirketKodu  " &
                     "  ,[Cari_Grup] = @Cari_Grup  " &
                     "  ,[Senaryo] = @Senaryo  " &
                     "  ,[E_Fatura] = @E_Fatura " &
                     "  ,[TIG_Kodu] = @TIG_Kodu " &
                     "  ,[Kullanici] = @Kullanici " &
                     "  ,[KayitTarihi] = @KayitTarihi " &
                     " WHERE Primary_Key = @Primary_Key  " &
                      " UPDATE [dbo].[TBLCARIHAR] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kod]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                        " UPDATE [dbo].[TBLSTHARK] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                        " UPDATE [dbo].[TBLHSBLIST] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kod]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBLCARIIBAN] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kod]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBLNAKIT] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_ADFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_SDFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_ADIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_SDIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_AGIRSALIYE] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_AGFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_HSGFIS] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                         " UPDATE [dbo].[TBL_HSSABIT] SET [Cari_Kod] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kod]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu " & vbCr &
                         " UPDATE [dbo].[TBL_SGFATURA] SET [Cari_Kodu] =@Cari_Kod ,[Cari_Adi] =@Cari_Adi " &
                        " WHERE [Cari_Kodu]=@EskiCari_Kod  AND Sirket_Kodu=@SirketKodu" & vbCr &
                        " COMMIT TRAN "

            ' Each named parameter is added once and reused by every statement in the batch that
            ' mentions it. @Cari_Kod and @Cari_Adi therefore feed the card and all the related
            ' tables alike.
            Dim Kayit As New SqlCommand(islem, baglanti)
            ' The new code comes from the text box. It also becomes the image file name further
            ' down, so changing the code also changes which file the card points to.
            Kayit.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TxtCariKodu.Text
            Kayit.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = TxtCariAdi.Text
            Kayit.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = TxtAdres.Text
            Kayit.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = CBoxUlkeKodu.Text
            Kayit.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = CBoxUlke.Text
            Kayit.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = CBoxIlKodu.Text
            Kayit.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = CBoxIl.Text
            Kayit.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = CBoxIlceKodu.Text
            Kayit.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = CBoxIlce.Text
            Kayit.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = TextBox26.Text
            ' The check box's Boolean is sent as the bit column. The same column is read back into
            ' CheckSahisSirketi by Bilgileri_Getir.
            Kayit.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = CheckSahisSirketi.Checked
            Kayit.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = TxtAd.Text
            Kayit.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = TxtSoyad.Text
            Kayit.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = TxtVergiDaresi.Text
            Kayit.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = TxtVKN.Text
            Kayit.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = TxtTCKNo.Text
            Kayit.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = TxtTelefon1.Text
            Kayit.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = TextBox28.Text
            Kayit.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = TextBox27.Text
            Kayit.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = TextBox29.Text
            Kayit.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = TextBox8.Text
            Kayit.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = TextBox9.Text
            Kayit.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = TextBox30.Text
            Kayit.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = TextBox12.Text
            Kayit.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = TextBox13.Text
            Kayit.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = TextBox14.Text
            Kayit.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = TextBox25.Text
            ' In VB a string compared with Nothing treats Nothing as an empty string, so an empty
            ' combo text takes this branch and stores empty strings for both salesperson fields.
            If CboxPlasiyer.Text = Nothing Then
                Kayit.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                Kayit.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                ' The code is taken from SelectedValue and the name from the visible text.
                ' Bilgileri_Getir restores only the name into the combo.
                Kayit.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                Kayit.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If
            ' The picked day is sent as a string ending in 23:59:59, so any time on the picker is
            ' replaced with the last second of that day. The DateTime parameter converts the
            ' string when the command runs.
            Kayit.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd 23:59:59")
            ' These Int and Money parameters receive raw text box strings. The conversion happens
            ' at execution, so text that does not convert makes ExecuteNonQuery throw and nothing
            ' is committed.
            Kayit.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = TextBox19.Text
            Kayit.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = TextBox20.Text
            Kayit.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = ComboBox2.Text
            Kayit.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = TextBox21.Text
            Kayit.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = ComboBox3.Text

            Try
                ' The picture is written to a file named after the new code before the SQL runs.
                ' For code C002 the file is Dosya\Resim C002.jpg under the startup folder, and it
                ' stays written even if the batch later fails.
                SaveImage(Application.StartupPath & "\Dosya\Resim " & TxtCariKodu.Text & ".jpg", PicBoxResim.Image)
                ' If SaveImage throws, @Resim is never added and the save stops with the image
                ' error itself.
                Kayit.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = Application.StartupPath & "\Dosya\Resim " & TxtCariKodu.Text & ".jpg"
            Catch ex As Exception
                Throw
            End Try

            Kayit.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = TextBox24.Text
            ' SQL Server parameter names are not case sensitive, so @Sirketkodu here binds to
            ' @SirketKodu in the batch. The company code comes from the login form's txtsubekodu.
            Kayit.Parameters.Add("@Sirketkodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            Kayit.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ComboBox5.Text
            Kayit.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ComboBox12.Text
            Kayit.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = CheckBox2.Checked
            Kayit.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox40.Text
            ' The user name from the login form is stored with each update.
            Kayit.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi is restamped with the current time on every update, so it reflects the
            ' last save rather than the creation.
            Kayit.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            ' Primary_Key comes from the uprimary_Key control that Bilgileri_Getir filled from the
            ' grid. It selects the single TBLCARI row to rewrite.
            Kayit.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = uprimary_Key.Text
            ' The old code is read from the grid's current row, not from the text box. The related
            ' tables can only be matched if the grid still shows the card as it was loaded. It
            ' must be read before Yenile runs.
            Kayit.Parameters.Add("@EskiCari_Kod", SqlDbType.VarChar, 50).Value = DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value
            Kayit.CommandType = CommandType.Text
            ' An exception here propagates to the caller, and Yenile and Bilgileri_Getir are then
            ' skipped, leaving the controls as the user edited them.
            Kayit.ExecuteNonQuery()
            Yenile()
            ' This refills the controls from whatever row is current in the grid after Yenile.
            Bilgileri_Getir()
        End If
    End Sub

    ''' <summary>
    ''' Copies each named column of the grid's current row into its control. Nothing happens while
    ''' bin.Count is 0. Columns are read by name, so columns hidden by Hizala remain readable here.
    ''' </summary>
    Public Sub Bilgileri_Getir()
        If bin.Count > 0 Then
            ' The key is kept in a control so that Guncelle can target the same TBLCARI row later.
            uprimary_Key.Text = DataGridCariListe.Item("Primary_Key", DataGridCariListe.CurrentCell.RowIndex).Value

            TxtCariKodu.Text = DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtCariAdi.Text = DataGridCariListe.Item("Cari_Adi", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtAdres.Text = DataGridCariListe.Item("Adres", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxIlKodu.Text = DataGridCariListe.Item("Il_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxIl.Text = DataGridCariListe.Item("Il", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxIlceKodu.Text = DataGridCariListe.Item("Ilce_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxIlce.Text = DataGridCariListe.Item("Ilce", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox26.Text = DataGridCariListe.Item("Posta_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxUlkeKodu.Text = DataGridCariListe.Item("Ulke_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value
            CBoxUlke.Text = DataGridCariListe.Item("Ulke", DataGridCariListe.CurrentCell.RowIndex).Value

            CheckSahisSirketi.Checked = DataGridCariListe.Item("Sahis_Sirketi", DataGridCariListe.CurrentCell.RowIndex).Value

            TxtVergiDaresi.Text = DataGridCariListe.Item("Vergi_Dairesi", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtVKN.Text = DataGridCariListe.Item("Vergi_Kimlik_No", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtAd.Text = DataGridCariListe.Item("Ad", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtSoyad.Text = DataGridCariListe.Item("Soyad", DataGridCariListe.CurrentCell.RowIndex).Value
            TxtTCKNo.Text = DataGridCariListe.Item("TC_Kimlik_No", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox12.Text = DataGridCariListe.Item("Ilgili_Kisi", DataGridCariListe.CurrentCell.RowIndex).Value

            TxtTelefon1.Text = DataGridCariListe.Item("Telefon1", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox28.Text = DataGridCariListe.Item("Telefon1_Dahili", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox27.Text = DataGridCariListe.Item("Telefon2", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox29.Text = DataGridCariListe.Item("Telefon2_Dahili", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox9.Text = DataGridCariListe.Item("Fax", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox30.Text = DataGridCariListe.Item("Fax_Dahili", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox8.Text = DataGridCariListe.Item("Cep_Telefonu", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox13.Text = DataGridCariListe.Item("E_Posta", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox14.Text = DataGridCariListe.Item("Web_Sayfa", DataGridCariListe.CurrentCell.RowIndex).Value

            TextBox25.Text = DataGridCariListe.Item("Cari_Tipi", DataGridCariListe.CurrentCell.RowIndex).Value

            ComboBox5.Text = DataGridCariListe.Item("Cari_Grup", DataGridCariListe.CurrentCell.RowIndex).Value
            ' Only the salesperson name is put back into the combo. The code column is not read
            ' here.
            CboxPlasiyer.Text = DataGridCariListe.Item("Plasiyer_Adi", DataGridCariListe.CurrentCell.RowIndex).Value
            Try
                ' A value the picker cannot take raises FormatException. The user is then warned
                ' and the picker is set to January 1 of the current year, built as the text
                ' "01.01." plus the year.
                DateTimePicker1.Value = DataGridCariListe.Item("Mutabakat_Tarihi", DataGridCariListe.CurrentCell.RowIndex).Value
            Catch ex As FormatException
                mesaj = MsgBox("Uyarı : " & Chr(13) & "Kayıt Yaptıgınız Tarih Gecersiz" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Cari\Cari Kartı", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                DateTimePicker1.Text = "01.01." & Now.Date.Year
            End Try

            TextBox19.Text = DataGridCariListe.Item("Vade_Gunu", DataGridCariListe.CurrentCell.RowIndex).Value
            TextBox20.Text = DataGridCariListe.Item("Iskonto_Orani", DataGridCariListe.CurrentCell.RowIndex).Value
            ComboBox2.Text = DataGridCariListe.Item("Fiyat_Turu", DataGridCariListe.CurrentCell.RowIndex).Value
            ' The limit is shown with two decimal places. Guncelle sends this formatted text back
            ' through the Money parameter.
            TextBox21.Text = FormatNumber(DataGridCariListe.Item("Hesap_Limiti", DataGridCariListe.CurrentCell.RowIndex).Value, 2)
            ComboBox3.Text = DataGridCariListe.Item("Kilit", DataGridCariListe.CurrentCell.RowIndex).Value

            Try
                ' An empty path shows the default picture. A NULL path makes this comparison
                ' throw, which is caught, and the default picture is shown as well.
                If DataGridCariListe.Item("Resim", DataGridCariListe.CurrentCell.RowIndex).Value = "" Then
                    PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
                Else

                    ' The stored path, as written by Guncelle, is loaded directly by the picture
                    ' box.
                    PicBoxResim.ImageLocation = DataGridCariListe.Item("Resim", DataGridCariListe.CurrentCell.RowIndex).Value
                End If
            Catch ex As InvalidCastException
                PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
            End Try

            ' A NULL description fails the string conversion with InvalidCastException and is
            ' shown as an empty text box.
            Try
                TextBox24.Text = DataGridCariListe.Item("Aciklama", DataGridCariListe.CurrentCell.RowIndex).Value
            Catch ex As InvalidCastException
                TextBox24.Text = ""
            End Try

            ComboBox12.Text = DataGridCariListe.Item("Senaryo", DataGridCariListe.CurrentCell.RowIndex).Value
            CheckBox2.Checked = DataGridCariListe.Item("E_Fatura", DataGridCariListe.CurrentCell.RowIndex).Value
            ' TIG_Kodu is tested with IsDBNull up front, so a NULL shows as empty text without
            ' relying on an exception.
            If IsDBNull(DataGridCariListe.Item("TIG_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value) Then
                TextBox40.Text = ""
            Else
                TextBox40.Text = DataGridCariListe.Item("TIG_Kodu", DataGridCariListe.CurrentCell.RowIndex).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the internal and secondary columns and gives the visible ones widths and Turkish
    ''' headers. Every column is addressed by name, so each one must exist in the grid's data
    ''' source.
    ''' </summary>
    Public Sub Hizala()
        ' Primary_Key is hidden from view but stays in the grid, because Bilgileri_Getir reads it
        ' from there.
        DataGridCariListe.Columns("Primary_Key").Visible = False
        DataGridCariListe.Columns("Sahis_Sirketi").Visible = False
        DataGridCariListe.Columns("E_Fatura").Visible = False
        DataGridCariListe.Columns("Sirket_Kodu").Visible = False
        DataGridCariListe.Columns("Resim").Visible = False
        DataGridCariListe.Columns("E_Posta").Visible = False
        DataGridCariListe.Columns("Web_Sayfa").Visible = False
        DataGridCariListe.Columns("Cari_Tipi").Visible = False
        DataGridCariListe.Columns("Plasiyer_Kodu").Visible = False
        DataGridCariListe.Columns("Plasiyer_Adi").Visible = False
        DataGridCariListe.Columns("Mutabakat_Tarihi").Visible = False
        DataGridCariListe.Columns("Vade_Gunu").Visible = False
        DataGridCariListe.Columns("Iskonto_Orani").Visible = False
        DataGridCariListe.Columns("Fiyat_Turu").Visible = False
        DataGridCariListe.Columns("Hesap_Limiti").Visible = False
        DataGridCariListe.Columns("Kilit").Visible = False
        DataGridCariListe.Columns("Cari_Grup").Visible = False
        DataGridCariListe.Columns("Senaryo").Visible = False

        ' The code, name, description and address columns get fixed widths of 150 or 300. The
        ' remaining visible columns mostly use 150.
        DataGridCariListe.Columns("Cari_Kod").Width = 150
        DataGridCariListe.Columns("Cari_Kod").HeaderText = "Cari Kod"

        DataGridCariListe.Columns("Cari_Adi").Width = 300
        DataGridCariListe.Columns("Cari_Adi").HeaderText = "Cari Adı"

        DataGridCariListe.Columns("Aciklama").Width = 300
        DataGridCariListe.Columns("Aciklama").HeaderText = "Açıklama"

        DataGridCariListe.Columns("Adres").Width = 300

        ' The country width and header lines are interleaved, but each of the two columns still
        ' ends up 150 wide with its own header.
        DataGridCariListe.Columns("Ulke_Kodu").Width = 150
        DataGridCariListe.Columns("Ulke").HeaderText = "Ülke"

        DataGridCariListe.Columns("Ulke").Width = 150
        DataGridCariListe.Columns("Ulke_Kodu").HeaderText = "Ülke Kodu"

        DataGridCariListe.Columns("Il").Width = 150
        DataGridCariListe.Columns("Il").HeaderText = "İl"
        DataGridCariListe.Columns("Il_Kodu").Width = 150
        DataGridCariListe.Columns("Il_Kodu").HeaderText = "İl Kodu"

        DataGridCariListe.Columns("Ilce_Kodu").Width = 150
        DataGridCariListe.Columns("Ilce_Kodu").HeaderText = "İlçe Kodu"

        DataGridCariListe.Columns("Ilce").Width = 150
        DataGridCariListe.Columns("Ilce").HeaderText = "İlçe"

        DataGridCariListe.Columns("Posta_Kodu").Width = 150
        DataGridCariListe.Columns("Posta_Kodu").HeaderText = "Posta Kodu"

        DataGridCariListe.Columns("Vergi_Dairesi").Width = 150
        DataGridCariListe.Columns("Vergi_Dairesi").HeaderText = "Vergi Dairesi"

        DataGridCariListe.Columns("Vergi_Kimlik_No").Width = 150
        DataGridCariListe.Columns("Vergi_Kimlik_No").HeaderText = "Vergi Kimlik No"

        DataGridCariListe.Columns("TC_Kimlik_No").Width = 150
        DataGridCariListe.Columns("TC_Kimlik_No").HeaderText = "TC Kimlik No"

        DataGridCariListe.Columns("Telefon1").Width = 150
        DataGridCariListe.Columns("Telefon1").HeaderText = "Telefon 1"

        DataGridCariListe.Columns("Telefon2").Width = 150
        DataGridCariListe.Columns("Telefon2").HeaderText = "Telefon 2"

        DataGridCariListe.Columns("Telefon1_Dahili").Width = 150
        DataGridCariListe.Columns("Telefon1_Dahili").HeaderText = "Telefon 1 Dahili"

        DataGridCariListe.Columns("Telefon2_Dahili").Width = 150
        DataGridCariListe.Columns("Telefon2_Dahili").HeaderText = "Telefon 2 Dahili"

        DataGridCariListe.Columns("Cep_Telefonu").Width = 150
        DataGridCariListe.Columns("Cep_Telefonu").HeaderText = "Cep Telefonu"

        DataGridCariListe.Columns("Fax").Width = 150

        DataGridCariListe.Columns("Fax_Dahili").Width = 150
        DataGridCariListe.Columns("Fax_Dahili").HeaderText = "Fax Dahili"

        DataGridCariListe.Columns("Ilgili_Kisi").Width = 150
        DataGridCariListe.Columns("Ilgili_Kisi").HeaderText = "İlgili Kisi"

        DataGridCariListe.Columns("Kullanici").Width = 100
        DataGridCariListe.Columns("Kullanici").HeaderText = "Kullanıcı"

        DataGridCariListe.Columns("KayitTarihi").Width = 150
        DataGridCariListe.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
        ' Shows registration times as day.month.year followed by 24-hour hours and minutes. The
        ' format applies only to cells holding DateTime values.
        DataGridCariListe.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"

    End Sub

End Class
