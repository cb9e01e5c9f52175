' Posts a sales invoice to the customer ledger and runs the invoice form's entry fields.
' FATURAYI_CARIYE_ISLE and IrsaliyeleriKaydet both send commands over the shared connection
' baglanti inside a transaction. The first opens its own transaction, and the second uses the one
' its caller passes. When the invoice number field loses focus, faturanokontrol checks whether an
' open invoice with the same number, customer and company already exists, and records the answer
' in uyarildimi. Hareketleri_Goster fills a grid with stock movements for the current line item.
' Most other handlers tint a field and its label while the field has focus and restore the colors
' when it loses focus.
Imports System.Data.SqlClient

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts the invoice in two stages. First it closes ledger rows (F from 0 to 1) for the linked
    ''' service slips, delivery notes and orders, each gated by its own company flag. Then it
    ''' inserts one open ledger row for the invoice. One transaction wraps these commands, so an
    ''' exception part way rolls back the earlier updates.
    ''' </summary>
    Public Sub FATURAYI_CARIYE_ISLE()

        ' Holds the account type read later inside the same transaction. It is copied to
        ' TextBox32, and TextBox32 then picks the posting branch.
        Dim CariTuru As String
        ' BeginTransaction needs baglanti to be open already. Every command below passes
        ' CariIslem, because SqlClient refuses to run a command on a connection with a pending
        ' transaction unless the command is enlisted in it.
        Dim CariIslem As SqlTransaction = baglanti.BeginTransaction()
        Try

        If TxtServisFisNo.Text <> "" Then

            ' Splitting on ";" gives one piece per slip number, so "101;102" runs the update for
            ' 101 and then for 102. A piece that is empty is replaced by the whole text, so "101;"
            ' runs for "101" and then for "101;".
            Dim Dizi As Object = Split(TxtServisFisNo.Text, ";", , vbTextCompare)
            Dim Ds1 As Integer
            Dim FisNo As String
            For Ds1 = 0 To UBound(Dizi)
                If Dizi(Ds1) = "" Then
                    FisNo = TxtServisFisNo.Text
                Else
                    FisNo = Dizi(Ds1)
                End If
                ' Ch_OtoServ_Degeri for the logged-in company gates the update. When it is 0 or
                ' NULL, or the company row is missing, @izin=1 is false and no row changes.
                ' Because of the F=0 condition, rows already closed are skipped, so a second run
                ' changes nothing for them. KayitTarihi takes the server clock through GETDATE().
                Dim strSQLSS As String = " declare @izin bit " _
                                   & " select @izin=(select Ch_OtoServ_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " _
                              & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Fis_No=@Fis_No AND F=0  AND Sirket_Kodu=@Sirket_Kodu AND Cari_Kod=@Cari_Kod AND @izin=1 "

                Dim SQLCommandSS As New SqlClient.SqlCommand(strSQLSS, baglanti, CariIslem)
                SQLCommandSS.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                SQLCommandSS.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
                SQLCommandSS.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
                SQLCommandSS.Parameters.AddWithValue("@Fis_No", FisNo)
                SQLCommandSS.ExecuteNonQuery()

            Next

        End If

        If DataGridIrsaliyeler.Rows.Count > 0 Then

            ' Runs one close-out per delivery note grid row. With zero rows the block is skipped
            ' entirely.
            For ird1 As Integer = 0 To DataGridIrsaliyeler.Rows.Count - 1
                ' Works the same way as the service slip update, but the gate is the company's
                ' Ch_Irs_Degeri flag.
                Dim strSQLird As String = "  declare @izin bit  select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu)  UPDATE TBLCARIHAR SET F='1'  ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Fis_No=@Fis_No AND F=0  AND Sirket_Kodu=@Sirket_Kodu AND Cari_Kod=@Cari_Kod AND @izin=1"
                Dim SQLCommandird As New SqlClient.SqlCommand(strSQLird, baglanti, CariIslem)
                SQLCommandird.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                SQLCommandird.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
                SQLCommandird.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
                ' Convert.ToString turns an empty or DBNull cell into "", and "" matches no real
                ' slip number.
                SQLCommandird.Parameters.AddWithValue("@Fis_No", Convert.ToString(DataGridIrsaliyeler.Item("Irsaliye_No", ird1).Value))
                SQLCommandird.ExecuteNonQuery()
            Next

        End If


        If TxtSiparisNo.Text <> "" Then


            ' Order numbers are split and handled the same way as service slips, including the
            ' whole-text fallback for an empty piece.
            Dim Diziaraz As Object = Split(TxtSiparisNo.Text, ";", , vbTextCompare)
            Dim Darac As Integer
            Dim FisNoaraz As String
            For Darac = 0 To UBound(Diziaraz)
                If Diziaraz(Darac) = "" Then
                    FisNoaraz = TxtSiparisNo.Text
                Else

                    FisNoaraz = Diziaraz(Darac)
                End If
                ' The gate here is Ch_Sip_Degeri, so each of the three close-out kinds can be
                ' turned on or off separately per company.
                Dim strSQLsip As String = " declare @izin bit " _
                                          & " select @izin=(select Ch_Sip_Degeri from TBLSRKT where Sirket_Kodu=@Sirket_Kodu) " _
                                           & " UPDATE TBLCARIHAR SET F='1' " _
                                            & " ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Fis_No=@Fis_No AND F=0 " _
                                            & " AND Sirket_Kodu=@Sirket_Kodu AND Cari_Kod=@Cari_Kod AND @izin=1 "
                Dim SQLCommandSIP As New SqlClient.SqlCommand(strSQLsip, baglanti, CariIslem)
                SQLCommandSIP.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                SQLCommandSIP.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
                SQLCommandSIP.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
                SQLCommandSIP.Parameters.AddWithValue("@Fis_No", FisNoaraz)
                SQLCommandSIP.ExecuteNonQuery()
            Next

        End If
        ' Looks up the type by customer code only, with no company filter. It runs in CariIslem
        ' because the connection has a pending transaction.
        Dim SQLCommandCT As New SqlClient.SqlCommand("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_kod ", baglanti, CariIslem)
        SQLCommandCT.Parameters.AddWithValue("@Cari_kod", txtcarikod.Text)
        Dim CariTuruSonuc As Object = SQLCommandCT.ExecuteScalar()
        ' ExecuteScalar returns Nothing when no customer row matches and DBNull when Cari_Tipi is
        ' NULL. Both cases become "", which falls to the Else branch below.
        If CariTuruSonuc Is Nothing OrElse IsDBNull(CariTuruSonuc) Then
            CariTuru = ""
        Else
            CariTuru = Convert.ToString(CariTuruSonuc)
        End If
        ' Writing the type into TextBox32 shows it on the form, and it also feeds the branch test
        ' that sets the amounts.
        TextBox32.Text = CariTuru
        ' Inserts the invoice's own ledger row. It goes after the updates and before Commit, so
        ' the insert and the close-outs succeed or fail together.
        Dim strSQLCH As String = "INSERT INTO [TBLCARIHAR]" _
                                   & " ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama]" _
                                   & ",[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye]" _
                                   & ",[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi])" _
                                    & " VALUES" _
                                        & " (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama," _
                                         & "@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye," _
                                         & "@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim SQLCommandCH As New SqlClient.SqlCommand(strSQLCH, baglanti, CariIslem)
        ' Every parameter is added to the same command. Each of @Borc_Bakiye, @Alacak_Bakiye and
        ' @Bakiye is added exactly once, because the two CBoxKasa tests in each branch exclude
        ' each other.
        SQLCommandCH.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        SQLCommandCH.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        ' Tarih and Vade_Tarihi both come from DtFaturaTarihi, so the row's due date equals its
        ' invoice date.
        SQLCommandCH.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        ' A fixed type code and a fixed description are written on every invoice row this method
        ' posts.
        SQLCommandCH.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "02"
        SQLCommandCH.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        ' Fis_No is the invoice number itself, so a later close-out that targets this number would
        ' find this row while its F is still 0.
        SQLCommandCH.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        SQLCommandCH.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "SATIS FATURASI"
        SQLCommandCH.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        SQLCommandCH.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        ' With no cash register chosen, the net amount goes to debit only and stays open on the
        ' account. With a register chosen, the same amount goes to both debit and credit: a net of
        ' 150.00 posts Borc 150.00 and Alacak 150.00, netting to zero. Bakiye is always 0 here.
        ' TxtNetTutar.Text must convert to a number, or the insert throws.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            If CBoxKasa.Text = "" Then
                SQLCommandCH.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                SQLCommandCH.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                SQLCommandCH.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        Else
            ' Satıcı, Diger and any other type, including an empty one, post as Alıcı and Kefil do.
            If CBoxKasa.Text = "" Then
                SQLCommandCH.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                SQLCommandCH.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
            If CBoxKasa.Text <> "" Then
                SQLCommandCH.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                SQLCommandCH.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If
        End If
        ' In VB, comparing a String to Nothing with = treats an empty string as equal. An empty
        ' salesperson box therefore writes "" for both the code and the name.
        If CboxPlasiyer.Text = Nothing Then
            SQLCommandCH.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            SQLCommandCH.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' The code comes from the combo's SelectedValue and the name from its displayed Text.
            SQLCommandCH.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            SQLCommandCH.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        ' TIG_Kodu is copied unchanged from TextBox4.
        SQLCommandCH.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        SQLCommandCH.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F=0 leaves the new row open, which is the state the close-out updates above search for.
        SQLCommandCH.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        ' Gun and Adat always start at zero on an invoice row.
        SQLCommandCH.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        SQLCommandCH.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        SQLCommandCH.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' Now is the client machine's clock, while the updates used the server's GETDATE(). The
        ' timestamps written in one posting can therefore differ.
        SQLCommandCH.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        SQLCommandCH.CommandType = CommandType.Text
        SQLCommandCH.ExecuteNonQuery()
        ' Commit runs only after every command above has succeeded. An exception in any of them
        ' jumps straight to the Catch.
        CariIslem.Commit()
        Catch
            ' Rollback undoes any close-outs already applied. Throw then rethrows the original
            ' exception unchanged, so the caller still sees the failure.
            CariIslem.Rollback()
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Tints the invoice number field and its label while the field has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfaturano.KeyDown
        ' Only the Return key triggers Fatura_Bul_Goster. Other keys pass through to the text box.
        If e.KeyCode = Keys.Return Then
            Fatura_Bul_Goster()
        End If
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfaturano.LostFocus

        ' Leaving the number field runs the duplicate check. Its back color is reset only inside
        ' faturanokontrol, and only when that method's check runs.
        faturanokontrol()
    End Sub

    ''' <summary>
    ''' Sets uyarildimi and the field's colors from the duplicate check. When any of the three
    ''' fields is empty, both are left as they were.
    ''' </summary>
    Sub faturanokontrol()

        Dim fatno As String

        ' Runs only when number, customer code and name are all filled.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then

            ' Only open invoices (F='0') of the same customer and company count. RTRIM strips char
            ' padding so the value read back can equal the right-trimmed typed text.
            Dim SQLCommandFN As New SqlClient.SqlCommand("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)=@Fatura_No AND Cari_Kodu=@Cari_Kodu AND F='0' AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            SQLCommandFN.Parameters.AddWithValue("@Fatura_No", txtfaturano.Text)
            SQLCommandFN.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
            SQLCommandFN.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' Runs on baglanti without a transaction. ExecuteScalar returns the first column of
            ' the first row, or Nothing when no row matches.
            Dim fatnoSonuc As Object = SQLCommandFN.ExecuteScalar()
            If fatnoSonuc Is Nothing OrElse IsDBNull(fatnoSonuc) Then
                ' "-1" marks "no match", so the comparison below fails for an ordinary invoice
                ' number.
                fatno = "-1"
            Else
                fatno = Convert.ToString(fatnoSonuc)
            End If
            ' Example: a typed "A100 " trims to "A100". If an open invoice A100 exists for the
            ' same customer and company, the field turns red and uyarildimi becomes True.
            ' Otherwise it turns white and uyarildimi becomes False.
            If RTrim(txtfaturano.Text) = fatno Then
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same focus tinting as the other fields, applied to the invoice date picker and Label2.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Tints TxtDuzSaati and Label4 while the field has focus.
    ''' </summary>
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDuzSaati.GotFocus
        TxtDuzSaati.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDuzSaati.LostFocus
        TxtDuzSaati.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Only restores colors here. These customer fields have no GotFocus handler in this file.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub

    Private Sub SfBtnKaydet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SfBtnKaydet.Click
        ' The form closes only when Kaydet returns True. On False it stays open with its entered
        ' data intact.
        Dim Kontrol As Boolean = False
        Kontrol = Kaydet()

        If Kontrol Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes one TBL_FATIRSHAR row per delivery note row, linking it to this invoice's IslemNo and
    ''' number. The inserts run in the caller's transaction.
    ''' </summary>
    Sub IrsaliyeleriKaydet(tran As SqlClient.SqlTransaction)

        ' Inserts one row per grid row. An empty grid inserts nothing.
        For a As Integer = 0 To DataGridIrsaliyeler.Rows.Count - 1

            Dim strSQLKL As String = "INSERT INTO [TBL_FATIRSHAR]" _
        & "            ([Fat_IslemNo]" _
        & "            ,[Fatura_No]" _
        & "            ,[Irs_IslemNo]" _
        & "            ,[Irsaliye_No]" _
        & "            ,[Irsaliye_Tarihi]" _
        & "            ,[F]" _
        & "            ,[Sirket_Kodu])" _
        & "      VALUES" _
        & "            (@Fat_IslemNo" _
        & "            ,@Fatura_No" _
        & "            ,@Irs_IslemNo" _
        & "            ,@Irsaliye_No" _
        & "            ,@Irsaliye_Tarihi" _
        & "            ,@F" _
        & "            ,@Sirket_Kodu) "
            ' The command is built without a transaction. The transaction is assigned before
            ' execution, because the caller's transaction is pending on baglanti.
            Dim SQLCommandirskayit As New SqlClient.SqlCommand(strSQLKL, baglanti)


            ' The text is passed to an Int parameter, so it must parse as an integer. If it does
            ' not, ExecuteNonQuery throws and no later grid rows are inserted.
            SQLCommandirskayit.Parameters.Add("@Fat_IslemNo", SqlDbType.Int).Value = TxtIslemNo.Text
            SQLCommandirskayit.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            ' The grid must have columns named Irs_IslemNo, Irsaliye_No and Irsaliye_Tarihi. Cell
            ' values are passed as stored and converted to the declared SQL types.
            SQLCommandirskayit.Parameters.Add("@Irs_IslemNo", SqlDbType.Int).Value = DataGridIrsaliyeler.Item("Irs_IslemNo", a).Value
            SQLCommandirskayit.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = DataGridIrsaliyeler.Item("Irsaliye_No", a).Value
            SQLCommandirskayit.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DataGridIrsaliyeler.Item("Irsaliye_Tarihi", a).Value
            ' Each link row starts with F=0.
            SQLCommandirskayit.Parameters.Add("@F", SqlDbType.Int).Value = 0
            SQLCommandirskayit.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

            SQLCommandirskayit.CommandType = CommandType.Text
            SQLCommandirskayit.Transaction = tran
            SQLCommandirskayit.ExecuteNonQuery()

        Next

    End Sub

    ''' <summary>
    ''' MdiParent is set before Show, so the customer list opens inside the same MDI parent as this
    ''' form. TextBox6 gets the caller label before Temizle and Show run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Does exactly what Button1_Click does, so both buttons open the same customer list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Tints TextBox27 and Label25 while the field has focus.
    ''' </summary>
    Private Sub TextBox27_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Color.LightYellow
        Label25.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Color.White
        Label25.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Tints TextBox28 and Label26 while the field has focus.
    ''' </summary>
    Private Sub TextBox28_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Color.LightYellow
        Label26.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Color.White
        Label26.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Sets the group box's ForeColor. Child controls that do not set their own ForeColor take this
    ''' color too.
    ''' </summary>
    Private Sub TextBox31_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Runs only when the "Hareketler" tab is selected and RowCount - 1 &gt; 0, so the line item
    ''' grid needs at least two rows. One row gives 0 and the method does nothing.
    ''' </summary>
    Public Sub Hareketleri_Goster()

        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            Dim myBindingSource1 As New BindingSource

            ' RadioButton1 lists the stock code's open movements for all customers. RadioButton2
            ' below limits them to this invoice's customer. Both are sorted newest first.
            If RadioButton1.Checked Then
                Dim myDataSetSTHAR As New DataSet()
                Dim myCommand1 As New SqlCommand("SELECT [Islem],[Tarih],[Fis_No],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC", baglanti)
                ' The stock code comes from the row of the line item grid's current cell, so a
                ' current cell must exist. An empty cell becomes "".
                myCommand1.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                myCommand1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim myDataAdapter1 As New SqlDataAdapter(myCommand1)
                ' Each call fills a new DataSet and binds it, replacing the grid's previous
                ' results.
                myDataAdapter1.Fill(myDataSetSTHAR, "TBLSTOKhar")
                myBindingSource1.DataSource = myDataSetSTHAR.Tables("TBLSTOKhar")
                DataGridView12.DataSource = myBindingSource1
            End If
            If RadioButton2.Checked Then
                Dim myDataSetSTHAR As New DataSet()
                Dim myCommand1 As New SqlCommand("SELECT [Islem],[Tarih],[Fis_No],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC", baglanti)
                myCommand1.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                myCommand1.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                myCommand1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim myDataAdapter1 As New SqlDataAdapter(myCommand1)
                myDataAdapter1.Fill(myDataSetSTHAR, "TBLSTOKhar")
                myBindingSource1.DataSource = myDataSetSTHAR.Tables("TBLSTOKhar")
                DataGridView12.DataSource = myBindingSource1
            End If

            ' The column formatting below looks up columns by name. Both queries return every one
            ' of these columns.
            DataGridView12.Refresh()
            DataGridView12.Columns("Tarih").Width = 75
            ' Dates show as day.month.year.
            DataGridView12.Columns("Tarih").DefaultCellStyle.Format = "dd.MM.yyyy"

            DataGridView12.Columns("Fis_No").Width = 75
            DataGridView12.Columns("Fiyat").Width = 65
            ' N2 shows prices with two decimals and the current culture's group separators, red
            ' and right-aligned.
            DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
            DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
            DataGridView12.Columns("Fiyat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView12.Columns("Birim").Width = 55
            DataGridView12.Columns("Islem").Width = 100
            ' A width of 5 leaves Cari_Kodu almost invisible while it is still in the grid.
            DataGridView12.Columns("Cari_Kodu").Width = 5
            DataGridView12.Columns("Cari_Adi").Width = 170
            DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
            DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            DataGridView12.Columns("Giris_Miktari").Width = 55
            DataGridView12.Columns("Giris_Miktari").HeaderText = "Giriş Miktarı"
            DataGridView12.Columns("Giris_Miktari").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView12.Columns("Cikis_Miktari").Width = 55
            DataGridView12.Columns("Cikis_Miktari").HeaderText = "Cıkış Miktarı"
            DataGridView12.Columns("Cikis_Miktari").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If

    End Sub


End Class
