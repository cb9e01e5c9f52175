' Posts a service invoice from this form to the database and runs the invoice-number checks. For
' each filled grid line it writes one outgoing stock movement. It also writes one customer-account
' movement and, when inspection numbers are given, closes the matching earlier account rows. Every
' command runs through the form-wide connection baglanti, which ExecuteNonQuery needs to be open.
' The company code and user name from FrmGiris are stamped on every written row, and the flag
' uyarildimi records the outcome of the duplicate-number check.
Imports System.Data.SqlClient
Imports Tulpep.NotificationWindow

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

#Region "STOK HAREKETLERİNE İŞLE"
    ''' <summary>
    ''' Reads every value from the grid and header controls at call time, so the form must be fully
    ''' filled in before this runs.
    ''' </summary>
    Sub STOK_HAREKETLERINE_ISLE()
        Dim BIRIMFIYATI As Double
        Dim Sira As Integer
        Dim ALISFIYATI As Double

        ' Cells that are empty or Nothing compare equal to "" under VB's late-bound string
        ' comparison, so such rows are skipped. This includes the grid's blank new-entry row.
        ' Because And does not short-circuit, both cells are read on every row.
        For Sira = 0 To DataGridKalemler.RowCount - 1
            If DataGridKalemler.Item("Stok_Kodu", Sira).Value <> "" And DataGridKalemler.Item("Stok_Adi", Sira).Value <> "" Then
                ' The stored price is the line's net amount per unit; for example, NetTutar 150
                ' with Miktar 3 gives 50.
                BIRIMFIYATI = DataGridKalemler.Item("NetTutar", Sira).Value / DataGridKalemler.Item("Miktar", Sira).Value
                ALISFIYATI = 0
                Dim SQLStr As String = "INSERT INTO [TBLSTHARK]        ([Stok_Kodu]         ,[Stok_Adi]  ,[Tarih]  ,[IslemNo]  ,[Fis_No]   ,[Islem]    ,[Cari_Kodu]     ,[Cari_Adi]      ,[Fiyat]       ,[Birim]        ,[Giris_Miktari]         ,[Cikis_Miktari]          ,[Bakiye]           ,[Aciklama]   ,[Sirket_Kodu]    ,[Depo_Kodu]     ,[Depo_Adi]      ,[F]       ,[Alis_Fiyat]      ,[Kullanici]       ,[KayitTarihi]) " & _
             " VALUES  (@Stok_Kodu  ,@Stok_Adi   ,@Tarih    ,@IslemNo    ,@Fis_No     ,@Islem      ,@Cari_Kodu       ,@Cari_Adi        ,@Fiyat         ,@Birim          ,@Giris_Miktari  ,@Cikis_Miktari   ,@Bakiye    ,@Aciklama       ,@Sirket_Kodu        ,@Depo_Kodu         ,@Depo_Adi          ,@F         ,@Alis_Fiyat         ,@Kullanici         ,@KayitTarihi ) "
                Dim cmd As New SqlClient.SqlCommand(SQLStr, baglanti)
                cmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", Sira).Value
                cmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", Sira).Value
                cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
                cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                cmd.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
                cmd.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "09 - Verilen Hizmet Faturası"
                cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                cmd.Parameters.Add("@Fiyat", SqlDbType.Money).Value = BIRIMFIYATI
                cmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Birim", Sira).Value
                ' The quantity is recorded only as an outgoing amount, with the incoming amount
                ' and balance left at 0, so every line posts as a stock exit.
                cmd.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                cmd.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = DataGridKalemler.Item("Miktar", Sira).Value
                cmd.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtfaturano.Text & " Nolu Verilen Hizmet Faturası"
                cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cmd.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", Sira).Value
                ' A missing warehouse name is written as an empty string rather than NULL. An
                ' empty-string cell also matches Nothing here.
                If DataGridKalemler.Item("Depo_Adi", Sira).Value = Nothing Then
                    cmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                Else
                    cmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", Sira).Value
                End If
                cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                cmd.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = ALISFIYATI
                cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                ' KayitTarihi is the machine's clock at insert time, while Tarih keeps the invoice
                ' date chosen on the form.
                cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                cmd.CommandType = CommandType.Text
                ' Each line is its own command with no transaction here, so rows already inserted
                ' stay if a later row throws.
                cmd.ExecuteNonQuery()
            End If
        Next Sira
    End Sub
#End Region

#Region "CARİ HAREKETLERE İŞLE"
    ''' <summary>
    ''' Runs in two stages: first it flags inspection-linked account rows, then it inserts this
    ''' invoice's debit row for the customer.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()
        Dim Cari_tipi As String

        If TxtMuayeneNo.Text <> "" Then
            Dim MuayeneNo As Object
            Dim MuayeneNoKayit As String
            Dim i As Integer
            ' Splitting "M1;M2" yields "M1" and "M2", and each piece gets its own UPDATE.
            MuayeneNo = Split(TxtMuayeneNo.Text, ";", , CompareMethod.Text)
            For i = 0 To UBound(MuayeneNo)
                ' An empty piece, such as the trailing one in "M1;", is replaced by the whole
                ' text, so that UPDATE looks for Fis_No "M1;".
                If MuayeneNo(i) = "" Then
                    MuayeneNoKayit = TxtMuayeneNo.Text
                Else
                    MuayeneNoKayit = CStr(MuayeneNo(i))
                End If

                ' The update only takes effect when the company's Ch_Muay_Degeri is 1. If no
                ' company row is found, @izin stays NULL and no rows change. Only rows still at
                ' F=0 are switched to 1 and restamped with the user and server time.
                Dim SQLStr As String = "" _
                 & " declare @izin bit " _
                 & " select @izin=(select Ch_Muay_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " _
                 & " UPDATE TBLCARIHAR SET F='1' ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Fis_No=@Fis_No AND F=0  AND Sirket_Kodu=@Sirket_Kodu AND @izin=1 "
                Dim cmd1 As New SqlClient.SqlCommand(SQLStr, baglanti)
                cmd1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cmd1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                cmd1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = MuayeneNoKayit
                cmd1.ExecuteNonQuery()

            Next i
        End If

        ' Quotes are doubled before the values are concatenated into the query. Whatever Cari_tipi
        ' holds afterwards is copied into TextBox32, and the balance choice below reads it from
        ' there.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", Cari_tipi)
        TextBox32.Text = Cari_tipi
        ' The due date is set to the invoice date, and Gun and Adat are always 0.
        Dim CariStr As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim cmd As New SqlClient.SqlCommand(CariStr, baglanti)
        cmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
        cmd.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "09"
        cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        cmd.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "VERILEN HIZMET FATURASI"
        cmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        cmd.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
        ' Both customer-type branches add identical parameters, so the result depends only on
        ' whether CBoxKasa has text. Exactly one of its two inner blocks runs, so each parameter
        ' is added once.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            If CBoxKasa.Text = "" Then
                cmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                ' With a cash box chosen, the same amount goes to both debit and credit. For
                ' example, a net of 1000 posts Borc 1000 and Alacak 1000, which nets to zero for
                ' the customer. The amount is passed as the raw text of txtnettutar.
                cmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        Else
            ' Satıcı, Diger and any other customer type, including an empty one, get the same
            ' balance parameters.
            If CBoxKasa.Text = "" Then
                cmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                cmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                cmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = txtnettutar.Text
                cmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        End If
        ' An empty salesperson text also equals Nothing here. In that case both code and name are
        ' stored as empty strings; otherwise the code comes from SelectedValue and the name from
        ' the displayed text.
        If CboxPlasiyer.Text = Nothing Then
            cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        ' TIG_Kodu is taken from TextBox4, the same box the description focus handlers below
        ' colour.
        cmd.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        cmd.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        cmd.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()

    End Sub
#End Region

#Region "FATURANO VAR MI KONTROL"

    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Enter triggers a lookup of the typed invoice number instead of the duplicate check, which
    ''' runs on LostFocus.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfaturano.LostFocus
        faturanokontrol()
    End Sub
    ''' <summary>
    ''' Warns when the typed invoice number already exists for the selected customer in this
    ''' company.
    ''' </summary>
    Sub faturanokontrol()
        Dim s6 As String
        ' The check runs only when invoice number, customer code and customer name are all filled.
        ' Otherwise uyarildimi and the box colour keep their previous values.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' "-1" is the value asked for when no row is found. Both sides are right-trimmed, so
            ' "A12 " matches a stored "A12", but leading spaces are not removed. Only rows with
            ' F='0' count as existing invoices.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", s6)
            If RTrim(txtfaturano.Text) = s6 Then
                MsgBox(txtfaturano.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtfaturano.BackColor = System.Drawing.Color.Red
                txtfaturano.ForeColor = System.Drawing.Color.Black
                ' uyarildimi is set to True here and to False in the other branch, so it always
                ' reflects the result of the most recent complete check.
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = System.Drawing.Color.White
                txtfaturano.ForeColor = System.Drawing.Color.Black
            End If
        End If
    End Sub
#End Region

#Region "FATURA TARIHI İŞLEYEL"

    ''' <summary>
    ''' The focus handlers follow one pattern: the control turns light yellow and its label blue on
    ''' focus, and both revert to white and black on leaving.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtfaturatarihi.GotFocus
        Dtfaturatarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub
    Private Sub DateTimePicker1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtfaturatarihi.LostFocus
        Dtfaturatarihi.BackColor = System.Drawing.Color.White
        Label2.ForeColor = Color.Black
    End Sub
#End Region

#Region "FATURA TIP İŞLEYELİM"
    Private Sub TextBox2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = System.Drawing.Color.White
        Label4.ForeColor = Color.Black
    End Sub
#End Region

#Region "CARI KODU KONTROL"
    ''' <summary>
    ''' Only the leave half of the highlight pattern is handled for the customer code and name
    ''' boxes.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = System.Drawing.Color.White
        Label8.ForeColor = Color.Black
    End Sub
#End Region
    Private Sub TextBox7_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = System.Drawing.Color.White
        Label7.ForeColor = Color.Black
    End Sub

#Region "ACIKLAMA İŞLEYELİM"
    Private Sub TextBox4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = System.Drawing.Color.White
        Label6.ForeColor = Color.Black
    End Sub
#End Region

End Class
