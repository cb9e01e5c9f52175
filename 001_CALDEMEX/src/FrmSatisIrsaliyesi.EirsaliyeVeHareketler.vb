' Handles the e-dispatch side of the sales dispatch form and posts a saved dispatch to the
' customer ledger and to stock movements. Cari_Eirsaliye_Kontrol and TasiyiciBilgileriSorgula read
' TBLCARI rows for the current company into recipient text boxes and form-level carrier fields.
' The vehicle panel is filled, confirmed and hidden by its buttons. Irsaliyeyi_Cariye_Isle writes
' one TBLCARIHAR debit row, and STOK_HAREKETLERINE_ISLE writes one outgoing TBLSTHARK row per item
' line, converted to the stock card's base unit. Every query runs on the shared baglanti
' connection, which the Execute calls need already open, and filters by the company code in
' FrmGiris.txtsubekodu.
Imports System.Data
Imports System.Data.SqlClient
Imports RestSharp
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports ExcelDataReader
Imports FastReport
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Tulpep.NotificationWindow
Imports System.Data.OleDb
Imports System.Xml.XPath



Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only for an e-dispatch taxpayer customer (Label30 reads "1"). It clears the recipient
    ''' panel, then copies the first TBLCARI row for txtcarikod into it. A missing or malformed
    ''' field shows a warning and leaves that box untouched, so the routine never stops early and
    ''' later fields are still copied.
    ''' </summary>
    Sub Cari_Eirsaliye_Kontrol()
        If Label30.Text = "1" Then 'E-irsaliye Mükellefi

            Call CariBilgiFormuTemizle()


            Dim dataGet15 = New DataSet()
            Dim BindingSource10 = New BindingSource

            ' Both Cari_Kod and Sirket_Kodu must match, so the same customer code under another
            ' company is never read.
            Dim sorgu15 As String = "SELECT * From TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
            Dim comand15 = New SqlCommand(sorgu15, baglanti)
            comand15.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            comand15.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim adaptor15 = New SqlDataAdapter(comand15)

            ' DataGridView5 holds the result, and every field below is read from its row 0; with
            ' no matching row nothing after the Count test runs.
            adaptor15.Fill(dataGet15, "efatcari")
            BindingSource10.DataSource = dataGet15.Tables("efatcari")

            DataGridView5.DataSource = BindingSource10
            DataGridView5.Refresh()

            If DataGridView5.Rows.Count > 0 Then

                TextBox32.Text = DataGridView5.Item("Cari_Tipi", 0).Value
                CheckSahisSirketi.Checked = DataGridView5.Item("Sahis_Sirketi", 0).Value

                ' Sahis_Sirketi decides the identity: a sole proprietorship supplies an
                ' 11-character TC number plus first and last name, and any other customer supplies
                ' a 10-character tax number.
                If DataGridView5.Item("Sahis_Sirketi", 0).Value = "True" Then
                    If DataGridView5.Item("TC_Kimlik_No", 0).Value.ToString.Length = 11 Then
                        TxtVdNo.Text = DataGridView5.Item("TC_Kimlik_No", 0).Value
                    Else
                        MsgBox("Tc Kimlik No Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                    End If


                    ' A warning appears only when both names are empty; with Ad "X" and Soyad ""
                    ' both boxes are still filled, Soyad with an empty string.
                    If DataGridView5.Item("Ad", 0).Value.ToString.Length <= 0 And DataGridView5.Item("Soyad", 0).Value.ToString.Length <= 0 Then
                        MsgBox("Ad ve Soyad Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                    Else

                        TxtAd.Text = DataGridView5.Item("Ad", 0).Value
                        TxtSoyad.Text = DataGridView5.Item("Soyad", 0).Value

                    End If


                Else

                    ' Only the length is tested, so any 10 characters pass.
                    If DataGridView5.Item("Vergi_Kimlik_No", 0).Value.ToString.Length = 10 Then
                        TxtVdNo.Text = DataGridView5.Item("Vergi_Kimlik_No", 0).Value
                    Else
                        MsgBox("Vergi Kimlik No Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                    End If

                End If


                If DataGridView5.Item("Il", 0).Value.ToString.Length <= 0 Then
                    MsgBox("Il Bilgisi Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                Else
                    TxtIl.Text = DataGridView5.Item("Il", 0).Value
                End If


                If DataGridView5.Item("Ilce", 0).Value.ToString.Length <= 0 Then
                    MsgBox("Ilce Bilgisi Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                Else
                    TxtIlce.Text = DataGridView5.Item("Ilce", 0).Value
                End If


                If DataGridView5.Item("Ulke", 0).Value.ToString.Length <= 0 Then
                    MsgBox("Ulke Bilgisi Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                Else
                    TxtUlke.Text = DataGridView5.Item("Ulke", 0).Value
                End If

                ' Posta_Kodu and the title, address and contact fields below are copied without
                ' any check.
                TxtPostaKodu.Text = DataGridView5.Item("Posta_Kodu", 0).Value

                If DataGridView5.Item("Telefon1", 0).Value.ToString.Length <= 0 Then
                    MsgBox("Telefon Bilgisi Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                Else
                    TxtTelefon.Text = DataGridView5.Item("Telefon1", 0).Value
                End If

                TxtUnvan.Text = DataGridView5.Item("Cari_Adi", 0).Value
                TxtAdres.Text = DataGridView5.Item("Adres", 0).Value
                TxtFax.Text = DataGridView5.Item("Fax", 0).Value
                TxtEPosta.Text = DataGridView5.Item("E_Posta", 0).Value
                TxtWebsite.Text = DataGridView5.Item("Web_Sayfa", 0).Value

                If DataGridView5.Item("Vergi_Dairesi", 0).Value.ToString.Length <= 0 Then
                    MsgBox("Vergi Dairesi Hatalı/Eksik", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                Else
                    TxtVergiDairesi.Text = DataGridView5.Item("Vergi_Dairesi", 0).Value
                End If


                ' The scenario is set to TEMELIRSALIYE only after a customer row was found.
                CBoxSenaryo.Text = "TEMELIRSALIYE"


            End If


        End If

    End Sub

    ''' <summary>
    ''' Shows PanelMatbu only while ComboBox6 reads exactly "MATBUDAN"; any other text hides it.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        If ComboBox6.Text = "MATBUDAN" Then
            PanelMatbu.Visible = True
        Else
            PanelMatbu.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Opens the shared customer list form as an MDI child of this form's parent. The context
    ''' string goes into TextBox6 before Temizle and Show, so the list form already holds it when it
    ''' clears and appears.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        With FrmCariListe
            .MdiParent = Me.MdiParent
            .TextBox6.Text = "Satıs Irsaliyesi-Personel"
            .Temizle()
            .Show()
            .TextBox1.Focus()
        End With

    End Sub

    ''' <summary>
    ''' Fills the plate drop-down with each distinct Arac_Plaka from this company's TBL_SGIRSALIYE
    ''' rows whose F is '0', then shows Panel4 over the form. Clearing the items first keeps
    ''' repeated clicks from stacking duplicate plates.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAracBilgileri.Click

        CBoxAracPlaka.Items.Clear()

        Using cmd As New SqlClient.SqlCommand("SELECT DISTINCT(Arac_Plaka) as Arac_Plaka FROM TBL_SGIRSALIYE WHERE  Sirket_Kodu=@Sirket_Kodu AND F='0'", baglanti)

            cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

            Using reader As SqlClient.SqlDataReader = cmd.ExecuteReader()

                If reader.HasRows Then
                    While reader.Read()

                        CBoxAracPlaka.Items.Add(reader.Item("Arac_Plaka").ToString())

                    End While
                End If

            End Using

        End Using

        ' For a 900-wide form and a 400-wide panel, x is 250. An odd difference such as 901 - 400
        ' = 501 gives 250.5, which the implicit Integer conversion rounds to the even value 250.
        Panel4.Location = New Point((Me.Width - Panel4.Width) / 2, (Me.Height - Panel4.Height) / 2)
        Panel4.Visible = True


    End Sub

    ''' <summary>
    ''' Opens the same list form as the personnel button, with the carrier context string. The
    ''' search text is selected so that typing replaces it.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        With FrmCariListe
            .MdiParent = Me.MdiParent
            .TextBox6.Text = "Satıs Faturası - TaiyiciBilgileri"
            .Temizle()
            .Show()
            .TextBox1.SelectAll()
            .TextBox1.Focus()
        End With

    End Sub

    ''' <summary>
    ''' Confirms the vehicle panel. All four carrier fields must be non-blank after trimming, or a
    ''' warning is shown. On success only the button image changes, marking the data as entered.
    ''' Panel4 is hidden in both cases, and the typed values stay in their boxes.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click


        If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(CBoxAracPlaka.Text) = "" Then
            MsgBox("Uyarı : " & Chr(13) & "Lütfen Taşıyıcı Araç Bilgilerini Eksiksiz Doldurunuz" & Chr(13) & "Dizin : " & Chr(13) & "" & Application.ExecutablePath & "" & Chr(13) & "Gecerli Modul : Irsaliye\Satıs Irsaliyesi", vbOKOnly + vbCritical + vbQuestion + vbMsgBoxHelp, "© Cyletix Yazılım")
        Else

            BtnAracBilgileri.Image = My.Resources.truck__2_

        End If

        Panel4.Visible = False

    End Sub

    ''' <summary>
    ''' Loads a carrier's details from TBLCARI by tax or identity number. Each matching row
    ''' overwrites the form-level tasiyici_* fields, so with several matches the last row read wins.
    ''' With no match, both text boxes and every field keep their earlier values.
    ''' </summary>
    Sub TasiyiciBilgileriSorgula(ByVal vkntckn As String)

        ' A row matches when TC_Kimlik_No or Vergi_Kimlik_No equals the given number, or both
        ' joined do (as FrmCariListe sends it). An empty column matches nothing alone.
        Using CMD = New SqlClient.SqlCommand("Select * From TBLCARI WHERE (@VknTckn IN (TC_Kimlik_No + Vergi_Kimlik_No, NULLIF(TC_Kimlik_No, ''), NULLIF(Vergi_Kimlik_No, '')) ) AND Sirket_Kodu=@Sirket_Kodu", baglanti)

            CMD.Parameters.AddWithValue("@VknTckn", vkntckn)
            CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

            Using oku = CMD.ExecuteReader

                If oku.HasRows Then

                    While oku.Read

                        ' A sole proprietorship is shown by its TC number and "Ad Soyad" (Ad "X",
                        ' Soyad "Y" gives "X Y"). Other firms are shown by tax number and
                        ' Cari_Adi.
                        If oku.Item("Sahis_Sirketi").ToString = "True" Then
                            tasiyici_vkntckn = oku.Item("TC_Kimlik_No").ToString
                            tasiyici_adsoyad = oku.Item("Ad").ToString & " " & oku.Item("Soyad").ToString
                        Else
                            tasiyici_vkntckn = oku.Item("Vergi_Kimlik_No").ToString
                            tasiyici_adsoyad = oku.Item("Cari_Adi").ToString
                        End If

                        TxtTasiyiciVKNTCKN.Text = tasiyici_vkntckn
                        TxtTasiyiciUnvan.Text = tasiyici_adsoyad

                        ' The remaining details go only into form-level fields, not onto the
                        ' screen; ToString turns a DBNull column into an empty string.
                        tasiyici_vergidairesi = oku.Item("Vergi_Dairesi").ToString
                        tasiyici_adres = oku.Item("Adres").ToString
                        tasiyici_ilce = oku.Item("Ilce").ToString
                        tasiyici_il = oku.Item("Il").ToString
                        tasiyici_ulke = oku.Item("Ulke").ToString
                        tasiyici_fax = oku.Item("Fax").ToString
                        tasiyici_telefon = oku.Item("Telefon1").ToString
                        tasiyici_mail = oku.Item("E_Posta").ToString
                        tasiyici_website = oku.Item("Web_Sayfa").ToString
                        tasiyici_postakodu = oku.Item("Posta_Kodu").ToString

                    End While

                End If

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Posts the dispatch to the customer ledger as one TBLCARIHAR row. The row is tied to
    ''' TxtIslemNo and the dispatch number, carries the fixed type code "16", and holds the net
    ''' total as a debit.
    ''' </summary>
    Sub Irsaliyeyi_Cariye_Isle()

        Dim Carikarttipiirskontrol As String
        ' Cari_Tipi is read first; a missing customer or a NULL column yields an empty string
        ' rather than an exception.
        Using cmdCariTipi As New SqlCommand("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            cmdCariTipi.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            cmdCariTipi.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim cariTipiSonuc As Object = cmdCariTipi.ExecuteScalar()
            If cariTipiSonuc IsNot Nothing AndAlso Not IsDBNull(cariTipiSonuc) Then
                Carikarttipiirskontrol = cariTipiSonuc.ToString()
            Else
                Carikarttipiirskontrol = ""
            End If
        End Using

        Dim sorgu2 As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim komutveri2 = New SqlCommand(sorgu2, baglanti)

        komutveri2.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text

        komutveri2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text

        ' Tarih and Vade_Tarihi both take the document date formatted to whole seconds, so the due
        ' date always equals the posting date.
        komutveri2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")

        komutveri2.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "16"

        komutveri2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text

        komutveri2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text

        komutveri2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "SATIS IRSALIYESI"

        komutveri2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = CboxParaBirimi.Text

        komutveri2.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")

        ' Both branches post the net total as a debit. Satıcı, Diger and any other Cari_Tipi,
        ' including an empty one, take the second branch.
        If Carikarttipiirskontrol = "Alıcı" Or Carikarttipiirskontrol = "Kefil" Then

            komutveri2.Parameters.Add("@Borc_Bakiye", SqlDbType.money).Value = TxtNetTutar.Text
            komutveri2.Parameters.Add("@Alacak_Bakiye", SqlDbType.money).Value = 0
            komutveri2.Parameters.Add("@Bakiye", SqlDbType.money).Value = 0

        Else
            komutveri2.Parameters.Add("@Borc_Bakiye", SqlDbType.money).Value = TxtNetTutar.Text
            komutveri2.Parameters.Add("@Alacak_Bakiye", SqlDbType.money).Value = 0
            komutveri2.Parameters.Add("@Bakiye", SqlDbType.money).Value = 0
        End If

        ' An empty salesperson box compares equal to Nothing in VB string comparison, so code and
        ' name become empty strings. Otherwise the code comes from SelectedValue, which depends on
        ' how the combo is bound.
        If CboxPlasiyer.Text = Nothing Then
            komutveri2.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            komutveri2.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            komutveri2.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            komutveri2.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If

        komutveri2.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        komutveri2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

        ' F, Gun and Adat start at zero, while Kullanici and KayitTarihi record the logged-in user
        ' name and the machine's current local time.
        komutveri2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        komutveri2.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        komutveri2.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        komutveri2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komutveri2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

        komutveri2.CommandType = CommandType.Text
        komutveri2.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Writes one outgoing stock movement to TBLSTHARK for each item line that has a stock code and
    ''' name. Quantity, sale price and purchase price are converted to the stock card's first unit,
    ''' Birim1. A line whose unit data cannot be converted is skipped with a warning, and later
    ''' lines are still posted.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()

        Dim donusum2a As Double
        Dim birimHatasi As Boolean = False

        For i3a As Integer = 0 To DataGridKalemler.RowCount - 1
            Try


                ' A line lacking either the stock code or the stock name is passed over without a
                ' message.
                If DataGridKalemler("Stok_Kodu", i3a).Value <> "" And DataGridKalemler("Stok_Adi", i3a).Value <> "" Then

                    Dim komutveri_kalacak As SqlCommand
                    ' hmiktar and brfiyat are form-level and reset for each line. A line whose
                    ' unit matches none of Birim1 to Birim3 is therefore posted with zero quantity
                    ' and price, not the previous line's values.
                    hmiktar = 0
                    brfiyat = 0

                    Dim alis_fiyati1 As Double
                    alis_fiyati1 = 0

                    Try

                        If DataGridKalemler("Stok_Kodu", i3a).Value <> "" Then

                            Dim Ad_strase3 = New BindingSource

                            Dim boyut_dsstarase3 = New DataSet()

                            Dim sorgu_ayrbil3 As String = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                            Dim cmdd_ayrbil3 As New SqlCommand(sorgu_ayrbil3, baglanti)
                            cmdd_ayrbil3.Parameters.AddWithValue("@Stok_Kodu", CStr(DataGridKalemler.Item("Stok_Kodu", i3a).Value))
                            cmdd_ayrbil3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

                            Dim da_ayrbil3 As New SqlDataAdapter(cmdd_ayrbil3)
                            ' The stock card is bound to DataGridView4, and every card value below
                            ' is read from its row 0.
                            da_ayrbil3.Fill(boyut_dsstarase3, "Ad_dsstara3")
                            Ad_strase3.DataSource = boyut_dsstarase3.Tables("Ad_dsstara3")
                            DataGridView4.DataSource = Ad_strase3
                            DataGridView4.Refresh()

                            ' Gives the line's unit net price in the unit as entered; NetTutar 360
                            ' over Miktar 3 gives 120.
                            donusum2a = DataGridKalemler.Item("NetTutar", i3a).Value / DataGridKalemler.Item("Miktar", i3a).Value

                            Try

                                ' The three unit tests are separate Ifs, so when two unit names on
                                ' the card are equal, the later matching branch wins.
                                If DataGridKalemler("Birim", i3a).Value = DataGridView4.Item("Birim1", 0).Value Then
                                    hmiktar = DataGridKalemler.Item("Miktar", i3a).Value
                                    brfiyat = donusum2a

                                    alis_fiyati1 = DataGridView4.Item("Alis_Fiyati1", 0).Value
                                End If

                                ' One Birim2 holds Birim2_Miktar base units. With Birim2_Miktar
                                ' 12, 3 boxes at 120 become hmiktar 36 and brfiyat 10, and the
                                ' purchase price is divided by 12 too.
                                If DataGridKalemler("Birim", i3a).Value = DataGridView4.Item("Birim2", 0).Value Then
                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", i3a).Value
                                    brfiyat = donusum2a / DataGridView4.Item("Birim2_Miktar", 0).Value

                                    alis_fiyati1 = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                                End If

                                ' Birim3 chains both factors. With Birim3_Miktar 10 and
                                ' Birim2_Miktar 12, Miktar 2 becomes 12 × 10 × 2 = 240 base units,
                                ' and a unit price of 240 becomes (240 / 10) / 12 = 2.
                                If DataGridKalemler("Birim", i3a).Value = DataGridView4.Item("Birim3", 0).Value Then
                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", i3a).Value
                                    brfiyat = (donusum2a / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value

                                    alis_fiyati1 = (DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value) / DataGridView4.Item("Birim2_Miktar", 0).Value
                                End If

                                ' A zero Miktar can leave Infinity or NaN here instead of
                                ' throwing. Raising DivideByZeroException sends that case to the
                                ' same warning as a failed cast.
                                If Double.IsInfinity(donusum2a) OrElse Double.IsNaN(donusum2a) OrElse Double.IsInfinity(alis_fiyati1) OrElse Double.IsNaN(alis_fiyati1) Then
                                    Throw New DivideByZeroException()
                                End If

                            Catch ex As Exception When TypeOf ex Is DivideByZeroException OrElse TypeOf ex Is InvalidCastException
                                Dim result As Integer = MsgBox("Uyarı : " & Chr(13) & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." & Chr(13) & "Dizin : " & Chr(13) & "" & Application.ExecutablePath & "" & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", vbOKOnly + vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                                ' This line gets no movement; later lines are still posted and the
                                ' note is reloaded after the loop.
                                birimHatasi = True
                                Continue For
                            End Try

                        End If


                    Catch ex As ArgumentOutOfRangeException
                    End Try


                    'stok hareketleri kısmı , stokun giriş çıkış kısmı
                    Dim sorgu_kalacak As String = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi])" & _
                                                              "  VALUES" & _
                                                                   "  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "


                    komutveri_kalacak = New SqlCommand(sorgu_kalacak, baglanti)

                    komutveri_kalacak.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", i3a).Value
                    komutveri_kalacak.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", i3a).Value
                    komutveri_kalacak.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DtDTarih.Value, "yyyy-MM-dd HH:mm:ss")

                    komutveri_kalacak.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text

                    komutveri_kalacak.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text

                    komutveri_kalacak.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "16 - Satış Irsaliyesi"

                    komutveri_kalacak.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text

                    komutveri_kalacak.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text

                    komutveri_kalacak.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat

                    ' The recorded unit is always the card's Birim1, because hmiktar and brfiyat
                    ' were converted to it above.
                    komutveri_kalacak.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4.Item("Birim1", 0).Value


                    ' Giris is zero and Cikis carries the converted quantity, so every row here is
                    ' an outgoing movement; Bakiye is stored as zero.
                    komutveri_kalacak.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0

                    komutveri_kalacak.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar

                    komutveri_kalacak.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0


                    komutveri_kalacak.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtirsaliyeno.Text & " Nolu Satış Irsaliyesi"
                    komutveri_kalacak.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                    ' Warehouse code and name come from the item line itself, so each line can
                    ' ship from its own warehouse.
                    komutveri_kalacak.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", i3a).Value
                    komutveri_kalacak.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", i3a).Value

                    komutveri_kalacak.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    ' Stores the card's purchase price per base unit, which stays zero when no
                    ' unit matched.
                    komutveri_kalacak.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = alis_fiyati1
                    komutveri_kalacak.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    komutveri_kalacak.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

                    komutveri_kalacak.CommandType = CommandType.Text

                    komutveri_kalacak.ExecuteNonQuery()


                End If


            Catch ex As ArgumentOutOfRangeException
                ' An out-of-range index anywhere in this line, such as a missing stock card, skips
                ' the line with this warning, and the loop continues with the next one.
                Dim result As Integer = MsgBox("Uyarı : " & Chr(13) & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." & Chr(13) & "Dizin : " & Chr(13) & "" & Application.ExecutablePath & "" & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", vbOKOnly + vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

            End Try

        Next
        If birimHatasi Then Irsaliye_Bul_Goster()

    End Sub

    ''' <summary>
    ''' Each repaint of the item grid draws the system information icon as a 16×16 image at (10, 5),
    ''' over whatever the grid painted there.
    ''' </summary>
    Private Sub DataGridKalemler_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DataGridKalemler.Paint
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub

    ''' <summary>
    ''' Moves the selected field name from KaldirilanList to SecilenList, and does nothing when
    ''' KaldirilanList is empty. Adding before RemoveAt means SelectedItem and SelectedIndex still
    ''' refer to the same entry when each is read.
    ''' </summary>
    Private Sub LinkLblEkle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", MsgBoxStyle.OkOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub


End Class
