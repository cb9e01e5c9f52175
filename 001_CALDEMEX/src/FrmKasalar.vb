Imports System.Data.SqlClient

''' <summary>
''' Cash box list. From the menu it opens the cash box card (new or edit); from a voucher, whose
''' name is in the hidden TextBox1, it writes the chosen box into that voucher.
''' </summary>
Public Class FrmKasalar
    Dim bin As New BindingSource

    Public Sub Yenile()
        Dim tablo As New DataTable
        Dim komut As New SqlCommand("SELECT * FROM TBLKASA WHERE Sirket_Kodu=@Sirket_Kodu ORDER BY Kasa_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        bin.DataSource = tablo
        DataGridView1.DataSource = bin
        For Each kolon As String In {"Primary_Key", "Sirket_Kodu"}
            If DataGridView1.Columns.Contains(kolon) Then DataGridView1.Columns(kolon).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the current box into the voucher named in TextBox1 and closes. With no caller the
    ''' box's card is opened for editing.
    ''' </summary>
    Public Sub Gonder()
        If bin.Current Is Nothing Then Exit Sub
        Dim r As DataRowView = bin.Current
        Dim kod As String = r("Kasa_Kodu").ToString
        Dim adi As String = r("Kasa_Adi").ToString
        Select Case TextBox1.Text
            Case "Cari Fis Odeme"
                FrmCariHesapFisi.TextBox12.Text = kod
                FrmCariHesapFisi.TextBox11.Text = adi
            Case "Hızlı Islem Fisi"
                FrmHizliIslemFisi.CBoxKasa.SelectedValue = kod
            Case "Virman (Borc)", "Virman (Alacak)"
                FrmKasaFisi.txthedefkasakodu.Text = kod
                FrmKasaFisi.txthedefkasaadi.Text = adi
            Case "Satıs Ekranı Parametreler-Nakit"
                Satis_Ekrani_Parametreler.TxtNKasaKodu.Text = kod
                Satis_Ekrani_Parametreler.TxtNKasaAdi.Text = adi
            Case "Satıs Ekranı Parametreler-Kredi Kartı"
                Satis_Ekrani_Parametreler.TxtKKasaKodu.Text = kod
                Satis_Ekrani_Parametreler.TxtKKasaAdi.Text = adi
            Case Else
                KartiAc(r)
                Exit Sub
        End Select
        Close()
    End Sub

    ''' <summary>
    ''' Opens FrmKasaKarti: with no row a new box, otherwise the given box for editing.
    ''' </summary>
    Public Sub KartiAc(ByVal r As DataRowView)
        FrmKasaKarti.MdiParent = MdiParent
        If r Is Nothing Then
            FrmKasaKarti.kasakodu = ""
            FrmKasaKarti.Show()
        Else
            FrmKasaKarti.kasakodu = r("Kasa_Kodu").ToString
            FrmKasaKarti.TextBox1.Text = r("Kasa_Kodu").ToString
            FrmKasaKarti.TextBox2.Text = r("Kasa_Adi").ToString
            FrmKasaKarti.TextBox3.Text = r("Aciklama").ToString
            FrmKasaKarti.TextBox4.Text = r("Adres").ToString
            FrmKasaKarti.CheckBox1.Checked = (r("Focus").ToString = "True")
            FrmKasaKarti.Show()
            ' KasaToplamBilgisi reads the company code from TextBox5 and needs a ledger row of
            ' this year; without one the totals stay empty.
            FrmKasaKarti.TextBox5.Text = FrmGiris.txtsubekodu.Text
            Try
                FrmKasaKarti.KasaToplamBilgisi()
            Catch ex As ArgumentException
            End Try
        End If
    End Sub

    Private Sub FrmKasalar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Yenile()
    End Sub

    Private Sub BtnYeni_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        KartiAc(Nothing)
    End Sub

    Private Sub BtnDuzelt_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        If bin.Current IsNot Nothing Then KartiAc(bin.Current)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Gonder()
        End If
    End Sub
End Class
