' Drives the current-account card form: loading lookup lists, inserting a new record, clearing the
' inputs, moving between records and filling the extra tabs on demand. On load, province and
' country combo boxes are filled from TBLIL and TBLULK, and the salesperson list is bound through
' Plasiyerler. Kaydet builds a parameterised INSERT into TBLCARI from the form controls and then
' calls Yenile. Tab clicks copy the current code and name into each tab's header boxes and load
' groups, currencies, IBANs or monthly totals for tabs 1, 2 and 5. The methods share the
' connection baglanti, the binding sources bin, binil and biniban, and the grids DataGridView2 and
' DataGridView5, which are rebound to whatever was queried last and used only to read rows.
Imports System.Data.SqlClient
Partial Public Class FrmCariKart
    Inherits Form

    Private Sub FrmCariKart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Yenile runs before the navigator is pointed at bin and before Hizala.
        Yenile()
        BindingNavigator2.BindingSource = bin
        Hizala()
        ' TextBox25 holds the text that Kaydet saves as Cari_Tipi, so a preselected first radio
        ' button writes its caption there; TextBox25_TextChanged then keeps the radio buttons in
        ' step with that text.
        If RadioButton1.Checked = True Then
            RadioButton1.ForeColor = Color.Blue
            TextBox25.Text = RadioButton1.Text
        Else
            RadioButton1.ForeColor = Color.Black
        End If
        ' The account limit starts as zero formatted with two decimals, and Temizle restores the
        ' same value.
        TextBox21.Text = FormatNumber(0, 2)
        ' The placeholder picture sits under the Dosya folder next to the executable; ResimKaldır
        ' and Temizle reset to the same path.
        PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"


        'il veri Çekme
        Dim i As Integer
        Dim il_ds As New DataSet
        ' TBLIL is also queried for districts further down, so it can hold several rows per
        ' province; DISTINCT over the name and code pair leaves one row per province.
        Dim il_SORGUSTR As String = "SELECT DISTINCT(Il),Il_Kodu FROM TBLIL"
        Dim il_CMD As New System.Data.SqlClient.SqlCommand(il_SORGUSTR, baglanti)
        Dim il_da As New System.Data.SqlClient.SqlDataAdapter(il_CMD)
        il_da.Fill(il_ds, "TBLilCARI")
        ' binil is reused by the province selection handler for district rows, so its contents
        ' depend on which of the two ran last.
        binil.DataSource = il_ds.Tables("TBLilCARI")
        DataGridView2.DataSource = binil
        DataGridView2.Refresh()
        CBoxIl.Items.Clear()
        ' The grid is used only to read rows. Both combo lists are filled in the same loop, so
        ' item n of CBoxIl lines up with item n of CBoxIlKodu. The loop is bounded by binil.Count
        ' rather than the grid's RowCount, which keeps out any new-row placeholder the grid may
        ' show.
        For i = 0 To binil.Count - 1
            CBoxIl.Items.Add(DataGridView2("Il", i).Value)
            CBoxIlKodu.Items.Add(DataGridView2("Il_Kodu", i).Value)
        Next
        Dim bin1 As New BindingSource
        Dim ulke_ds As New DataSet
        Dim ulke_SORGUSTR As String = "SELECT Ulke_Kodu,Ulke_Adi FROM TBLULK"
        Dim Ulke_CMD As New System.Data.SqlClient.SqlCommand(ulke_SORGUSTR, baglanti)
        Dim ulke_da As New System.Data.SqlClient.SqlDataAdapter(Ulke_CMD)
        ulke_da.Fill(ulke_ds, "TBLULK")
        bin1.DataSource = ulke_ds.Tables("TBLULK")
        ' Rebinding DataGridView2 to the country table replaces the province binding. CBoxIl and
        ' CBoxIlKodu are unaffected because their items were already copied.
        DataGridView2.DataSource = bin1
        DataGridView2.Refresh()

        CBoxUlkeKodu.Items.Clear()
        CBoxUlke.Items.Clear()
        ' The country code and country name lists are index-aligned in the same way as the
        ' province lists.
        For i = 0 To bin1.Count - 1
            CBoxUlkeKodu.Items.Add(DataGridView2("Ulke_Kodu", i).Value)
            CBoxUlke.Items.Add(DataGridView2("Ulke_Adi", i).Value)
        Next
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' SelectedIndex -1 leaves no salesperson chosen and the Text empty, which Kaydet treats as
        ' "no salesperson".
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    Public Sub Kaydet()
        ' Every column here needs a matching @name in the VALUES list. Parameters are matched by
        ' name, not by position, so the order of the Parameters.Add calls below may differ; for
        ' example, @Vergi_Kimlik_No is added before @TC_Kimlik_No.
        Dim Sorgu As String = " INSERT INTO [TBLCARI] " &
                              " ([Cari_Kod] " &
                              " ,[Cari_Adi] " &
                              " ,[Adres] " &
                              " ,[Ulke_Kodu] " &
                              " ,[Ulke] " &
                              " ,[Il_Kodu] " &
                              " ,[Il] " &
                              " ,[Ilce_Kodu] " &
                              " ,[Ilce] " &
                              " ,[Posta_Kodu] " &
                              " ,[Sahis_Sirketi] " &
                              " ,[Ad] " &
                              " ,[Soyad] " &
                              " ,[Vergi_Dairesi] " &
                              " ,[TC_Kimlik_No] " &
                              " ,[Vergi_Kimlik_No] " &
                              " ,[Telefon1] " &
                              " ,[Telefon1_Dahili] " &
                              " ,[Telefon2] " &
                              " ,[Telefon2_Dahili] " &
                              " ,[Cep_Telefonu] " &
                              " ,[Fax] " &
                              " ,[Fax_Dahili] " &
                              " ,[Ilgili_Kisi] " &
                              " ,[E_Posta] " &
                              " ,[Web_Sayfa] " &
                              " ,[Cari_Tipi] " &
                              " ,[Plasiyer_Kodu] " &
                              " ,[Plasiyer_Adi] " &
                              " ,[Mutabakat_Tarihi] " &
                              " ,[Vade_Gunu] " &
                              " ,[Iskonto_Orani] " &
                              " ,[Fiyat_Turu] " &
                              " ,[Hesap_Limiti] " &
                              " ,[Kilit] " &
                              " ,[Resim] " &
                              " ,[Aciklama] " &
                              " ,[Sirket_Kodu] " &
                              " ,[Cari_Grup] " &
                              " ,[Senaryo] " &
                              " ,[E_Fatura] " &
                              " ,[TIG_Kodu] " &
                              " ,[Kullanici] " &
                              " ,[KayitTarihi]) " &
                              " VALUES " &
                              " (@Cari_Kod " &
                              " ,@Cari_Adi " &
                              " ,@Adres " &
                              " ,@Ulke_Kodu " &
                              " ,@Ulke " &
                              " ,@Il_Kodu " &
                              " ,@Il " &
                              " ,@Ilce_Kodu " &
                              " ,@Ilce " &
                              " ,@Posta_Kodu " &
                              " ,@Sahis_Sirketi " &
                              " ,@Ad " &
                              " ,@Soyad " &
                              " ,@Vergi_Dairesi " &
                              " ,@TC_Kimlik_No " &
                              " ,@Vergi_Kimlik_No " &
                              " ,@Telefon1 " &
                              " ,@Telefon1_Dahili " &
                              " ,@Telefon2 " &
                              " ,@Telefon2_Dahili " &
                              " ,@Cep_Telefonu " &
                              " ,@Fax " &
                              " ,@Fax_Dahili " &
                              " ,@Ilgili_Kisi " &
                              " ,@E_Posta " &
                              " ,@Web_Sayfa " &
                              " ,@Cari_Tipi " &
                              " ,@Plasiyer_Kodu " &
                              " ,@Plasiyer_Adi " &
                              " ,@Mutabakat_Tarihi " &
                              " ,@Vade_Gunu " &
                              " ,@Iskonto_Orani " &
                              " ,@Fiyat_Turu " &
                              " ,@Hesap_Limiti " &
                              " ,@Kilit " &
                              " ,@Resim " &
                              " ,@Aciklama " &
                              " ,@Sirket_Kodu " &
                              " ,@Cari_Grup " &
                              " ,@Senaryo " &
                              " ,@E_Fatura " &
                              " ,@TIG_Kodu " &
                              " ,@Kullanici " &
                              " ,@KayitTarihi)"
        Dim Cmd As New SqlCommand(Sorgu, baglanti)
        ' The size given with each VarChar parameter caps how much of the text is sent.
        Cmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TxtCariKodu.Text
        Cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = TxtCariAdi.Text
        Cmd.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = TxtAdres.Text
        Cmd.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = CBoxUlkeKodu.Text
        Cmd.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = CBoxUlke.Text
        Cmd.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = CBoxIlKodu.Text
        Cmd.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = CBoxIl.Text
        Cmd.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = CBoxIlceKodu.Text
        Cmd.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = CBoxIlce.Text
        Cmd.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = TextBox26.Text
        Cmd.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = CheckSahisSirketi.Checked
        Cmd.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = TxtAd.Text
        Cmd.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = TxtSoyad.Text
        Cmd.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = TxtVergiDaresi.Text
        Cmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = TxtVKN.Text
        Cmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = TxtTCKNo.Text
        Cmd.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = TxtTelefon1.Text
        Cmd.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = TextBox28.Text
        Cmd.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = TextBox27.Text
        Cmd.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = TextBox29.Text
        Cmd.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = TextBox8.Text
        Cmd.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = TextBox9.Text
        Cmd.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = TextBox30.Text
        Cmd.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = TextBox12.Text
        Cmd.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = TextBox13.Text
        Cmd.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = TextBox14.Text
        Cmd.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = TextBox25.Text
        ' In VB an empty string equals Nothing, so both an empty combo and no selection store
        ' empty strings in both salesperson columns.
        If CboxPlasiyer.Text = Nothing Then
            Cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            Cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' The code comes from ValueMember (Plasiyer_Kodu) and the name from the displayed
            ' text.
            Cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            Cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If

        ' Only the year, month and day come from the picker. The digits in the pattern are copied
        ' literally, so the stored value is the last second of the chosen day.
        Cmd.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd 23:59:59")
        ' The text of these boxes is converted to Int or Money only when the command runs, so
        ' non-numeric or empty text makes ExecuteNonQuery throw and nothing is inserted. Temizle
        ' puts zero values back into these boxes for this reason.
        Cmd.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = TextBox19.Text
        Cmd.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = TextBox20.Text
        Cmd.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = ComboBox2.Text
        Cmd.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = TextBox21.Text
        Cmd.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = ComboBox3.Text
        Try
            ' The picture currently shown is written under a name built from the account code, and
            ' that path is what gets stored.
            SaveImage(Application.StartupPath & "\Dosya\Resim " & TxtCariKodu.Text & ".jpg", PicBoxResim.Image)
            Cmd.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = Application.StartupPath & "\Dosya\Resim " & TxtCariKodu.Text & ".jpg"
        Catch ex As Exception
            ' If saving fails, the picture falls back to the placeholder. The stored path is then
            ' built from the code plus the last four characters of ImageLocation. For the
            ' placeholder ending in "Resim.jpg", Mid(s, Len(s) - 3, 4) gives ".jpg", so the stored
            ' path matches the success case.
            PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
            Cmd.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = Application.StartupPath & "\Dosya\Resim " & TxtCariKodu.Text & Mid(PicBoxResim.ImageLocation, Len(PicBoxResim.ImageLocation) - 3, 4)
        End Try
        Cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = TextBox24.Text
        ' The company code comes from the login form's branch code box, and the same value filters
        ' every tab query below.
        Cmd.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Cmd.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ComboBox5.Text
        Cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ComboBox12.Text
        Cmd.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = CheckBox2.Checked
        Cmd.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox40.Text
        Cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The registration time is the client machine's clock.
        Cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        Cmd.CommandType = CommandType.Text
        ' Unlike the Fill calls, ExecuteNonQuery needs baglanti already open, and nothing in this
        ' method opens it. No check for an existing Cari_Kod is made here.
        Cmd.ExecuteNonQuery()


        ' After the insert, Yenile is called and the first tab is shown again.
        Yenile()
        TabControl1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Resets the input controls for a new entry. Numeric boxes get zero values rather than empty
    ''' text so that Kaydet's numeric conversions still succeed.
    ''' </summary>
    Public Sub Temizle()
        CheckSahisSirketi.Checked = False
        TxtCariKodu.Clear()
        TxtCariAdi.Clear()
        TxtAdres.Clear()
        CBoxIlKodu.Text = ""
        CBoxIl.Text = ""
        CBoxIlceKodu.Text = ""
        CBoxIlce.Text = ""
        CBoxUlkeKodu.Text = ""
        CBoxUlke.Text = ""
        TxtTelefon1.Clear()
        TextBox6.Clear()
        TextBox7.Clear()
        TextBox8.Clear()
        TextBox9.Clear()
        TxtVergiDaresi.Clear()
        TxtVKN.Clear()
        TxtAd.Clear()
        TxtSoyad.Clear()
        TxtTCKNo.Clear()
        TextBox27.Clear()
        TextBox28.Clear()
        TextBox29.Clear()
        TextBox30.Clear()
        TextBox40.Clear()
        TextBox12.Clear()
        TextBox13.Clear()
        TextBox14.Clear()
        TextBox15.Clear()
        TextBox16.Clear()

        CboxPlasiyer.SelectedIndex = -1
        TextBox19.Clear()
        TextBox20.Clear()
        TextBox21.Text = FormatNumber(0, 2)
        TextBox22.Clear()
        TextBox23.Clear()
        TextBox24.Clear()
        TextBox25.Clear()
        TextBox26.Clear()
        ' ComboBox2 needs at least one item and ComboBox3 at least two, or setting these indexes
        ' throws.
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 1
        DateTimePicker1.Value = Now.Date
        TextBox19.Text = "0"
        TextBox20.Text = "0"
        PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
        TxtCariAdi.Focus()

    End Sub
    ''' <summary>
    ''' Each navigation method moves the shared bin first and then reloads the fields with
    ''' Bilgileri_Getir. At either end, BindingSource leaves the position unchanged, so the same
    ''' record is simply reloaded.
    ''' </summary>
    Public Sub Ilk_Kayıt()
        bin.MoveFirst()
        Bilgileri_Getir()
    End Sub
    Public Sub Son_Kayıt()
        bin.MoveLast()
        Bilgileri_Getir()
    End Sub
    Public Sub Onceki_Kayıt()
        bin.MovePrevious()
        Bilgileri_Getir()
    End Sub
    Public Sub Sonraki_Kayıt()
        bin.MoveNext()
        Bilgileri_Getir()
    End Sub
    ''' <summary>
    ''' The description box is highlighted only while it has focus; LostFocus restores white.
    ''' </summary>
    Private Sub TextBox24_GotFocus(sender As Object, e As EventArgs) Handles TextBox24.GotFocus
        TextBox24.BackColor = Color.LightYellow
    End Sub
    Private Sub TextBox24_LostFocus(sender As Object, e As EventArgs) Handles TextBox24.LostFocus
        TextBox24.BackColor = Color.White
    End Sub
    Private Sub ResimEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResimEkleToolStripMenuItem.Click
        ' Only the FileOk handler below acts on the choice, so cancelling the dialog leaves the
        ' picture unchanged.
        OpenFileResim.ShowDialog()
    End Sub
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileResim.FileOk

        ' Only the shown location changes here; the file is copied under the account code when
        ' Kaydet calls SaveImage.
        PicBoxResim.ImageLocation = OpenFileResim.FileName

    End Sub
    Private Sub ResimKaldırToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResimKaldırToolStripMenuItem.Click
        ' Removing the picture means showing the placeholder again, and the next save stores that
        ' placeholder under the account code.
        PicBoxResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
    End Sub

    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        ' The code and name are copied to every tab's header boxes first, because tab 5 reads its
        ' query keys from TextBox61 and TextBox60.
        TextBox7.Text = TxtCariKodu.Text
        TextBox6.Text = TxtCariAdi.Text

        TextBox23.Text = TxtCariKodu.Text
        TextBox22.Text = TxtCariAdi.Text

        TextBox16.Text = TxtCariKodu.Text
        TextBox15.Text = TxtCariAdi.Text

        TextBox61.Text = TxtCariKodu.Text
        TextBox60.Text = TxtCariAdi.Text

        TextBox35.Text = TxtCariKodu.Text
        TextBox34.Text = TxtCariAdi.Text
        ' Tab 1 lists the company's distinct non-null account groups. A cell that is empty or
        ' Nothing compares equal to "" in VB, so blank groups and any new-row placeholder are
        ' skipped.
        If TabControl1.SelectedIndex = 1 Then
            Dim j As Integer
            ComboBox5.Items.Clear()
            'Cari grupları tabloya koydurma
            Dim Cari_gruplariBIn As New BindingSource
            Dim Cari_gruplari__ds As New DataSet
            Dim Cari_gruplariSORGUSTR As String = "SELECT DISTINCT(Cari_Grup) FROM TBLCARI WHERE Cari_Grup is not null  AND  Sirket_Kodu=@Sirket_Kodu"
            Dim Cari_gruplariCMD As New System.Data.SqlClient.SqlCommand(Cari_gruplariSORGUSTR, baglanti)
            Cari_gruplariCMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim Cari_gruplarida As New System.Data.SqlClient.SqlDataAdapter(Cari_gruplariCMD)
            Cari_gruplarida.Fill(Cari_gruplari__ds, "TBLCariHARw2")
            Cari_gruplariBIn.DataSource = Cari_gruplari__ds.Tables("TBLCariHARw2")
            DataGridView5.DataSource = Cari_gruplariBIn
            DataGridView5.Refresh()
            For j = 0 To DataGridView5.RowCount - 1
                If DataGridView5("Cari_Grup", j).Value <> "" Then ComboBox5.Items.Add(DataGridView5("Cari_Grup", j).Value)
            Next

            TextBox12.Focus()
        End If
        If TabControl1.SelectedIndex = 5 Then
            Dim Hareket_Bin As New BindingSource
            Dim Hareket_Ds As New DataSet
            Dim Hareket_SorguStr As String

            ' SET LANGUAGE Turkish makes MONTHNAME return Turkish month names. Grouping is by
            ' month only, not year, so movements from the same month of different years are summed
            ' into one row, ordered by month number.
            Hareket_SorguStr = " SET LANGUAGE Turkish " & " SELECT     Cari_Kod, Cari_Adi, { fn MONTHNAME(Tarih) } AS Ay, SUM(Borc_Bakiye) AS ToplamBorc, SUM(Alacak_Bakiye) AS ToplamAlacak,MONTH(Tarih) AS Aysayi " &
                               " FROM         dbo.TBLCARIHAR " &
                               " WHERE     (F = '0') AND Cari_Kod=@Cari_Kod AND Cari_Adi=@Cari_Adi " &
                               " AND Sirket_Kodu=@Sirket_Kodu " &
                               " GROUP BY Cari_Kod, Cari_Adi, { fn MONTHNAME(Tarih) },MONTH(Tarih) ORDER BY Aysayi ASC"

            Dim Hareket_Cmd As New SqlCommand(Hareket_SorguStr, baglanti)
            Hareket_Cmd.Parameters.AddWithValue("@Cari_Kod", TextBox61.Text)
            Hareket_Cmd.Parameters.AddWithValue("@Cari_Adi", TextBox60.Text)
            Hareket_Cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim Hareket_da As New SqlDataAdapter(Hareket_Cmd)
            Hareket_da.Fill(Hareket_Ds, "TBLCariHARicm")
            Hareket_Bin.DataSource = Hareket_Ds.Tables("TBLCariHARicm")
            DataGridView1.DataSource = Hareket_Bin
            ' These columns are looked up by the aliases in the query above, so renaming an alias
            ' there means changing it here too.
            DataGridView1.Columns.Item("Cari_Kod").Visible = False
            DataGridView1.Columns.Item("Cari_Adi").Visible = False
            DataGridView1.Columns.Item("Aysayi").Visible = False
            DataGridView1.Columns.Item("ToplamBorc").HeaderText = "Borc Bakiye"
            DataGridView1.Columns.Item("ToplamAlacak").HeaderText = "Alacak Bakiye"
            DataGridView1.Columns.Item("ToplamBorc").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns.Item("ToplamAlacak").DefaultCellStyle.Format = "N2"
            DataGridView1.Refresh()
        End If
        ' Tab 2 offers two account-holder choices (the account title and first plus last name),
        ' fills currency names from TBLDOVKUR, and loads the account's IBAN rows.
        If TabControl1.SelectedIndex = 2 Then


            ComboBox8.Items.Clear()
            ComboBox8.Items.Add(TxtCariAdi.Text)
            ComboBox8.Items.Add(TxtAd.Text & " " & TxtSoyad.Text)

            ComboBox9.Items.Clear()
            'Cari Hesap Dövüz Ayarları
            Dim Cari_Hesap__dövüz_BIn As New BindingSource
            Dim Cari_Hesap__dövüz_ds As New DataSet
            Dim Cari_Hesap__dövüz_sorgustr As String = "SELECT * FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
            Dim Cari_Hesap__dövüz_CMD As New System.Data.SqlClient.SqlCommand(Cari_Hesap__dövüz_sorgustr, baglanti)
            Cari_Hesap__dövüz_CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim Cari_Hesap__dövüz_da As New System.Data.SqlClient.SqlDataAdapter(Cari_Hesap__dövüz_CMD)
            Cari_Hesap__dövüz_da.Fill(Cari_Hesap__dövüz_ds, "TBLCariHARwd")
            Cari_Hesap__dövüz_BIn.DataSource = Cari_Hesap__dövüz_ds.Tables("TBLCariHARwd")
            DataGridView5.DataSource = Cari_Hesap__dövüz_BIn
            DataGridView5.Refresh()
            Dim r As Integer
            For r = 0 To DataGridView5.RowCount - 1
                If DataGridView5("Para_Adi", r).Value <> "" Then ComboBox9.Items.Add(DataGridView5("Para_Adi", r).Value)
            Next

            ' Carinin Ibanları
            Dim Cari_iban_ds As New DataSet
            Dim Cari_iban_sorgustr As String = "SELECT * FROM TBLCARIIBAN WHERE Cari_Kod=@Cari_Kod AND Cari_Adi=@Cari_Adi " &
                                                " AND  Sirket_Kodu=@Sirket_Kodu"

            Dim Cari_iban_iCMD As New System.Data.SqlClient.SqlCommand(Cari_iban_sorgustr, baglanti)
            Cari_iban_iCMD.Parameters.AddWithValue("@Cari_Kod", TxtCariKodu.Text)
            Cari_iban_iCMD.Parameters.AddWithValue("@Cari_Adi", TxtCariAdi.Text)
            Cari_iban_iCMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim Cari_iban_da As New System.Data.SqlClient.SqlDataAdapter(Cari_iban_iCMD)
            Cari_iban_da.Fill(Cari_iban_ds, "TBLCariiban")
            biniban.MoveFirst()
            biniban.DataSource = Cari_iban_ds.Tables("TBLCariiban")
            ' The navigator and DataGridView7 share biniban, so moving with either one changes the
            ' current IBAN row for both.
            BindingNavigator1.BindingSource = biniban

            BindingNavigator1.Refresh()
            DataGridView7.DataSource = biniban
            ' Because the query uses SELECT *, each name here must be an actual TBLCARIIBAN
            ' column. For a missing name, Columns.Item gives Nothing and the property access
            ' throws.
            DataGridView7.Columns.Item("Primary_Key").Visible = False
            DataGridView7.Columns.Item("Sirket_Kodu").Visible = False
            DataGridView7.Columns.Item("Cari_Kod").Visible = False
            DataGridView7.Columns.Item("Cari_Adi").Visible = False
            DataGridView7.Columns.Item("Banka_Adi").HeaderText = "Banka Adı"
            DataGridView7.Columns.Item("Sube_Kodu_Adi").HeaderText = "Sube Kodu / Adı"
            DataGridView7.Columns.Item("Iban_No").HeaderText = "Iban No"
            DataGridView7.Columns.Item("Iban_No").Width = 500
            DataGridView7.Columns.Item("Hesap_Sahibi").HeaderText = "Hesap Sahibi"
            DataGridView7.Columns.Item("Hesap_No").HeaderText = "Hesap No"
            DataGridView7.Columns.Item("Doviz_Turu").HeaderText = "Döviz Türü"
            DataGridView7.Refresh()
            DataGridView7.Select()
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid's current IBAN row into the edit boxes, and does nothing when the grid is
    ''' empty. Hesap_Kodu must also exist in TBLCARIIBAN, and a NULL cell cannot be converted to the
    ''' text boxes' strings.
    ''' </summary>
    Public Sub Ibanbilgilerigetir()
        If DataGridView7.RowCount > 0 Then
            TextBox36.Text = DataGridView7.Item("Banka_Adi", DataGridView7.CurrentRow.Index).Value
            TextBox37.Text = DataGridView7.Item("Sube_Kodu_Adi", DataGridView7.CurrentRow.Index).Value
            TextBox38.Text = DataGridView7.Item("Hesap_No", DataGridView7.CurrentRow.Index).Value
            TextBox41.Text = DataGridView7.Item("Hesap_Kodu", DataGridView7.CurrentRow.Index).Value
            TextBox39.Text = DataGridView7.Item("Iban_No", DataGridView7.CurrentRow.Index).Value
            ComboBox8.Text = DataGridView7.Item("Hesap_Sahibi", DataGridView7.CurrentRow.Index).Value
            ComboBox9.Text = DataGridView7.Item("Doviz_Turu", DataGridView7.CurrentRow.Index).Value

        End If
    End Sub
    Private Sub TabControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles TabControl1.KeyDown
        ' The flag starts False, so the warning is shown unless Yetki_Sorgula sets it. Save uses
        ' permission code 203 and update uses 205.
        Dim YetkiKontrol As Boolean
        ' These keys reach this handler only while the tab control has focus.
        If e.KeyCode = Keys.F5 Then
            Yetki_Sorgula("203", YetkiKontrol)
            If YetkiKontrol = True Then
                Kaydet()
            Else
                Dim Mesaj As Integer
                ' Chr(13) breaks the warning text into separate lines.
                Mesaj = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("205", YetkiKontrol)
            If YetkiKontrol = True Then
                Guncelle()
            Else
                Dim Mesaj As Integer
                Mesaj = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
    End Sub

    Private Sub TextBox25_TextChanged(sender As Object, e As EventArgs) Handles TextBox25.TextChanged
        ' Each radio button is checked only for its exact caption text. Any other text, including
        ' empty, unchecks all four.
        If TextBox25.Text = "Alıcı" Then RadioButton1.Checked = True Else RadioButton1.Checked = False
        If TextBox25.Text = "Satıcı" Then RadioButton2.Checked = True Else RadioButton2.Checked = False
        If TextBox25.Text = "Kefil" Then RadioButton3.Checked = True Else RadioButton3.Checked = False
        If TextBox25.Text = "Diger" Then RadioButton4.Checked = True Else RadioButton4.Checked = False
    End Sub

    ''' <summary>
    ''' Looks up the selected province's code by name, writes it to CBoxIlKodu, then loads that
    ''' province's districts into index-aligned district name and code lists.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxIl.SelectedIndexChanged
        Dim my_str As String = ""
        Dim IlKodu_Cmd As New System.Data.SqlClient.SqlCommand("SELECT * FROM TBLIL WHERE IL=@Il", baglanti)
        IlKodu_Cmd.Parameters.AddWithValue("@Il", CBoxIl.Text)
        Dim IlKodu_Tablo As New DataTable
        Dim IlKodu_da As New System.Data.SqlClient.SqlDataAdapter(IlKodu_Cmd)
        IlKodu_da.Fill(IlKodu_Tablo)
        ' Only the first matching row is read. If no row matches, my_str stays empty and the code
        ' box is cleared.
        If IlKodu_Tablo.Rows.Count > 0 Then my_str = IlKodu_Tablo.Rows(0)("Il_Kodu").ToString()
        CBoxIlKodu.Text = my_str

        'İlçe veri çekme
        Dim i As Integer
        Dim ilce_ds As New DataSet
        ' With the code found above, the OR matches the province either by name or by code. If the
        ' name matched nothing, @Il_Kodu is empty and only the name test can match.
        Dim il_SORGUSTR As String = "SELECT Ilce,Ilce_Kodu FROM TBLIL WHERE Il=@Il OR Il_kodu=@Il_Kodu"
        Dim il_CMD As New System.Data.SqlClient.SqlCommand(il_SORGUSTR, baglanti)
        il_CMD.Parameters.AddWithValue("@Il", CBoxIl.Text)
        il_CMD.Parameters.AddWithValue("@Il_Kodu", CBoxIlKodu.Text)
        Dim il_da As New System.Data.SqlClient.SqlDataAdapter(il_CMD)
        il_da.Fill(ilce_ds, "TBLilCe")
        ' binil and DataGridView2 are reused, so the province rows bound at load are replaced by
        ' district rows.
        binil.DataSource = ilce_ds.Tables("TBLilCe")
        DataGridView2.DataSource = binil
        DataGridView2.Refresh()
        CBoxIlce.Items.Clear()
        CBoxIlceKodu.Items.Clear()
        For i = 0 To binil.Count - 1
            CBoxIlce.Items.Add(DataGridView2("Ilce", i).Value)
            CBoxIlceKodu.Items.Add(DataGridView2("Ilce_Kodu", i).Value)
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.TextBox6.Text = "Cari Liste"
        ' The list form opens as a child of the same MDI parent and is reset before it is shown,
        ' with its search box selected and focused.
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub

    Private Sub TextBox11_LostFocus(sender As Object, e As EventArgs) Handles TxtVKN.LostFocus
        ' Leaving the tax number box restores the default label and background colours.
        Label12.ForeColor = Color.Black
        TxtVKN.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Scans the grid for the first row with the given code. Row i of DataGridCariListe is assumed
    ''' to be item i of bin. If nothing matches, k stays 0 and the first record is loaded.
    ''' </summary>
    Public Sub gridara(ByVal carikod As String)
        Dim i, k As Integer
        For i = 0 To bin.Count - 1
            If DataGridCariListe.Item("Cari_Kod", i).Value = carikod Then
                k = i
                Exit For
            End If
        Next

        bin.Position = k
        Bilgileri_Getir()
    End Sub



    ''' <summary>
    ''' A click reloads the fields only while BtnYeni is enabled, whereas KeyUp always reloads, so
    ''' keyboard moves in the list refresh the card every time.
    ''' </summary>
    Private Sub DataGridView6_Click(sender As Object, e As EventArgs) Handles DataGridCariListe.Click
        Hizala()
        If BtnYeni.Enabled = True Then
            Bilgileri_Getir()
        End If
    End Sub
    Private Sub DataGridView6_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridCariListe.KeyUp
        Bilgileri_Getir()
    End Sub


End Class
