Imports System.Data.SqlClient

''' <summary>
''' Multiple shelf labels (MDIAna "Çoklu Raf Etiketi Yazdırma"): products gathered in DataGridUrunler
''' from FrmStokListesi ("Coklu Raf Etiketi"), printed in one go through MDIAna's shelf-label design
''' (raporlar\RafEtiketi.frx, data "Stok Bilgileri" of TBLSTOK rows).
''' </summary>
Public Class FrmCokluRafEtiketi
    Dim report1 As FastReport.Report

    Private Sub BtnEkle_Click(sender As Object, e As EventArgs) Handles BtnEkle.Click
        FrmStokListesi.MdiParent = MdiParent
        FrmStokListesi.TextBox6.Text = "Coklu Raf Etiketi"
        FrmStokListesi.Show()
    End Sub

    Private Sub BtnSil_Click(sender As Object, e As EventArgs) Handles BtnSil.Click
        If DataGridUrunler.CurrentRow IsNot Nothing Then DataGridUrunler.Rows.Remove(DataGridUrunler.CurrentRow)
    End Sub

    Private Sub BtnTemizle_Click(sender As Object, e As EventArgs) Handles BtnTemizle.Click
        DataGridUrunler.Rows.Clear()
    End Sub

    ''' <summary>Prints one label per grid row, in grid order, with the stock card's current data.</summary>
    Private Sub BtnYazdir_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click
        Dim etiketler As DataTable = Nothing
        For Each satir As DataGridViewRow In DataGridUrunler.Rows
            Dim komut As New SqlCommand("SELECT * FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@sirketkodu", baglanti)
            komut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(satir.Cells("StokKodu").Value))
            komut.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
            Dim t As New DataTable
            Dim da As New SqlDataAdapter(komut)
            da.Fill(t)
            If etiketler Is Nothing Then etiketler = t.Clone
            For Each r As DataRow In t.Rows
                etiketler.ImportRow(r)
            Next
        Next
        If etiketler Is Nothing OrElse etiketler.Rows.Count = 0 Then
            MsgBox("Lütfen Etiketi Yazdırılacak Ürünleri Seçiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\RafEtiketi.frx")
        report1.RegisterData(etiketler, "Stok Bilgileri")
        CType(report1.GetDataSource("Stok Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        report1.Print()
    End Sub
End Class
