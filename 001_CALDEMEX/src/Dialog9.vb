Imports System.Data.SqlClient

''' <summary>
''' Date dialog of the day-based sold quantity report (MDIAna "Satılan Ürün Miktar Raporu (Gün
''' Bazlı)"): the caller shows Label3 and DateTimePicker2 for an end date; with them hidden the report
''' covers the one day of DateTimePicker1. OK lists the quick-sale lines sold (TBL_HSDFIS, F = 0)
''' per day and product, as the Z report does per shift, through raporlar\SatilanUrunMiktarRaporu.frx.
''' </summary>
Public Class Dialog9
    Dim Tablo As DataTable
    Dim report1 As FastReport.Report

    ''' <summary>The last moment the report covers: the end date when it is shown, else the start date's day.</summary>
    Function SonTarih() As Date
        Return If(DateTimePicker2.Visible, DateTimePicker2.Value, DateTimePicker1.Value).Date.AddDays(1).AddSeconds(-1)
    End Function

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim komut As New SqlCommand("SELECT CONVERT(date, Tarih) AS Gun, Stok_Kodu, Stok_Adi, Birim, SUM(Miktar) AS SatilanMiktar, SUM(Kdvli_Tutar) AS Tutar FROM TBL_HSDFIS " &
                                    "WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Tarih BETWEEN @Ilk AND @Son GROUP BY CONVERT(date, Tarih), Stok_Kodu, Stok_Adi, Birim ORDER BY Gun, Stok_Adi", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.Add("@Ilk", SqlDbType.DateTime).Value = DateTimePicker1.Value.Date
        komut.Parameters.Add("@Son", SqlDbType.DateTime).Value = SonTarih()
        Tablo = New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(Tablo)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\SatilanUrunMiktarRaporu.frx")
        report1.RegisterData(Tablo, "Satılan Ürünler")
        report1.GetDataSource("Satılan Ürünler").Enabled = True
        report1.SetParameterValue("IlkTarih", DateTimePicker1.Value.Date)
        report1.SetParameterValue("SonTarih", SonTarih().Date)
        report1.Show()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
