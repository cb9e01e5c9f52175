' Inserts an invoice's movement row into TBLCARIHAR, checks that an invoice number is not already
' recorded for the selected account, and colours the header fields as focus moves.
' FATURAYI_CARIYE_ISLE first reads the account's type into TextBox32, then builds one
' parameterised insert from the form's controls and runs it on the form's connection baglanti.
' faturanokontrol runs when the invoice-number box loses focus and sets the form-level flag
' uyarildimi to record whether a duplicate was found. The remaining handlers paint a field light
' yellow with a blue label on entry and restore white with a black label on exit.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one row per call and does no duplicate check of its own, so calling it twice posts
    ''' the amount twice. The type is fixed at "14", and the due date equals the invoice date.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()


        Dim Deger As String
        ' The account type is looked up by account code and company code, with single quotes
        ' doubled in both values.
        strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", Deger)
        ' The lookup overwrites whatever TextBox32 held, so the branch below always tests the
        ' freshly read type.
        TextBox32.Text = Deger

        Dim sql As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim komut As New SqlClient.SqlCommand(sql, baglanti)

        komut.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        komut.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        komut.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "14"
        komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        komut.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "V.F.FARKI FATURASI"
        komut.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        komut.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text

        ' Both branches put the full net amount in the debit column and zero in the others; any
        ' type other than Alıcı and Kefil, including an empty one, takes the second.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            ' The net amount is passed as the text of TxtNetTutar and converted to Money only when
            ' the command executes, so that box must hold a number.
            komut.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        Else
            komut.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        End If

        ' In VB, comparing a String with Nothing is also true for an empty string, so a blank
        ' CboxPlasiyer writes empty strings for both columns.
        If CboxPlasiyer.Text = Nothing Then
            komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' The code comes from the combo's SelectedValue and the name from its displayed text.
            komut.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            komut.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If


        komut.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F, Gun and Adat are always written as zero; F is a VarChar column, so the 0 goes in as
        ' text.
        komut.Parameters.Add("@F", SqlDbType.VarChar, 10).Value = 0
        komut.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        komut.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' KayitTarihi takes the local clock at insert time, separate from the invoice date stored
        ' in Tarih.
        komut.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

        komut.CommandType = CommandType.Text
        ' ExecuteNonQuery needs baglanti already open. No Try block surrounds the call, so a
        ' failure propagates to the caller.
        komut.ExecuteNonQuery()

    End Sub
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Enter in the invoice-number box calls Fatura_Bul_Goster; other keys pass through unchanged.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtfaturano.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtfaturano.LostFocus
        faturanokontrol()
    End Sub

    ''' <summary>
    ''' Checks only when the invoice number, account code and account name are all filled. Otherwise
    ''' it returns without touching uyarildimi or the box colours, so the yellow set on focus stays.
    ''' </summary>
    Public Sub faturanokontrol()

        Dim fno As String

        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' The stored and the typed number are right-trimmed before matching. Only invoices
            ' with F='0' for this account and company count.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", fno)
            ' fno falls back to "-1" when no row matches, which leaves an ordinary typed number
            ' unequal. Example: typed "A100 " trims to "A100", a stored "A100" comes back, and the
            ' warning fires.
            If RTrim(txtfaturano.Text) = fno Then
                MsgBox(txtfaturano.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                ' uyarildimi records the outcome: True after a warning, False after a check that
                ' found nothing.
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' The date picker, TextBox2 and TextBox4 follow the same pattern: light yellow with a blue
    ''' label on entry, white with a black label on exit.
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
    ''' Leaving the account code or account name box restores white and a black label.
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
