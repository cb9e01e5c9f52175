' Drives the delivery-note list form by reloading it when first shown and on BtnYinele, committing
' checkbox edits in its two note grids at once, and filtering the grid on the selected tab. One
' context menu is shared by three grids, and each opening rewrites its captions and item
' visibility for the grid that opened it. Menu handlers pass to routines such as Ekle, Incele,
' IrsaliyeKopyala and the invoicing routines. YeniCariKayıt builds an account code with
' Numara_Getir, inserts a TBLCARI row from form-level fields, then records the code with
' Numara_Kaydet. Double-clicking a sales note in "Satış Faturası" mode passes it to
' FrmSatisFaturasi and hides this form.
Imports System.Web.Script.Serialization
Imports RestSharp

Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown fires once, after the form is first displayed, so the first load happens with the
    ''' window already visible; BtnYinele_Click calls the same YeniLoad later.
    ''' </summary>
    Private Sub FrmIrsaliyeler_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        YeniLoad()
    End Sub

    ''' <summary>
    ''' A checkbox cell stays dirty until focus leaves it, so calling EndEdit as soon as it turns
    ''' dirty commits the tick at once; other cell types keep their normal edit cycle.
    ''' </summary>
    Private Sub DataGridView2_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridSatisIrsaliyeler.CurrentCellDirtyStateChanged
        If Me.DataGridSatisIrsaliyeler.IsCurrentCellDirty Then
            If TypeOf Me.DataGridSatisIrsaliyeler.CurrentCell Is DataGridViewCheckBoxCell Then Me.DataGridSatisIrsaliyeler.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Same immediate commit of checkbox edits, for the purchase-note grid.
    ''' </summary>
    Private Sub DataGridView3_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridAlimIrsaliyeler.CurrentCellDirtyStateChanged
        If Me.DataGridAlimIrsaliyeler.IsCurrentCellDirty Then
            If TypeOf Me.DataGridAlimIrsaliyeler.CurrentCell Is DataGridViewCheckBoxCell Then Me.DataGridAlimIrsaliyeler.EndEdit()
        End If
    End Sub

    Private Sub EkleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EkleMenuItem.Click
        Ekle()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InceleMenuItem.Click
        Incele()
    End Sub

    Private Sub IrsaliyeKopyalaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles IrsaliyeKopyalaMenuItem.Click
        IrsaliyeKopyala()
    End Sub

    ''' <summary>
    ''' The caption of this item changes per grid in ContextMenuStrip2_Opening, but the handler
    ''' always calls the same routine whichever grid opened the menu.
    ''' </summary>
    Private Sub VerToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles VerToolStripMenuItem.Click
        VerilenIadeFaturası_Faturalandır()
    End Sub

    ''' <summary>
    ''' As above, the caption changes per grid but this handler always calls the same routine.
    ''' </summary>
    Private Sub SatısFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatısFaturasıToolStripMenuItem.Click
        SatısFaturası_Faturalandır()
    End Sub

    ''' <summary>
    ''' Items keep whatever visibility and caption the previous opening gave them, so each branch
    ''' sets every item it cares about. If the source is none of the three grids, nothing is
    ''' changed.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        If ContextMenuStrip2.SourceControl Is DataGridSatisIrsaliyeler Then
            SatısFaturasıToolStripMenuItem.Text = "Satış Faturası"
            VerToolStripMenuItem.Text = "Verilen Iade Faturası"
            ' With the electronic note module off, every electronic note item and its separator is
            ' hidden for the sales grid.
            If eirsaliyemodulaktif = False Then
                MatbuIrsaliyeOluşturMenuItem.Visible = False
                MatbuirsaliyeolusturSeparator.Visible = False
                DetaylarıGetirMenuItem.Visible = False
                DetaylariGetirSeparator.Visible = False
                DurumGuncelleMenuItem.Visible = False
                DurumGuncelleSeparator.Visible = False
                IrsaliyeNoAlMenuItem.Visible = False
                IrsaliyeNoAlSeparator.Visible = False
                IrsaliyeIndirMenuItem.Visible = False
                IrsaliyeIndirSeparator.Visible = False
            Else
                ' With the module active, the electronic note items are shown for this grid.
                MatbuIrsaliyeOluşturMenuItem.Visible = True
                MatbuirsaliyeolusturSeparator.Visible = True
                DurumGuncelleMenuItem.Visible = True
                DurumGuncelleSeparator.Visible = True
                IrsaliyeNoAlMenuItem.Visible = True
                IrsaliyeNoAlSeparator.Visible = True
                IrsaliyeIndirMenuItem.Visible = True
                IrsaliyeIndirSeparator.Visible = True
                ' DetaylarıGetir stays hidden here even with the module active; only the
                ' DataGridKaydedilecekler branch shows it.
                DetaylarıGetirMenuItem.Visible = False
                DetaylariGetirSeparator.Visible = False
            End If
            EkleMenuItem.Visible = True
            EkleSeparator.Visible = True
            InceleMenuItem.Visible = True
            InceleSeparator.Visible = True
            IrsaliyeKopyalaMenuItem.Visible = True
            IrsaliyeKopyalaSeparator.Visible = True
            FaturalandırMenuItem.Visible = True
        End If

        ' For purchase notes, the electronic note items are hidden whatever eirsaliyemodulaktif
        ' holds.
        If ContextMenuStrip2.SourceControl Is DataGridAlimIrsaliyeler Then
            SatısFaturasıToolStripMenuItem.Text = "Alım Faturası"
            VerToolStripMenuItem.Text = "Alınan Iade Faturası"
            MatbuIrsaliyeOluşturMenuItem.Visible = False
            MatbuirsaliyeolusturSeparator.Visible = False
            DetaylarıGetirMenuItem.Visible = False
            DetaylariGetirSeparator.Visible = False
            DurumGuncelleMenuItem.Visible = False
            DurumGuncelleSeparator.Visible = False
            IrsaliyeNoAlMenuItem.Visible = False
            IrsaliyeNoAlSeparator.Visible = False
            IrsaliyeIndirMenuItem.Visible = False
            IrsaliyeIndirSeparator.Visible = False
            EkleMenuItem.Visible = True
            EkleSeparator.Visible = True
            InceleMenuItem.Visible = True
            InceleSeparator.Visible = True
            IrsaliyeKopyalaMenuItem.Visible = True
            IrsaliyeKopyalaSeparator.Visible = True
            FaturalandırMenuItem.Visible = True
        End If
        ' Only DetaylarıGetir is shown here, and its separator stays hidden. Captions are not set
        ' in this branch, so they keep the wording from the last sales or purchase opening.
        If ContextMenuStrip2.SourceControl Is DataGridKaydedilecekler Then
            MatbuIrsaliyeOluşturMenuItem.Visible = False
            MatbuirsaliyeolusturSeparator.Visible = False
            EkleMenuItem.Visible = False
            EkleSeparator.Visible = False
            InceleMenuItem.Visible = False
            InceleSeparator.Visible = False
            DetaylarıGetirMenuItem.Visible = True
            DetaylariGetirSeparator.Visible = False
            DurumGuncelleMenuItem.Visible = False
            DurumGuncelleSeparator.Visible = False
            IrsaliyeNoAlMenuItem.Visible = False
            IrsaliyeNoAlSeparator.Visible = False
            IrsaliyeIndirMenuItem.Visible = False
            IrsaliyeIndirSeparator.Visible = False
            IrsaliyeKopyalaMenuItem.Visible = False
            IrsaliyeKopyalaSeparator.Visible = False
            FaturalandırMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: get a code, insert the row, then save the code. If
    ''' ExecuteNonQuery throws, Numara_Kaydet is not reached. baglanti must already be open, as
    ''' ExecuteNonQuery does not open it.
    ''' </summary>
    Sub YeniCariKayıt()
        Dim Cari_Kod As String
        Dim fn As String, sn As String, mk As String, sr As String
        ' The PictureBox is never shown; it only holds a path used to take a file extension.
        Dim i As New PictureBox

        ' The account code is the four parts that come back in fn, sn, mk and sr, joined in that
        ' order. The same four are passed to Numara_Kaydet after the insert.
        Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, fn, sn, mk, sr)
        Cari_Kod = fn & sn & mk & sr

        ' Each column needs a matching @name in VALUES and an added parameter with that name; a
        ' column added to one list must be added to the other and given a value below.
        Dim sorgu As String = " INSERT INTO [TBLCARI] " &
          " ([Cari_Kod] " &
          ",[Cari_Adi] " &
          ",[Adres] " &
          ",[Ulke_Kodu] " &
          ",[Ulke] " &
          ",[Il_Kodu] " &
          ",[Il] " &
          ",[Ilce_Kodu] " &
          ",[Ilce] " &
          ",[Posta_Kodu] " &
          ",[Sahis_Sirketi] " &
          ",[Ad] " &
          ",[Soyad] " &
          ",[Vergi_Dairesi] " &
          ",[TC_Kimlik_No] " &
          ",[Vergi_Kimlik_No] " &
          ",[Telefon1] " &
          ",[Telefon1_Dahili] " &
          ",[Telefon2] " &
          ",[Telefon2_Dahili] " &
          ",[Cep_Telefonu] " &
          ",[Fax] " &
          ",[Fax_Dahili] " &
          ",[Ilgili_Kisi] " &
          ",[E_Posta] " &
          ",[Web_Sayfa] " &
          ",[Cari_Tipi] " &
          ",[Plasiyer_Kodu] " &
          ",[Plasiyer_Adi] " &
          ",[Mutabakat_Tarihi] " &
          ",[Vade_Gunu] " &
          ",[Iskonto_Orani] " &
          ",[Fiyat_Turu] " &
          ",[Hesap_Limiti] " &
          ",[Kilit] " &
          ",[Resim] " &
          ",[Aciklama] " &
          ",[Sirket_Kodu] " &
          ",[Cari_Grup] " &
          ",[Senaryo] " &
          ",[E_Fatura] " &
          ",[TIG_Kodu]) " &
          " VALUES " &
          " (@Cari_Kod " &
          ",@Cari_Adi " &
          ",@Adres " &
          ",@Ulke_Kodu " &
          ",@Ulke " &
          ",@Il_Kodu " &
          ",@Il " &
          ",@Ilce_Kodu " &
          ",@Ilce " &
          ",@Posta_Kodu " &
          ",@Sahis_Sirketi " &
          ",@Ad " &
          ",@Soyad " &
          ",@Vergi_Dairesi " &
          ",@TC_Kimlik_No " &
          ",@Vergi_Kimlik_No " &
          ",@Telefon1 " &
          ",@Telefon1_Dahili " &
          ",@Telefon2 " &
          ",@Telefon2_Dahili " &
          ",@Cep_Telefonu " &
          ",@Fax " &
          ",@Fax_Dahili " &
          ",@Ilgili_Kisi " &
          ",@E_Posta " &
          ",@Web_Sayfa " &
          ",@Cari_Tipi " &
          ",@Plasiyer_Kodu " &
          ",@Plasiyer_Adi " &
          ",@Mutabakat_Tarihi " &
          ",@Vade_Gunu " &
          ",@Iskonto_Orani " &
          ",@Fiyat_Turu " &
          ",@Hesap_Limiti " &
          ",@Kilit " &
          ",@Resim " &
          ",@Aciklama " &
          ",@Sirket_Kodu " &
          ",@Cari_Grup " &
          ",@Senaryo " &
          ",@E_Fatura " &
          ",@TIG_Kodu ) "
        Dim ekle As New SqlClient.SqlCommand(sorgu, baglanti)

        ' Parameters are bound by name, so the order of these Add calls does not have to follow
        ' the column list.
        ekle.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Cari_Kod
        ekle.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = GonderenIslAdi
        ' In VB a string compares equal to Nothing both when it is Nothing and when it is empty,
        ' so either case sends "" and the column always gets a string. The same pattern is used
        ' for the other optional fields.
        If adres = Nothing Then ekle.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = "" Else ekle.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = adres
        ekle.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = ""
        If ulke = Nothing Then ekle.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = ulke
        ekle.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = ""
        If il = Nothing Then ekle.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = il
        ekle.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = ""
        If ilce = Nothing Then ekle.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = ilce
        ekle.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = False
        ekle.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = ""
        If vergidairesi = Nothing Then ekle.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = vergidairesi
        ' GonderenVKN and GonderenIslAdi get no empty-string fallback, so they must be set
        ' before this runs. An eleven-digit value is an individual's identifier and goes to
        ' TC_Kimlik_No.
        If Len(GonderenVKN) = 11 Then
            ekle.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = ""
            ekle.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = GonderenVKN
        Else
            ' Any length other than 11, a ten-digit number for example, goes to Vergi_Kimlik_No
            ' and TC_Kimlik_No is left empty.
            ekle.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = GonderenVKN
            ekle.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = ""
        End If
        If telefon = Nothing Then ekle.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = telefon
        ekle.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = ""

        ekle.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = ""
        If fax = Nothing Then ekle.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = fax
        ekle.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = ""
        If eposta = Nothing Then ekle.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = "" Else ekle.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = eposta
        ekle.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = ""
        ' Every account created here is given fixed defaults: type "Satıcı", zero payment days and
        ' discount, price type "1-1.Fiyat", a limit of 10000 and Kilit "Etkin Degil".
        ekle.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = "Satıcı"
        ekle.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        ' Now.Date drops the time part, so the reconciliation date is today at midnight.
        ekle.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Now.Date
        ekle.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = 0
        ekle.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = 0
        ekle.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = "1-1.Fiyat"
        ' The value is given as the string "10000" and converted to the Money type when the
        ' command runs.
        ekle.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = "10000"
        ekle.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = "Etkin Degil"

        ' ImageLocation is set only so its last four characters can serve as the extension below.
        i.ImageLocation = Application.StartupPath + "\Dosya\" + "Resim.jpg"

        ' Mid from Len-3 for 4 characters takes the last four characters: "…\Dosya\Resim.jpg"
        ' gives ".jpg", so code C001 stores "…\Dosya\Resim C001.jpg". Only the path is stored; no
        ' file is copied here.
        ekle.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = Application.StartupPath + "\Dosya\" +
            "Resim " + Cari_Kod + Mid(i.ImageLocation, Len(i.ImageLocation) - 3, 4)
        ekle.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = ""
        ' The branch code from the login form is used both as Sirket_Kodu and as the branch passed
        ' to Numara_Getir and Numara_Kaydet.
        ekle.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ekle.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
        ekle.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = True
        ekle.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""

        ekle.CommandType = CommandType.Text

        ekle.ExecuteNonQuery()

        ' Reached only after the insert succeeds, with the same four parts that made up Cari_Kod.
        Numara_Kaydet(fn, sn, mk, sr, "CARI KOD", FrmGiris.txtsubekodu.Text)

    End Sub

    ''' <summary>
    ''' FileOk fires only when the user confirms a file; the full path goes into TxtIrsaliyeUUid.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        TxtIrsaliyeUUid.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The ShowDialog result is not used; the FileOk handler above takes the chosen path.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Btnshowdialog.Click
        OpenFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Incele runs first, and these fields of FrmSatisIrsaliyesi are set after it returns, so they
    ''' are the last values written there. The number and date come from the current row of the
    ''' sales grid, which must have a current cell.
    ''' </summary>
    Private Sub MatbuIrsaliyeOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MatbuIrsaliyeOluşturMenuItem.Click
        Incele()
        FrmSatisIrsaliyesi.ComboBox6.SelectedIndex = 1
        FrmSatisIrsaliyesi.TextBox33.Text = DataGridSatisIrsaliyeler.Item("Irsaliye_No", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
        FrmSatisIrsaliyesi.DateTimePicker3.Text = DataGridSatisIrsaliyeler.Item("D_Tarih", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
    End Sub

    Private Sub BtnYinele_Click(sender As Object, e As EventArgs) Handles BtnYinele.Click
        YeniLoad()
    End Sub

    ''' <summary>
    ''' The filter is rebuilt on each keystroke, on binirs for tab 1 and binirsal for tab 0; other
    ''' tabs are left unfiltered.
    ''' </summary>
    Private Sub txtfiltre_TextChanged(sender As Object, e As EventArgs) Handles txtfiltre.TextChanged
        If TabControl1.SelectedIndex = 1 Then
            binirs.RemoveFilter()
            ' Quotes are doubled for the string literal, and * and % are bracketed so they match
            ' literally: typing ab'c% gives LIKE '%ab''c[%]%'. The four columns are joined so that
            ' one term can match any of them.
            binirs.Filter = " (Irsaliye_No+Cari_Kodu+Cari_Adi+IslemNo) LIKE '%" & Replace(Replace(Replace(txtfiltre.Text, "'", "''"), "*", "[*]"), "%", "[%]") & "%'"
        End If
        If TabControl1.SelectedIndex = 0 Then
            binirsal.RemoveFilter()
            binirsal.Filter = " (Irsaliye_No+Cari_Kodu+Cari_Adi+IslemNo) LIKE '%" & Replace(Replace(Replace(txtfiltre.Text, "'", "''"), "*", "[*]"), "%", "[%]") & "%'"
        End If
    End Sub

    ''' <summary>
    ''' Acts only when Yonlendir is "Satış Faturası"; in any other mode a double-click does nothing.
    ''' </summary>
    Private Sub DataGridSatisIrsaliyeler_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridSatisIrsaliyeler.CellDoubleClick
        If Yonlendir = "Satış Faturası" Then
            ' Insert(0, 1) adds one row at the top, so the note just picked always sits at index 0
            ' when its three cells are filled.
            FrmSatisFaturasi.DataGridIrsaliyeler.Rows.Insert(0, 1)
            FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irsaliye_No", 0).Value = DataGridSatisIrsaliyeler.Item("Irsaliye_No", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irsaliye_Tarihi", 0).Value = DataGridSatisIrsaliyeler.Item("D_Tarih", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irs_IslemNo", 0).Value = DataGridSatisIrsaliyeler.Item("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
            ' The invoice form processes its note rows first. This form is then hidden, not
            ' closed, so its grids and filter stay as they were for the next time it is shown.
            FrmSatisFaturasi.Irsaliye_Faturalandır()
            Me.Hide()
        End If
    End Sub
End Class
