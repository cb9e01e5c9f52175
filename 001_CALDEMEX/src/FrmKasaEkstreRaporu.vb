Imports System.Data.SqlClient

''' <summary>
''' Cash box statement (MDIAna "Kasa Ekstresi", permission 506): the active movements (TBLKASAISL,
''' F = 0) of one cash box between two dates, with the carried-over balance before the first date,
''' a running balance (Borc in, Alacak out) and the totals; printed through raporlar\KasaEkstresi.frx.
''' </summary>
Public Class FrmKasaEkstreRaporu
    ''' <summary>
    ''' Holds the rows of the last listing with the added Bakiye column; BtnYazdir prints this
    ''' table, so printing before any listing sends an empty one.
    ''' </summary>
    Dim tablo As New DataTable
    Dim report1 As FastReport.Report

    Private Sub FrmKasaEkstreRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
    End Sub

    Private Sub BtnListele_Click(sender As Object, e As EventArgs) Handles BtnListele.Click
        Listele()
    End Sub

    Sub Listele()
        ' With no box selected SelectedValue is Nothing, and the If falls back to an empty string
        ' so ToString does not throw.
        Dim kasa As String = If(CBoxKasa.SelectedValue, "").ToString
        Dim ilk As Date = DateTimePicker1.Value.Date
        ' The end is the last second of the chosen day, so BETWEEN takes in the whole day: an end
        ' of 15 March becomes 15 March 23:59:59.
        Dim son As Date = DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)
        ' The carried-over balance sums only movements strictly before the first day's midnight,
        ' so a movement at that instant is listed, not carried. ISNULL turns an empty sum into 0;
        ' baglanti must be open here.
        Dim devirKomut As New SqlCommand("SELECT ISNULL(SUM(Borc),0) - ISNULL(SUM(Alacak),0) FROM TBLKASAISL WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Kasa_Kodu=@Kasa_Kodu AND Tarih<@Ilk", baglanti)
        devirKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        devirKomut.Parameters.AddWithValue("@Kasa_Kodu", kasa)
        devirKomut.Parameters.Add("@Ilk", SqlDbType.DateTime).Value = ilk
        Dim d As Object = devirKomut.ExecuteScalar()
        ' Both the Nothing and DBNull cases are read as a zero carry-over.
        Dim devir As Double = If(d Is Nothing OrElse IsDBNull(d), 0, CDbl(d))

        Dim komut As New SqlCommand("SELECT Tarih, Islem_Turu, Belge_No, Aciklama, Borc, Alacak FROM TBLKASAISL WHERE F=0 AND Sirket_Kodu=@Sirket_Kodu AND Kasa_Kodu=@Kasa_Kodu AND Tarih BETWEEN @Ilk AND @Son ORDER BY Tarih, Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Kasa_Kodu", kasa)
        komut.Parameters.Add("@Ilk", SqlDbType.DateTime).Value = ilk
        komut.Parameters.Add("@Son", SqlDbType.DateTime).Value = son
        tablo = New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        ' Bakiye is computed here, not read from the database, and must be added after Fill.
        tablo.Columns.Add("Bakiye", GetType(Double))
        Dim borc As Double = 0, alacak As Double = 0
        ' The running balance depends on the query's order by Tarih then Primary_Key. With devir
        ' 100, Borc 50 then Alacak 30 gives 150, then 120.
        For Each r As DataRow In tablo.Rows
            borc += If(IsDBNull(r("Borc")), 0, CDbl(r("Borc")))
            alacak += If(IsDBNull(r("Alacak")), 0, CDbl(r("Alacak")))
            r("Bakiye") = devir + borc - alacak
        Next
        DataGridView1.DataSource = tablo
        LblDevir.Text = "Devir : " & FormatNumber(devir, 2)
        LblBorc.Text = "Borç : " & FormatNumber(borc, 2)
        LblAlacak.Text = "Alacak : " & FormatNumber(alacak, 2)
        ' When rows exist, this equals the last row's Bakiye.
        LblBakiye.Text = "Bakiye : " & FormatNumber(devir + borc - alacak, 2)
    End Sub

    Private Sub BtnYazdir_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\KasaEkstresi.frx")
        report1.RegisterData(tablo, "Kasa Ekstresi")
        report1.GetDataSource("Kasa Ekstresi").Enabled = True
        report1.SetParameterValue("Kasa", CBoxKasa.Text)
        report1.SetParameterValue("IlkTarih", DateTimePicker1.Value.Date)
        report1.SetParameterValue("SonTarih", DateTimePicker2.Value.Date)
        ' The label text is passed as is, including its "Devir : " prefix and formatting.
        report1.SetParameterValue("Devir", LblDevir.Text)
        report1.Show()
    End Sub
End Class
