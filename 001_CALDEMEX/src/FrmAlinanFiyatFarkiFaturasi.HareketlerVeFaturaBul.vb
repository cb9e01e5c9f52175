' Posts a price-difference invoice to the customer ledger, reloads a saved invoice and its lines
' into the form, and warns when an invoice number is already used for the same customer. Every
' query runs on the shared connection baglanti and is scoped to the company code in
' FrmGiris.txtsubekodu. Pressing Enter in TxtFaturaNo calls Fatura_Bul_Goster, which looks up the
' header by TxtIslemNo, fills the grid from the line table and then runs Satirtoplamlarial.
' Leaving TxtFaturaNo runs faturanokontrol, which records its verdict in uyarildimi.
' FATURAYI_CARIYE_ISLE writes one ledger row built from the values already on the form.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub FATURAYI_CARIYE_ISLE()
        Dim tipi As String
        ' strdeger_al puts the customer's Cari_Tipi into tipi. Single quotes are doubled so a code
        ' containing an apostrophe stays inside the SQL literal. The value is shown in TextBox32,
        ' and the branch below reads it from there.
        Call strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", tipi)
        TextBox32.Text = tipi
        ' Parameters are matched by name, so the order of the Add calls below does not need to
        ' follow the column list.
        Dim sql As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim komut As New SqlCommand(sql, baglanti)
        komut.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        komut.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        ' Tip and Aciklama are the same fixed values on every ledger row this method writes.
        komut.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "13"
        komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        komut.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
        komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "A.F.FARKI FATURASI"
        ' The due date is the invoice date itself.
        komut.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        komut.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        ' Every account type gets the same split: the net amount as credit, zero debit and zero
        ' balance.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            komut.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
            ' TxtNetTutar.Text is a string and is only converted to Money when the command
            ' executes, so non-numeric text makes ExecuteNonQuery throw and no row is inserted.
            komut.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        Else
            komut.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        End If
        ' In VB, comparing a String to Nothing is also true for "", so an empty salesperson box
        ' writes empty code and name.
        If CboxPlasiyer.Text = Nothing Then
            komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        komut.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F is written as 0, matching the F='0' filter the lookups below apply to the invoice
        ' tables.
        komut.Parameters.Add("@F", SqlDbType.VarChar, 10).Value = 0
        komut.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        komut.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The record time is the local clock at insert, independent of the invoice date.
        komut.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        komut.CommandType = CommandType.Text
        ' The connection must already be open. One row is inserted per call, so calling this twice
        ' for the same invoice posts it twice.
        komut.ExecuteNonQuery()
    End Sub
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TxtFaturaNo.GotFocus
        TxtFaturaNo.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers a reload; other keys type normally.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtFaturaNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Fatura_Bul_Goster()
        End If
    End Sub
    ''' <summary>
    ''' The grid and customer fields are cleared first, so if no header is found they stay empty and
    ''' Label30 shows "0". The header lookup uses TxtIslemNo, not the invoice number box.
    ''' </summary>
    Sub Fatura_Bul_Goster()
        DataGridkalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now

        Dim sql As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim kmt As SqlClient.SqlCommand
        Dim oku As SqlClient.SqlDataReader
        kmt = New SqlCommand(sql, baglanti)
        kmt.Connection = baglanti
        kmt.CommandText = sql
        kmt.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        kmt.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' oku stays open until the end of the method, so the line query runs while it is still
        ' open on the same connection. That requires the connection to allow multiple active
        ' result sets.
        oku = kmt.ExecuteReader
        If oku.Read = True Then

            faturaprimary = oku.Item("Primary_Key").ToString
            TxtFaturaNo.Text = oku.Item("Fatura_No").ToString
            TextBox2.Text = oku.Item("Zaman").ToString

            TextBox8.Text = oku.Item("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = oku.Item("Otv_Muafiyet_Kodu").ToString
            ComboBox6.Text = oku.Item("Fatura_Tipi").ToString
            CboxPlasiyer.Text = oku.Item("Plasiyer_adi").ToString
            txtcarikod.Text = oku.Item("Cari_Kodu").ToString
            txtcariadi.Text = oku.Item("Cari_Adi").ToString
            ' Runs after the customer code and name are filled, so it works with the loaded
            ' customer.
            Call Cari_Kontrol_Yap()

            DtFaturaTarihi.Value = oku.Item("Tarih")
            txtIrsaliyeno.Text = oku.Item("Irsaliye_No").ToString
            TextBox30.Text = oku.Item("Irsaliye_Turu").ToString
            DtIrsaliyeTarihi.Value = oku.Item("Irsaliye_Tarihi")
            TextBox31.Text = oku.Item("Aciklama").ToString


            ' Lines come back in ascending Primary_Key order.
            Dim sql3 As String = "SELECT * FROM TBL_ADFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim kmt3 As SqlClient.SqlCommand
            Dim oku3 As SqlClient.SqlDataReader
            kmt3 = New SqlCommand(sql3, baglanti)
            kmt3.Connection = baglanti
            kmt3.CommandText = sql3
            kmt3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            kmt3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            oku3 = kmt3.ExecuteReader
            Dim i As Integer = 0
            While oku3.Read = True

                ' The grid was cleared and i starts at 0, so each insert at index i appends, and
                ' the grid keeps the query's key order.
                DataGridkalemler.Rows.Insert(i, 1)
                DataGridkalemler.Item("Primary", i).Value = oku3.Item("Primary_Key").ToString
                DataGridkalemler.Item("Tur", i).Value = oku3.Item("Tur").ToString
                DataGridkalemler.Item("Barkod_Kodu", i).Value = oku3.Item("Barkod_Kodu").ToString
                DataGridkalemler.Item("Stok_Kodu", i).Value = oku3.Item("Stok_Kodu").ToString
                DataGridkalemler.Item("Stok_Adi", i).Value = oku3.Item("Stok_Adi").ToString
                DataGridkalemler.Item("Miktar", i).Value = oku3.Item("Miktar").ToString
                DataGridkalemler.Item("Birim", i).Value = oku3.Item("Birim").ToString
                ' A NULL column gives "" from ToString, and CDbl("") throws. Parsing follows the
                ' current culture.
                DataGridkalemler.Item("Birim_Fiyat", i).Value = CDbl(oku3.Item("Birim_Fiyat").ToString)
                DataGridkalemler.Item("Dovizli_Birim_Fiyat", i).Value = CDbl(oku3.Item("Dovizli_Birim_Fiyat").ToString)

                DataGridkalemler.Item("Doviz_Turu", i).Value = oku3.Item("Doviz_Turu").ToString
                ' DBNull.ToString is "", and "" = Nothing is true in VB, so both tests catch a
                ' missing discount and store 0.
                If oku3.Item("Indirim").ToString = "" Or oku3.Item("Indirim").ToString = Nothing Then
                    DataGridkalemler.Item("Indirim", i).Value = 0
                Else
                    DataGridkalemler.Item("Indirim", i).Value = oku3.Item("Indirim").ToString
                End If

                DataGridkalemler.Item("Kdv", i).Value = CInt(oku3.Item("Kdv").ToString)
                DataGridkalemler.Item("Vergi_Kodu", i).Value = oku3.Item("Vergi_Kodu").ToString
                ' Any line with tax code "9015" switches ComboBox6 to "TEVKIFAT", overriding the
                ' Fatura_Tipi loaded from the header. Later lines never switch it back.
                If oku3.Item("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                If oku3.Item("Vergi_Orani").ToString = "" Or oku3.Item("Vergi_Orani").ToString = Nothing Then
                    DataGridkalemler.Item("Vergi_Orani", i).Value = 0
                Else
                    DataGridkalemler.Item("Vergi_Orani", i).Value = oku3.Item("Vergi_Orani").ToString
                End If

                DataGridkalemler.Item("ReasonCode", i).Value = oku3.Item("ReasonCode").ToString
                ' Unlike the neighbouring numeric cells, Tutar is stored as a formatted string
                ' with two decimals; for example, 1234.5 becomes "1,234.50" under an en-US
                ' culture.
                DataGridkalemler.Item("Tutar", i).Value = FormatNumber(oku3.Item("Tutar").ToString, 2)
                DataGridkalemler.Item("Doviz_Tutari", i).Value = CDbl(oku3.Item("Doviz_Tutari").ToString)

                DataGridkalemler.Item("Kdv_Tutari", i).Value = CDbl(oku3.Item("Kdv_Tutari").ToString)
                DataGridkalemler.Item("Vergi_Tutari", i).Value = CDbl(oku3.Item("Vergi_Tutari").ToString)
                DataGridkalemler.Item("Ozel_Hareket_No", i).Value = oku3.Item("Ozel_Hareket_No").ToString
                DataGridkalemler.Item("Teslimat_No", i).Value = oku3.Item("Teslimat_No").ToString
                DataGridkalemler.Item("Cikis_Izleme_No", i).Value = oku3.Item("Cikis_Izleme_No").ToString
                DataGridkalemler.Item("Siparis_Fis_No", i).Value = oku3.Item("Siparis_Fis_No").ToString
                DataGridkalemler.Item("Siparis_Tarihi", i).Value = oku3.Item("Siparis_Tarihi")
                DataGridkalemler.Item("Odeme_Sekli", i).Value = oku3.Item("Odeme_Sekli").ToString
                DataGridkalemler.Item("Depo_Kodu", i).Value = oku3.Item("Depo_Kodu").ToString
                DataGridkalemler.Item("Depo_Adi", i).Value = oku3.Item("Depo_Adi").ToString
                DataGridkalemler.Item("Puan", i).Value = CDbl(oku3.Item("Puan_Miktar").ToString)
                DataGridkalemler.Item("Puan_Degeri", i).Value = CDbl(oku3.Item("Puan_Deger").ToString)

                ' For "Dahil" lines, the gross price is the unit price times (100 + Kdv) / 100.
                ' For example, 100 with Kdv 18 gives 100 × 118 / 100 = 118. Other lines copy the
                ' unit price as text.
                If oku3.Item("Kdv_D_H").ToString = "Dahil" Then
                    DataGridkalemler.Item("Birim_Fiyat2", i).Value = (CDbl(oku3.Item("Birim_Fiyat").ToString) * ((100 + CDbl(oku3.Item("Kdv").ToString)) / 100))
                Else
                    DataGridkalemler.Item("Birim_Fiyat2", i).Value = oku3.Item("Birim_Fiyat").ToString
                End If
                DataGridkalemler.Item("Kdv_D_H", i).Value = oku3.Item("Kdv_D_H").ToString

                i += 1
            End While
            oku3.Close()
            ' Called once, after every line is in the grid and the line reader is closed.
            Call Satirtoplamlarial()
        Else
            Label30.Text = "0"
        End If
        oku.Close()
    End Sub
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TxtFaturaNo.LostFocus
        Call faturanokontrol()
    End Sub
    ''' <summary>
    ''' The check runs only when the invoice number, customer code and customer name are all
    ''' non-empty; otherwise uyarildimi keeps its previous value. "-1" is passed as the default
    ''' result for strdeger_al.
    ''' </summary>
    Sub faturanokontrol()
        Dim onaydeger As String
        If Len(TxtFaturaNo.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
                ' SQL trims the stored number, and the box text is right-trimmed below, so input
                ' with trailing spaces still counts as a duplicate.
                Call strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)='" & Replace(TxtFaturaNo.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", onaydeger)
                ' For example, typing "A100 " when "A100" is saved for this customer gives RTrim
                ' "A100", which equals the result, so a warning is shown and uyarildimi becomes
                ' True.
                If RTrim(TxtFaturaNo.Text) = onaydeger Then
                    MsgBox(TxtFaturaNo.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                    ' The red background stays until a later check passes and resets it to white.
                    TxtFaturaNo.BackColor = Color.Red
                    TxtFaturaNo.ForeColor = Color.Black
                    uyarildimi = True
                Else
                    uyarildimi = False
                    TxtFaturaNo.BackColor = Color.White
                    TxtFaturaNo.ForeColor = Color.Black
                End If
        End If
    End Sub
    ''' <summary>
    ''' The focus handlers pair each input with its label: on focus the input turns light yellow and
    ''' the label blue, and on losing focus both return to white and black.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Only the lost-focus reset is handled for the customer code and name boxes.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub
    Private Sub TextBox7_LostFocus(sender As Object, e As EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
End Class
