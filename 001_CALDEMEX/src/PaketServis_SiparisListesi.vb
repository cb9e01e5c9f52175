' Looks up a customer by phone number, shows that customer's open order lines and total, saves the
' customer card, and hands the customer and open order to the sales screen. Pressing Enter in
' TextBox7 runs SiparisiBul, which finds the customer name from any phone column, then the open
' (F='0') receipt for that name and its time and lines, and then calls CariBilgileriGetir and
' tutartopla for the card fields and the sum. The fields cariadi and fisno carry these results to
' Button2_Click, which takes its receipt number from the last SiparisiBul run. Button1_Click
' either inserts a new card or updates the one that matches the phones. The lookups and the new
' card use the branch code in FrmGiris.txtsubekodu.
Imports System.Data.SqlClient


Public Class PaketServis_SiparisListesi
    ''' <summary>
    ''' Customer name found by the last phone lookup in SiparisiBul or Button2_Click; the
    ''' open-receipt queries match TBLHSBLIST and TBL_HSGFIS rows by this name, not by customer
    ''' code.
    ''' </summary>
    Dim cariadi As String
    ''' <summary>
    ''' Receipt number of the open order found by SiparisiBul; it stays Nothing until that runs, and
    ''' the queries pass it through If(fisno, "") or tirnakDuzelt, so Nothing becomes an empty
    ''' string.
    ''' </summary>
    Dim fisno As String
    ''' <summary>
    ''' Card name as CariBilgileriGetir loaded it, kept apart from TextBox6, which the user may edit
    ''' afterwards.
    ''' </summary>
    Dim eskicariadi As String
    ''' <summary>
    ''' Parts of the next customer code filled by Numara_Getir; Button1_Click joins them in the
    ''' order seri, kod1, ayrac, kod2, so the parts "C", "0042", "-" and "A" give "C0042-A".
    ''' </summary>
    Dim seri, kod1, ayrac, kod2 As String

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, and turns
    ''' Nothing into an empty string; for example it's becomes it''s, which SQL reads back as it's.
    ''' </summary>
    Private Function tirnakDuzelt(deger As String) As String
        Return If(deger, "").Replace("'", "''")
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rpr As Integer
        Dim cariKod As String
        ' Only a Yes answer saves; any other answer leaves the database as it was.
        rpr = MsgBox("Uyarı : " & vbCr & "Bilgiler Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
        If rpr = vbYes Then

            ' kayitvarmi receives how many cards match the phones: zero leads to an insert and any
            ' other count to an update. If all four phone boxes are empty, the count is 0, so each
            ' save inserts another card.
            Dim kayitvarmi As Integer
            Dim cariPrimaryKey As Integer
            ' A row matches when any one of the four phone boxes equals its column in the current
            ' branch. An empty box (NULLIF gives NULL) matches no row.
            strdeger_al("Select COUNT(Primary_Key) as Ksayi FROM TBLCARI  with(nolock) WHERE (Telefon1=NULLIF('" & tirnakDuzelt(TextBox7.Text) & "','') OR Telefon2=NULLIF('" & tirnakDuzelt(TextBox10.Text) & "','') OR Cep_Telefonu=NULLIF('" & tirnakDuzelt(TextBox8.Text) & "','') OR Fax=NULLIF('" & tirnakDuzelt(TextBox9.Text) & "','')) AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "'", "Ksayi", 0, kayitvarmi)
            ' Same filter as the count above; it reads the matching card's key into
            ' cariPrimaryKey, which the update branch uses as its WHERE key.
            anadeger_al("Select Primary_Key FROM TBLCARI  with(nolock) WHERE (Telefon1=NULLIF('" & tirnakDuzelt(TextBox7.Text) & "','') OR Telefon2=NULLIF('" & tirnakDuzelt(TextBox10.Text) & "','') OR Cep_Telefonu=NULLIF('" & tirnakDuzelt(TextBox8.Text) & "','') OR Fax=NULLIF('" & tirnakDuzelt(TextBox9.Text) & "','')) AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "'", "Primary_Key", -1, cariPrimaryKey)
            If kayitvarmi = 0 Then ' yeni cari ekleniyor .
                ' Numara_Getir fills the four code parts for this branch's CARI KOD series, and
                ' Numara_Kaydet is then called with the same parts before the code is built and
                ' the row inserted.
                Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI KOD", FrmGiris.txtsubekodu.Text)
                cariKod = seri & kod1 & ayrac & kod2
                Dim sqlkomut As String
                sqlkomut = " INSERT INTO [TBLCARI] " &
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
                       " ,[E_Fatura]) " &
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
                       " ,@E_Fatura ) "
                ' Parameters are bound by name, so the Add calls need not follow the column order;
                ' @Vergi_Kimlik_No and @TC_Kimlik_No are added in swapped order yet still reach
                ' their own columns.
                Dim KAYITCARI As New SqlCommand(sqlkomut, baglanti)
                KAYITCARI.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = cariKod
                KAYITCARI.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = TextBox6.Text
                KAYITCARI.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = TextBox11.Text
                KAYITCARI.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = ""
                ' The string "False" is converted to the Bit type when the command runs, so the
                ' column is stored as 0; the same holds for @E_Fatura.
                KAYITCARI.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = "False"
                KAYITCARI.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = ""
                KAYITCARI.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = ""
                KAYITCARI.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = TextBox7.Text
                KAYITCARI.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = TextBox10.Text
                KAYITCARI.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                KAYITCARI.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = TextBox9.Text
                KAYITCARI.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = "Alıcı"
                KAYITCARI.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                ' Today's date is formatted as yyyy-MM-dd text, and the DateTime parameter
                ' converts it back, so the stored value is today at midnight.
                KAYITCARI.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Format(Now.Date, "yyyy-MM-dd")
                KAYITCARI.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = 0
                KAYITCARI.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = 0
                KAYITCARI.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = "1-1.Fiyat"
                KAYITCARI.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = 0
                KAYITCARI.Parameters.Add("@Kilit", SqlDbType.VarChar, 50).Value = "Etkin Degil"
                KAYITCARI.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value = ""
                KAYITCARI.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                KAYITCARI.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                KAYITCARI.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
                KAYITCARI.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = "False"
                KAYITCARI.CommandType = CommandType.Text
                ' If this insert throws, the TBLNO counter update below does not run.
                KAYITCARI.ExecuteNonQuery()
                Dim siralamasorgu As String

                ' Raises the Sira counter of this branch's 'CARI KART' row in TBLNO by one; this
                ' runs only on the insert path, after the card is written.
                siralamasorgu = "UPDATE TBLNO SET Sira = Sira + 1  WHERE Sirket_Kodu=@Sirket_Kodu AND Modul='CARI KART'"
                Dim siralama As New SqlCommand(siralamasorgu, baglanti)
                siralama.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim sdasiralama As New SqlDataAdapter(siralama)
                siralama.ExecuteNonQuery()
            Else
                Dim sqlkomut As String
                ' Only the name, address and phone columns this form shows are written; the rest of
                ' the card stays as stored. Cari_Kod and Cari_Tipi are not in the SET, so the card
                ' keeps its code and type.
                sqlkomut = " UPDATE [TBLCARI]  " &
                 " SET [Cari_Adi] = @Cari_Adi   " &
                 ",[Adres] = @Adres   " &
                 ",[Telefon1] = @Telefon1   " &
                 ",[Telefon2] = @Telefon2   " &
                 ",[Cep_Telefonu] = @Cep_Telefonu  " &
                 ",[Fax] = @Fax   " &
                 ",[Sirket_Kodu] = @Sirket_Kodu   " &
                 "WHERE Primary_Key = @Primary_Key "
                ' Writes only to the card whose key the lookup returned, and sets its Sirket_Kodu
                ' to the current branch again.
                Dim KAYITCARI As New SqlCommand(sqlkomut, baglanti)
                KAYITCARI.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = TextBox6.Text
                KAYITCARI.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = TextBox11.Text
                KAYITCARI.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = TextBox7.Text
                KAYITCARI.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = TextBox10.Text
                KAYITCARI.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = TextBox8.Text
                KAYITCARI.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = TextBox9.Text
                KAYITCARI.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                KAYITCARI.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = cariPrimaryKey
                KAYITCARI.CommandType = CommandType.Text
                KAYITCARI.ExecuteNonQuery()
            End If

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If a FrmSatisEkrani is already open, its Fisi_Beklet is called instead of showing it
        ' again; otherwise the default instance is shown maximized under the same MDI parent as
        ' this form.
        If Application.OpenForms.OfType(Of FrmSatisEkrani).Any Then
            FrmSatisEkrani.Fisi_Beklet()
        Else
            FrmSatisEkrani.MdiParent = Me.MdiParent
            FrmSatisEkrani.WindowState = FormWindowState.Maximized

            FrmSatisEkrani.Show()
        End If
        '-----------------------------SATIŞ EKRANI AÇMA - GÖSTERME -KONTROLÜ--------------------------
        strdeger_al("SELECT Cari_Adi FROM TBLCARI  with(nolock) WHERE (Telefon1=NULLIF('" & tirnakDuzelt(TextBox7.Text) & "','') OR Telefon2=NULLIF('" & tirnakDuzelt(TextBox10.Text) & "','') OR Cep_Telefonu=NULLIF('" & tirnakDuzelt(TextBox8.Text) & "','') OR Fax=NULLIF('" & tirnakDuzelt(TextBox9.Text) & "','')) AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "'", "Cari_Adi", "", cariadi)
        Dim ackapatid As Integer
        ' Counts open (F='0') receipt rows for that name in this branch; when the count is zero,
        ' only the name and code are passed on.
        strdeger_al("SELECT COUNT(Fis_No) AS Ksay  FROM TBLHSBLIST  with(nolock) WHERE   Cari_Adi='" & tirnakDuzelt(cariadi) & "' AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "' AND F='0'", "Ksay", 0, ackapatid)

        ' The customer code is written straight into the sales screen's TextBox4.
        strdeger_al("SELECT Cari_Kod FROM TBLCARI  with(nolock) WHERE Cari_Adi='" & tirnakDuzelt(cariadi) & "'  AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "'", "Cari_Kod", "", FrmSatisEkrani.TextBox4.Text)

        FrmSatisEkrani.TextBox3.Text = cariadi
        If ackapatid = 0 Then
            'satır bulunamadı yani sipariş yok siyah ekran öngörülüyor
        Else
            ' fisno still holds the receipt SiparisiBul found for the phone it was given.
            ' The POS screen loads a receipt by its transaction number, not by its receipt number.
            Dim islemNoKomut As New SqlCommand("SELECT IslemNo FROM TBLHSBLIST WHERE Fis_No=@Fis_No AND F='0' AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            islemNoKomut.Parameters.AddWithValue("@Fis_No", If(fisno, ""))
            islemNoKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' ExecuteScalar gives Nothing when no row matches, and Convert.ToString turns that
            ' into an empty string before Fis_Bilgileri_Getir receives it.
            FrmSatisEkrani.Fis_Bilgileri_Getir(Convert.ToString(islemNoKomut.ExecuteScalar()))
            FrmSatisEkrani.TextBox7.Text = fisno
        End If

        ' The form closes on both paths, after the sales screen has been filled.
        Me.Close()

    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub TextBox7_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox7.KeyDown
        ' The caller's number typed into "Telefon 1" finds the customer and the last open order.
        If e.KeyCode = Keys.Enter Then SiparisiBul(TextBox7.Text)
    End Sub


    ''' <summary>
    ''' Fills the card boxes from the first card with any phone column equal to Telefon in this
    ''' branch. The query has no ORDER BY, so when several cards match, the server decides which is
    ''' first. With no match, the boxes keep their current text.
    ''' </summary>
    Public Sub CariBilgileriGetir(Telefon As String)
        Dim TBLCARI As New DataTable
        Dim sorgu1 = "SELECT * FROM TBLCARI  with(nolock) WHERE  @Telefon IN (Telefon1, Telefon2, Cep_Telefonu, Fax)  AND Sirket_Kodu=@Sirket_Kodu "
        Dim DAPAKX As New SqlDataAdapter(sorgu1, baglanti)
        DAPAKX.SelectCommand.Parameters.AddWithValue("@Telefon", If(Telefon, ""))
        DAPAKX.SelectCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        DAPAKX.Fill(TBLCARI)
        If TBLCARI.Rows.Count > 0 Then


            TextBox6.Text = TBLCARI.Rows(0)("Cari_Adi").ToString
            eskicariadi = TBLCARI.Rows(0)("Cari_Adi").ToString
            ' TextBox7 is overwritten with the card's Telefon1, so a typed number that matched a
            ' different phone column is replaced.
            TextBox7.Text = TBLCARI.Rows(0)("Telefon1").ToString
            TextBox10.Text = TBLCARI.Rows(0)("Telefon2").ToString
            TextBox8.Text = TBLCARI.Rows(0)("Cep_Telefonu").ToString
            TextBox9.Text = TBLCARI.Rows(0)("Fax").ToString
            TextBox11.Text = TBLCARI.Rows(0)("Adres").ToString


        End If



    End Sub
    ''' <summary>
    ''' The steps must run in this order: cariadi is set before the receipt query that filters on
    ''' it, and fisno before the time, line and total queries that key on it.
    ''' </summary>
    Public Sub SiparisiBul(Telefon As String)

        strdeger_al("SELECT Cari_Adi FROM TBLCARI  with(nolock) WHERE (Telefon1='" & tirnakDuzelt(Telefon) & "' OR Telefon2='" & tirnakDuzelt(Telefon) & "' or Cep_Telefonu='" & tirnakDuzelt(Telefon) & "' or Fax='" & tirnakDuzelt(Telefon) & "') AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "'", "Cari_Adi", "", cariadi)
        ' This query has no ORDER BY, so when a name has several open receipts, which Fis_No is
        ' read is not fixed.
        strdeger_al("SELECT Fis_No FROM TBLHSBLIST with(nolock)  WHERE  Cari_Adi='" & tirnakDuzelt(cariadi) & "'  AND F='0' AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "' ", "Fis_No", "", fisno)

        Dim nowZaman As DateTime
        ' Tarih in style 105 (dd-mm-yyyy) and zaman in style 24 (hh:mi:ss) are joined with a space
        ' and converted back into one datetime; Now is passed as the fallback value.
        datedeger_al("SELECT Convert(datetime, convert(varchar, Tarih, 105)+' '+ convert(varchar, zaman, 24)) as Zaman FROM [TBL_HSGFIS]  with(nolock) WHERE Cari_Adi='" & tirnakDuzelt(cariadi) & "' AND Fis_No='" & tirnakDuzelt(fisno) & "' AND Sirket_Kodu='" & tirnakDuzelt(FrmGiris.txtsubekodu.Text) & "' ", "zaman", Now, nowZaman)
        MetroLabel1.Text = "Son Sip.Zamanı : " & nowZaman
        Dim TBLHSHR As New DataTable
        Dim sorgu As String
        ' KdvliBirimFiyat adds Kdv percent to Birim_Fiyat, for example 50 + (50 × 18) / 100 = 59.
        ' Lines are joined on both Fis_No and transaction number, and only lines with F='0' are kept.
        sorgu = " SELECT     dbo.TBL_HSDFIS.Kdv, dbo.TBL_HSDFIS.Barkod_Kodu, dbo.TBL_HSDFIS.Stok_Adi, dbo.TBL_HSDFIS.Miktar, dbo.TBL_HSDFIS.Birim, (dbo.TBL_HSDFIS.Birim_Fiyat+((dbo.TBL_HSDFIS.Birim_Fiyat*dbo.TBL_HSDFIS.Kdv)/100 )) as KdvliBirimFiyat, " &
                 "                      dbo.TBL_HSDFIS.Kdvli_Tutar " &
                 " FROM         dbo.TBL_HSDFIS INNER JOIN " &
                 "                      dbo.TBLHSBLIST ON dbo.TBL_HSDFIS.Fis_No = dbo.TBLHSBLIST.Fis_No AND dbo.TBL_HSDFIS.IslemNo = dbo.TBLHSBLIST.IslemNo " &
                 " WHERE     (dbo.TBL_HSDFIS.F = '0') AND (dbo.TBLHSBLIST.Fis_No = @Fis_No) AND (dbo.TBLHSBLIST.Cari_Adi = @Cari_Adi) AND (dbo.TBLHSBLIST.Sirket_Kodu = @Sirket_Kodu) "

        Dim da As New SqlDataAdapter(sorgu, baglanti)
        da.SelectCommand.Parameters.AddWithValue("@Fis_No", If(fisno, ""))
        da.SelectCommand.Parameters.AddWithValue("@Cari_Adi", If(cariadi, ""))
        da.SelectCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

        da.Fill(TBLHSHR)
        DataGridView1.DataSource = TBLHSHR
        ' These column names come from the aliases in sorgu; Columns("...") gives Nothing for a
        ' name not in the result, so renaming an alias without changing these lines makes them
        ' throw.
        DataGridView1.Columns("Barkod_Kodu").HeaderText = "Barkod Kodu"
        DataGridView1.Columns("Stok_Adi").HeaderText = "Stok Adı"
        DataGridView1.Columns("KdvliBirimFiyat").HeaderText = "Kdvli Birim Fiyat"
        DataGridView1.Columns("Kdvli_Tutar").HeaderText = "Kdvli Tutar"
        DataGridView1.Columns("KdvliBirimFiyat").DefaultCellStyle.Format = "N2"
        DataGridView1.Columns("Kdvli_Tutar").DefaultCellStyle.Format = "N2"

        DataGridView1.Columns("Kdv").Width = 50
        DataGridView1.Columns("Miktar").Width = 80
        DataGridView1.Columns("Birim").Width = 80
        DataGridView1.Columns("Stok_Adi").Width = 190
        DataGridView1.Columns("Miktar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Birim").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("KdvliBirimFiyat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("Kdvli_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Refresh()
        ' An empty result also clears the time label, so the fallback Now is never shown when
        ' there is no order.
        If DataGridView1.Rows.Count > 0 Then
            MetroLabel2.Text = "Durumu : Teslim Edilmedi"
        Else
            MetroLabel2.Text = "Durumu : Sipariş Yok"
            MetroLabel1.Text = "Son Sip.Zamanı : "
        End If
        ' Runs after the grid with the original Telefon argument, then tutartopla runs with the
        ' fisno found above.
        CariBilgileriGetir(Telefon)
        tutartopla(fisno)
    End Sub

    ''' <summary>
    ''' Sums Kdvli_Tutar over the receipt's open lines in this branch; unlike the grid query, it
    ''' does not join TBLHSBLIST or filter by name.
    ''' </summary>
    Sub tutartopla(fisno As String)
        Dim TBLCariHareket1 As New DataTable
        Dim TBLCariHareketBindingSource As New BindingSource
        Dim TBLCariHareketDataSet As New DataSet
        Dim sorgu As String

        sorgu = "SELECT SUM(Kdvli_Tutar) as Tutar FROM TBL_HSDFIS  with(nolock) WHERE  Fis_No=@Fis_No AND F='0' AND Sirket_Kodu=@Sirket_Kodu"

        Dim komutcomboRisk As New SqlCommand(sorgu, baglanti)
        komutcomboRisk.Parameters.AddWithValue("@Fis_No", If(fisno, ""))
        komutcomboRisk.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dacomboRisk As New SqlDataAdapter(komutcomboRisk)
        dacomboRisk.Fill(TBLCariHareketDataSet, "TBLCariHAR2")
        TBLCariHareketBindingSource.DataSource = TBLCariHareketDataSet.Tables("TBLCariHAR2")
        ' The label reads from TBLCariHareket1; the dataset filled above feeds only the local
        ' binding source.
        dacomboRisk.Fill(TBLCariHareket1)
        ' With no lines, SUM returns NULL, ToString gives an empty string and FormatNumber throws,
        ' so the Catch shows 0 to two decimals; a sum of 1234.5 is shown as 1,234.50 under a
        ' culture with those separators.
        Try
            MetroLabel4.Text = "Tutar: " & FormatNumber(TBLCariHareket1.Rows(0)("Tutar").ToString(), 2)
        Catch ex As Exception
            MetroLabel4.Text = "Tutar: " & FormatNumber(0, 2)

        End Try
    End Sub


End Class
