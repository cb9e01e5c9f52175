' Loads a saved invoice header and its line items from the database into this form for the current
' transaction number and branch code. It also warns when a typed invoice number is already
' recorded for the selected account. Fatura_Bul_Goster reads the header row, then the item rows,
' which it fills into the grid before recomputing totals. faturanokontrol runs when the
' invoice-number box loses focus and sets the shared flag uyarildimi. The remaining handlers only
' recolor a field and its label as focus moves.
Imports System.Data.SqlClient

Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    Public Sub Fatura_Bul_Goster()

        ' The grid and account boxes are cleared first, so a transaction number with no match
        ' leaves an empty form instead of the previously shown invoice.
        DataGridKalemler.Rows.Clear()

        txtcarikod.Text = ""
        txtcariadi.Text = ""

        ' Both dates fall back to the current time and are overwritten only when a header row is
        ' found.
        DtFaturaTarihi.Value = Now
        DtIrsaliyetarihi.Value = Now

        ' Both queries use the same keys: the transaction number, the branch code from the login
        ' form, and only rows whose F column is '0'.
        Dim str As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim sqlcom1 As New SqlCommand(str, baglanti)
        sqlcom1.Connection = baglanti
        sqlcom1.CommandText = str
        sqlcom1.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlcom1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim sqloku1 As SqlDataReader

        sqloku1 = sqlcom1.ExecuteReader

        ' Only the first matching header row is used.
        If sqloku1.Read Then

            ' The header's key is kept in the class-level faturaprimary.
            faturaprimary = sqloku1("Primary_Key").ToString

            TextBox2.Text = sqloku1("Zaman").ToString
            txtfaturano.Text = sqloku1("Fatura_No").ToString

            TextBox8.Text = sqloku1("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = sqloku1("Otv_Muafiyet_Kodu").ToString

            CboxPlasiyer.Text = sqloku1("Plasiyer_Adi").ToString

            txtcarikod.Text = sqloku1("Cari_Kodu").ToString
            txtcariadi.Text = sqloku1("Cari_Adi").ToString
            ' Cari_Kontrol_Yap is called only after both account boxes hold the loaded values.
            Call Cari_Kontrol_Yap()

            DtFaturaTarihi.Value = sqloku1("Tarih")

            TextBox27.Text = sqloku1("Sevk_Cari_Kodu").ToString
            TextBox28.Text = sqloku1("Sevk_Cari_Adi").ToString

            txtirsaliyeno.Text = sqloku1("Irsaliye_No").ToString
            TextBox30.Text = sqloku1("Irsaliye_Turu").ToString
            DtIrsaliyetarihi.Value = sqloku1("Irsaliye_Tarihi")

            TextBox31.Text = sqloku1("Aciklama").ToString


            ' Ordering by Primary_Key ascending makes the grid rows follow the order in which the
            ' items were stored.
            Dim str2 As String = "SELECT * FROM TBL_ADFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim sqlcom2 As New SqlCommand(str2, baglanti)
            sqlcom2.Connection = baglanti
            sqlcom2.CommandText = str2
            sqlcom2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            sqlcom2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim sqloku2 As SqlDataReader

            sqloku2 = sqlcom2.ExecuteReader

            Dim i As Integer = 0

            While sqloku2.Read

                ' Inserting one row at index i, with i starting at 0 on a cleared grid and growing
                ' by one per item, places each item directly after the previous one.
                DataGridKalemler.Rows.Insert(i, 1)

                DataGridKalemler.Item("Primary", i).Value = sqloku2("Primary_Key").ToString

                DataGridKalemler.Item("Tur", i).Value = sqloku2("Tur").ToString

                DataGridKalemler.Item("Barkod_Kodu", i).Value = sqloku2("Barkod_Kodu").ToString

                DataGridKalemler.Item("Stok_Kodu", i).Value = sqloku2("Stok_Kodu").ToString

                DataGridKalemler.Item("Stok_Adi", i).Value = sqloku2("Stok_Adi").ToString

                DataGridKalemler.Item("Miktar", i).Value = sqloku2("Miktar").ToString

                DataGridKalemler.Item("Birim", i).Value = sqloku2("Birim").ToString

                DataGridKalemler.Item("Birim_Fiyat", i).Value = CDbl(sqloku2("Birim_Fiyat").ToString)

                DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = CDbl(sqloku2("Dovizli_Birim_Fiyat").ToString)

                DataGridKalemler.Item("Doviz_Turu", i).Value = sqloku2("Doviz_Turu").ToString

                ' A NULL column gives "" through ToString, and in VB a string compared with
                ' Nothing equals "", so both tests catch an empty discount, which is shown as 0.
                If sqloku2("Indirim").ToString = "" Or sqloku2("Indirim").ToString = Nothing Then

                    DataGridKalemler.Item("Indirim", i).Value = 0

                Else

                    DataGridKalemler.Item("Indirim", i).Value = sqloku2("Indirim").ToString

                End If

                ' The VAT rate is shown as an integer, so the text "18" becomes 18.
                DataGridKalemler.Item("Kdv", i).Value = CInt(sqloku2("Kdv").ToString)

                DataGridKalemler.Item("Vergi_Kodu", i).Value = sqloku2("Vergi_Kodu").ToString

                ' As with the discount, an empty or NULL tax rate is shown as 0.
                If sqloku2("Vergi_Orani").ToString = "" Or sqloku2("Vergi_Orani").ToString = Nothing Then

                    DataGridKalemler.Item("Vergi_Orani", i).Value = 0

                Else

                    DataGridKalemler.Item("Vergi_Orani", i).Value = sqloku2("Vergi_Orani").ToString

                End If

                DataGridKalemler.Item("ReasonCode", i).Value = sqloku2("ReasonCode").ToString

                ' The amount is stored in the cell as text formatted to two decimals; for example,
                ' 1234.5 becomes "1,234.50" under a culture that uses comma grouping.
                DataGridKalemler.Item("Tutar", i).Value = FormatNumber(sqloku2("Tutar").ToString, 2)

                DataGridKalemler.Item("Doviz_Tutari", i).Value = CDbl(sqloku2("Doviz_Tutari").ToString)

                DataGridKalemler.Item("Kdv_Tutari", i).Value = CDbl(sqloku2("Kdv_Tutari").ToString)

                DataGridKalemler.Item("Vergi_Tutari", i).Value = CDbl(sqloku2("Vergi_Tutari").ToString)

                DataGridKalemler.Item("Ozel_Hareket_No", i).Value = sqloku2("Ozel_Hareket_No").ToString

                DataGridKalemler.Item("Teslimat_No", i).Value = sqloku2("Teslimat_No").ToString

                DataGridKalemler.Item("Cikis_Izleme_No", i).Value = sqloku2("Cikis_Izleme_No").ToString

                DataGridKalemler.Item("Siparis_Fis_No", i).Value = sqloku2("Siparis_Fis_No").ToString

                DataGridKalemler.Item("Siparis_Tarihi", i).Value = sqloku2("Siparis_Tarihi")

                DataGridKalemler.Item("Odeme_Sekli", i).Value = sqloku2("Odeme_Sekli").ToString

                DataGridKalemler.Item("Depo_Kodu", i).Value = sqloku2("Depo_Kodu").ToString

                DataGridKalemler.Item("Depo_Adi", i).Value = sqloku2("Depo_Adi").ToString

                DataGridKalemler.Item("Puan", i).Value = CDbl(sqloku2("Puan_Miktar").ToString)

                DataGridKalemler.Item("Puan_Degeri", i).Value = CDbl(sqloku2("Puan_Deger").ToString)

                ' When VAT is marked "Dahil", the second unit price is the unit price scaled by
                ' the VAT rate. For example, Birim_Fiyat 100 with Kdv 18 gives 100 * 118 / 100 =
                ' 118. Otherwise it holds the unchanged price text.
                If sqloku2("Kdv_D_H").ToString = "Dahil" Then

                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = CDbl(sqloku2("Birim_Fiyat").ToString) * ((100 + CDbl(sqloku2("Kdv").ToString)) / 100)

                Else

                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = sqloku2("Birim_Fiyat").ToString

                End If

                DataGridKalemler.Item("Kdv_D_H", i).Value = sqloku2("Kdv_D_H").ToString

                i = i + 1

            End While

            sqloku2.Close()


            ' Totals are recomputed only after every item row is in the grid, and only when a
            ' header was found.
            Call Satirtoplamlarial()

        Else

            ' When no header row matches, Label30 shows "0" and the grid stays empty.
            Label30.Text = "0"

        End If

        ' The header reader is closed in both branches, after the item reader has already been
        ' closed.
        sqloku1.Close()

    End Sub


    ''' <summary>
    ''' Every time the invoice-number box loses focus, the duplicate check runs.
    ''' </summary>
    Private Sub TextBox1_LostFocus(sender As Object, e As System.EventArgs) Handles txtfaturano.LostFocus
        Call faturanokontrol()
    End Sub

    Public Sub faturanokontrol()
        Dim sorgu7 As String = Nothing

        ' The check runs only when the invoice number, account code and account name are all
        ' filled in. Otherwise the form's colors and uyarildimi keep their previous state.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then

            ' Trailing spaces are stripped from the stored number here and from the typed number
            ' in the comparison below, so "A123 " and "A123" count as the same number.
            Dim sqlcom7 As New SqlCommand("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)=@Fatura_No AND Cari_Kodu=@Cari_Kodu AND F='0' AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            sqlcom7.Parameters.AddWithValue("@Fatura_No", txtfaturano.Text)
            sqlcom7.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
            sqlcom7.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim sonuc7 As Object = sqlcom7.ExecuteScalar

            ' When no row is found, ExecuteScalar returns Nothing, and "-1" stands for "no match"
            ' in the comparison below.
            If sonuc7 Is Nothing OrElse IsDBNull(sonuc7) Then
                sorgu7 = "-1"
            Else
                sorgu7 = sonuc7.ToString
            End If

            ' An equal value means this number already exists for this account and branch. The box
            ' turns red and uyarildimi becomes True; a later check that finds no match resets
            ' both.
            If RTrim(txtfaturano.Text) = sorgu7 Then

                MsgBox(txtfaturano.Text + " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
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
    ''' The date picker and its label are highlighted while focused and restored when focus leaves.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(sender As Object, e As System.EventArgs) Handles DtFaturaTarihi.GotFocus

        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue

    End Sub

    Private Sub DateTimePicker1_LostFocus(sender As Object, e As System.EventArgs) Handles DtFaturaTarihi.LostFocus

        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' The same highlight-and-restore pattern applies to TextBox2 with Label4.
    ''' </summary>
    Private Sub TextBox2_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox2.GotFocus

        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue

    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox2.LostFocus

        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Only the lost-focus reset for the account code and name boxes is handled here.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As System.EventArgs) Handles txtcarikod.LostFocus

        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black

    End Sub

    Private Sub TextBox7_LostFocus(sender As Object, e As System.EventArgs) Handles txtcariadi.LostFocus

        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' TextBox4 and Label6 follow the same highlight-and-restore pattern.
    ''' </summary>
    Private Sub TextBox4_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox4.GotFocus

        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue

    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox4.LostFocus

        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black

    End Sub

End Class
