Imports System.Data.SqlClient

''' <summary>
''' Accounts with their balances from the live TBLCARIHAR rows; opens the account card, the
''' account voucher list and the chosen account's statement.
''' </summary>
Public Class FrmCariHesaplar
    Dim bin As New BindingSource

    Public Sub Yenile()
        Dim tablo As New DataTable
        ' For each account, the live (F='0') movement rows of the same company are summed. ISNULL
        ' turns an account with no rows into 0, so Bakiye is never NULL. Example: Borc 500 and
        ' Alacak 200 give Bakiye 300.
        Dim komut As New SqlCommand("SELECT Cari_Kod, Cari_Adi, Cari_Tipi, Borc, Alacak, Borc - Alacak AS Bakiye FROM (SELECT C.Cari_Kod, C.Cari_Adi, C.Cari_Tipi," &
            " ISNULL((SELECT SUM(H.Borc_Bakiye) FROM TBLCARIHAR H WHERE H.Cari_Kod=C.Cari_Kod AND H.Sirket_Kodu=C.Sirket_Kodu AND H.F='0'), 0) AS Borc," &
            " ISNULL((SELECT SUM(H.Alacak_Bakiye) FROM TBLCARIHAR H WHERE H.Cari_Kod=C.Cari_Kod AND H.Sirket_Kodu=C.Sirket_Kodu AND H.F='0'), 0) AS Alacak" &
            " FROM TBLCARI C WHERE C.Sirket_Kodu=@Sirket_Kodu) T ORDER BY Cari_Adi", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        bin.DataSource = tablo
        DataGridView1.DataSource = bin
    End Sub

    Private Sub FrmCariHesaplar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Yenile()
    End Sub

    Private Sub BtnCariKart_Click(sender As Object, e As EventArgs) Handles BtnCariKart.Click
        Dim yetki As Boolean
        ' Yetki_Sorgula reports the result through yetki. Permission 201 gates the account card.
        Yetki_Sorgula("201", yetki)
        If yetki = False Then
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım")
            Exit Sub
        End If
        ' Show runs before gridara so that the card's Load has filled its account list before the
        ' search.
        FrmCariKart.MdiParent = MdiParent
        FrmCariKart.Show()
        ' With no selected account, the card opens without moving to a record.
        If bin.Current IsNot Nothing Then FrmCariKart.gridara(bin.Current("Cari_Kod").ToString)
    End Sub

    Private Sub BtnFisler_Click(sender As Object, e As EventArgs) Handles BtnFisler.Click
        FrmCariHesapFisleri.MdiParent = MdiParent
        FrmCariHesapFisleri.Show()
    End Sub

    Private Sub BtnEkstre_Click(sender As Object, e As EventArgs) Handles BtnEkstre.Click
        If bin.Current Is Nothing Then Exit Sub
        FrmCariHesapHareketleri.MdiParent = MdiParent
        FrmCariHesapHareketleri.Show()
        ' Code and name must be set before Goster, which reads TxtCariKodu for its query.
        FrmCariHesapHareketleri.TxtCariKodu.Text = bin.Current("Cari_Kod").ToString
        FrmCariHesapHareketleri.TxtCariAdi.Text = bin.Current("Cari_Adi").ToString
        FrmCariHesapHareketleri.Goster()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex is -1 on the header row, so double-clicking a header does nothing. Any other
        ' double-click follows the statement button's path.
        If e.RowIndex >= 0 Then BtnEkstre.PerformClick()
    End Sub
End Class
