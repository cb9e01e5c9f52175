Imports System.Data.SqlClient

''' <summary>
''' Account statement: the live TBLCARIHAR rows of the account in TxtCariKodu, by date, with a
''' running balance (debit minus credit).
''' </summary>
Public Class FrmCariHesapHareketleri
    Dim bin As New BindingSource

    Public Sub Goster()
        Dim tablo As New DataTable
        ' Only rows with F='0' for this account and the logged-in company's code are read. They
        ' are ordered by date so the running balance builds up in date order.
        Dim komut As New SqlCommand("SELECT Tarih, Tip, Fis_No, IslemNo, Aciklama, Vade_Tarihi, Doviz_Turu, Borc_Bakiye, Alacak_Bakiye FROM TBLCARIHAR WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih", baglanti)
        komut.Parameters.AddWithValue("@Cari_Kod", TxtCariKodu.Text)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        ' Kalan is not a database column, so it is added after Fill and filled row by row below.
        tablo.Columns.Add("Kalan", GetType(Decimal))
        Dim borc, alacak As Decimal
        ' Example: a debit of 100, then a credit of 30, gives Kalan 100, then 70. A NULL amount
        ' counts as zero.
        For Each satir As DataRow In tablo.Rows
            If Not IsDBNull(satir("Borc_Bakiye")) Then borc += CDec(satir("Borc_Bakiye"))
            If Not IsDBNull(satir("Alacak_Bakiye")) Then alacak += CDec(satir("Alacak_Bakiye"))
            satir("Kalan") = borc - alacak
        Next
        bin.DataSource = tablo
        DataGridView1.DataSource = bin
        ' The totals equal the last row's Kalan. With no rows, all three show 0.00.
        Label3.Text = "Borç : " & FormatNumber(borc, 2) & "   Alacak : " & FormatNumber(alacak, 2) & "   Bakiye : " & FormatNumber(borc - alacak, 2)
    End Sub

    Private Sub BtnGoster_Click(sender As Object, e As EventArgs) Handles BtnGoster.Click
        Goster()
    End Sub
End Class
