' Builds a ranked sales report for the two picked dates, ranked either by quantity sold or by
' VAT-inclusive amount. Either button picks the query by radio button, and the chosen "show" or
' "design" argument decides whether the report is previewed or opened in the designer. Both
' queries run on the shared connection baglanti and reuse one report1 object.
Imports System.Data.SqlClient
Public Class FrmCokSatilanlar
    Dim report1 As New FastReport.Report

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles BtnOnizleme.Click
        ' The two checks are independent, so with neither radio checked the click does nothing.
        If RadioMiktar.Checked Then EnCokSatilanMiktarRaporuHazirla("show")
        If RadioTutar.Checked Then EnCokSatilanTutarRaporuHazirla("show")
    End Sub

    Public Sub EnCokSatilanMiktarRaporuHazirla(ByVal goruntu As String)

        Dim sorgu As String


        ' Sums the outgoing quantity per stock code, name and unit, counting only rows with F='0',
        ' so the best seller by quantity comes first.
        sorgu = " SELECT [Stok_Kodu] 
      ,[Stok_Adi] 
      ,[Birim] 
      ,Sum([Cikis_Miktari]) as Miktar 
      FROM [TBLSTHARK] 
      where F='0' AND Tarih BETWEEN @Baslangic AND @Bitis 
      GROUP BY Stok_kodu,Stok_Adi,Birim 
      Order By Sum([Cikis_Miktari]) desc "


        Dim cmd As SqlCommand = New SqlCommand(sorgu, baglanti)
        ' The start is sent as its date alone (midnight); the end as the last second of its day.
        cmd.Parameters.AddWithValue("@Baslangic", Format(DateTimePicker1.Value, "yyyy-MM-dd"))
        cmd.Parameters.AddWithValue("@Bitis", Format(DateTimePicker2.Value, "yyyy-MM-dd 23:59:59"))
        Dim da As New SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim ds_Listele2 As New DataTable
        da.Fill(ds_Listele2)

        ' Load replaces whatever definition report1 held from an earlier click.
        report1.Load(Application.StartupPath + "\raporlar\EnCokSatilanMiktar.frx")

        ' The table is registered as "UrunBilgileri", which the report file refers to, and
        ' enabling it lets the report read its rows.
        report1.RegisterData(ds_Listele2, "UrunBilgileri")
        report1.GetDataSource("UrunBilgileri").Enabled = True
        ' Any value other than "show" opens the designer.
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    Public Sub EnCokSatilanTutarRaporuHazirla(ByVal goruntu As String)

        Dim sorgu As String


        sorgu = " SELECT sth.[Stok_Kodu] 
      ,sth.[Stok_Adi] 
      ,Sum(((sth.[Fiyat]*((convert(float,st.Kdv_Oran1)+100)/100))*sth.[Cikis_Miktari])) as Tutar
  FROM [TBLSTHARK] sth 
  INNER JOIN TBLSTOK st ON st.Stok_Kodu=sth.Stok_Kodu   
   where sth.F='0' AND sth.Tarih BETWEEN @Baslangic AND @Bitis 
   GROUP BY sth.Stok_kodu,sth.Stok_Adi  
   Order By Sum(((sth.[Fiyat]*((convert(float,st.Kdv_Oran1)+100)/100))*sth.[Cikis_Miktari])) desc "


        Dim cmd As SqlCommand = New SqlCommand(sorgu, baglanti)
        cmd.Parameters.AddWithValue("@Baslangic", Format(DateTimePicker1.Value, "yyyy-MM-dd"))
        cmd.Parameters.AddWithValue("@Bitis", Format(DateTimePicker2.Value, "yyyy-MM-dd 23:59:59"))
        Dim da As New SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim ds_Listele2 As New DataTable
        da.Fill(ds_Listele2)

        report1.Load(Application.StartupPath + "\raporlar\EnCokSatilanTutar.frx")

        report1.RegisterData(ds_Listele2, "UrunBilgileri")
        report1.GetDataSource("UrunBilgileri").Enabled = True
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles BtnTasarim.Click
        If RadioMiktar.Checked Then EnCokSatilanMiktarRaporuHazirla("design")
        If RadioTutar.Checked Then EnCokSatilanTutarRaporuHazirla("design")
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub
End Class
