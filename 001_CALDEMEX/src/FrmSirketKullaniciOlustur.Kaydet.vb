' Creates a company record and then its first user, in two confirmed steps on one form.
' BtnKaydet_Click inserts a TBLSRKT row built from the company controls. After that insert
' returns, it shows PanelKullanici in PanelSirket's place and disables its own button.
' BtnKullaniciKaydet_Click then inserts the user row, linked to the company through the current
' TxtSirketKodu text. Both handlers run their commands on the shared baglanti connection, which
' must already be open because neither handler opens or closes it.
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports System.Web
Imports ExcelDataReader

Partial Public Class FrmSirketKullaniciOlustur
    Inherits System.Windows.Forms.Form


    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnSirketKaydet.Click


        Dim Secim As Integer


        ' DefaultButton2 makes No the default button, so pressing Enter cancels the save and
        ' nothing is written.
        Secim = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cyletix Yazılım")


        If Secim = vbYes Then


            ' Columns and parameters are paired by position, so a column added here needs a
            ' parameter in the same place in VALUES and a matching Parameters.Add below.
            Dim Sql As String = "INSERT INTO [TBLSRKT] " &
"          ([Sirket_Kodu] " &
"          ,[Sirket_Adi] " &
"          ,[Il] " &
"          ,[Ilce] " &
"          ,[Vergi_Dairesi] " &
"          ,[Vergi_D_No] " &
"          ,[Adres] " &
"          ,[Data_Adres] " &
"          ,[Telefon] " &
"          ,[Fax] " &
"          ,[E_Posta] " &
"          ,[Website] " &
"          ,[Calisma_Yili] " &
"          ,[Resim] " &
"          ,[Ch_Sip_Degeri] " &
"          ,[Ch_Irs_Degeri] " &
"          ,[Ch_OtoServ_Degeri] " &
"          ,[Ch_Muay_Degeri] " &
"          ,[KSUyarisi] " &
"          ,[TETTUyarisi] " &
"          ,[SpFisKalemleriDahil] " &
"          ,[IrsKalemleriDahil] " &
"          ,[OtoServFisKalemleriDahil] " &
"          ,[StokKoduGonder] " &
"          ,[YedekAdresi1] " &
"          ,[YedekAdresi2] " &
"          ,[FatKalemleriDahil] " &
"          ,[Ebelge_Limit]) " &
"    VALUES " &
"          (@Sirket_Kodu " &
"          ,@Sirket_Adi " &
"          ,@Il " &
"          ,@Ilce " &
"          ,@Vergi_Dairesi " &
"          ,@Vergi_D_No " &
"          ,@Adres " &
"          ,@Data_Adres " &
"          ,@Telefon " &
"          ,@Fax " &
"          ,@E_Posta " &
"          ,@Website " &
"          ,@Calisma_Yili " &
"          ,@Resim " &
"          ,@Ch_Sip_Degeri " &
"          ,@Ch_Irs_Degeri " &
"          ,@Ch_OtoServ_Degeri " &
"          ,@Ch_Muay_Degeri " &
"          ,@KSUyarisi " &
"          ,@TETTUyarisi " &
"          ,@SpFisKalemleriDahil " &
"          ,@IrsKalemleriDahil " &
"          ,@OtoServFisKalemleriDahil " &
"          ,@StokKoduGonder " &
"          ,@YedekAdresi1  " &
"          ,@YedekAdresi2  " &
"          ,@FatKalemleriDahil " &
"          ,@Ebelge_Limit) "

            ' The command runs on baglanti as it is; ExecuteNonQuery throws if that connection is
            ' not open.
            Dim komuttt As New SqlCommand(Sql, baglanti)
            komuttt.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = TxtSirketKodu.Text
            komuttt.Parameters.Add("@Sirket_Adi", SqlDbType.VarChar).Value = TxtSirketAdi.Text
            komuttt.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = cboxil.Text
            komuttt.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = cboxilce.Text
            komuttt.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = txtvergidairesi.Text
            komuttt.Parameters.Add("@Vergi_D_No", SqlDbType.VarChar, 50).Value = txtvergidno.Text
            komuttt.Parameters.Add("@Adres", SqlDbType.VarChar).Value = txtadres.Text
            komuttt.Parameters.Add("@Data_Adres", SqlDbType.VarChar).Value = cboxdataadres.Text
            komuttt.Parameters.Add("@Telefon", SqlDbType.VarChar, 50).Value = txttelefon.Text
            komuttt.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = txtfax.Text
            komuttt.Parameters.Add("@E_Posta", SqlDbType.VarChar, 100).Value = txteposta.Text
            komuttt.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = txtwebsite.Text
            ' The text is converted to int only when the command executes. "5" is stored as 5,
            ' while empty or non-numeric text makes ExecuteNonQuery throw before anything is
            ' inserted.
            komuttt.Parameters.Add("@Calisma_Yili", SqlDbType.Int).Value = txtcalismayili.Text
            komuttt.Parameters.Add("@Resim", SqlDbType.VarChar, 100).Value = txtresim.Text
            komuttt.Parameters.Add("@Ch_Sip_Degeri", SqlDbType.Bit).Value = CheckCh_Sip_Degeri.Checked
            komuttt.Parameters.Add("@Ch_Irs_Degeri", SqlDbType.Bit).Value = CheckCh_Irs_Degeri.Checked
            ' These two bits, and OtoServFisKalemleriDahil below, are always written as 0,
            ' whatever the form shows.
            komuttt.Parameters.Add("@Ch_OtoServ_Degeri", SqlDbType.Bit).Value = 0
            komuttt.Parameters.Add("@Ch_Muay_Degeri", SqlDbType.Bit).Value = 0
            komuttt.Parameters.Add("@KSUyarisi", SqlDbType.Bit).Value = CheckKSUyarisi.Checked
            komuttt.Parameters.Add("@TETTUyarisi", SqlDbType.Bit).Value = CheckTETTUyarisi.Checked
            komuttt.Parameters.Add("@SpFisKalemleriDahil", SqlDbType.Bit).Value = Checksipfiskalem.Checked
            komuttt.Parameters.Add("@IrsKalemleriDahil", SqlDbType.Bit).Value = Checkirskalem.Checked
            komuttt.Parameters.Add("@OtoServFisKalemleriDahil", SqlDbType.Bit).Value = 0
            komuttt.Parameters.Add("@StokKoduGonder", SqlDbType.Bit).Value = CheckStokKoduBilgisiGonderilsin.Checked
            komuttt.Parameters.Add("@YedekAdresi1", SqlDbType.VarChar, 500).Value = TxtYedekAdresi1.Text
            komuttt.Parameters.Add("@YedekAdresi2", SqlDbType.VarChar, 500).Value = TxtYedekAdresi2.Text
            komuttt.Parameters.Add("@FatKalemleriDahil", SqlDbType.Bit).Value = Checkstharfaturalar.Checked
            ' Like Calisma_Yili, this text is converted to money at execution, so text that cannot
            ' be converted stops the whole insert.
            komuttt.Parameters.Add("@Ebelge_Limit", SqlDbType.Money).Value = TxtEbelgeLimiti.Text

            komuttt.CommandType = CommandType.Text
            ' If this throws, the panel switch below is skipped, so the company panel stays open
            ' for correction and retry.
            komuttt.ExecuteNonQuery()


            ' Placing the user panel at the company panel's location makes it replace that panel
            ' in the same spot. Disabling the button stops the same company row from being
            ' inserted twice.
            PanelKullanici.Location = PanelSirket.Location
            PanelSirket.Visible = False
            PanelKullanici.Visible = True
            BtnSirketKaydet.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then inserts the first user of the company saved above into
    ''' TBLKLLNC. The user code is the row count of TBLKLLNC plus one, 1 in the new database.
    ''' Answering No changes nothing.
    ''' </summary>
    Private Sub BtnKullaniciKaydet_Click(sender As Object, e As EventArgs) Handles BtnKullaniciKaydet.Click

        Dim Secim As Integer = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cyletix Yazılım")

        If Secim = vbYes Then

            ' Kullanim_Disi 0 lets FrmGiris accept the user; the theme columns start empty.
            Dim Sql As String = "INSERT INTO [TBLKLLNC] ([Kullanici_Adi],[Adi_Soyadi],[E_Posta],[Parola],[Aciklama],[Kullanim_Disi],[K],[Sirket_Kodu],[Sol_Tema],[Ust_Tema],[Kullanici_kodu]) " &
                "VALUES (@Kullanici_Adi,@Adi_Soyadi,@E_Posta,@Parola,@Aciklama,0,'0',@Sirket_Kodu,'','',CAST((SELECT COUNT(*) FROM TBLKLLNC) as int)+1)"

            ' Uses the same baglanti as the company insert, with the same requirement that it is
            ' already open.
            Dim komut As New SqlCommand(Sql, baglanti)
            komut.Parameters.Add("@Kullanici_Adi", SqlDbType.VarChar).Value = txtkullaniciadi.Text
            komut.Parameters.Add("@Adi_Soyadi", SqlDbType.VarChar).Value = txtadsoyad.Text
            komut.Parameters.Add("@E_Posta", SqlDbType.VarChar).Value = txtkullanicieposta.Text
            ' The password goes into Parola exactly as typed; this code does not transform it.
            komut.Parameters.Add("@Parola", SqlDbType.VarChar).Value = txtsifre.Text
            komut.Parameters.Add("@Aciklama", SqlDbType.VarChar).Value = txtkullaniciaciklama.Text
            ' TxtSirketKodu is read again at this click rather than taken from a stored copy, so
            ' the link holds only while that text still matches the saved company.
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = TxtSirketKodu.Text
            ' A failure here leaves the button enabled, so the user insert can be retried without
            ' saving the company again.
            komut.ExecuteNonQuery()

            ' As with the company, the same user cannot be inserted a second time from this form.
            BtnKullaniciKaydet.Enabled = False

        End If

    End Sub

End Class
