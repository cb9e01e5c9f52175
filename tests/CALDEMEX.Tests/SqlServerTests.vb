Imports System.Data.SqlClient

''' <summary>
''' The SQL Server stand-in (stubs/SqlServer) as the program reaches it: through Module1's one shared
''' connection and its helpers (Baglanti_Ac, Sorgu_Calistir, strdeger_al, anadeger_al) and the
''' SqlCommand/SqlDataAdapter shapes the forms use.
''' </summary>
Public Class SqlServerTests

    ''' <summary>A new empty database (CREATE DATABASE from master), with Module1.baglanti open on it.</summary>
    Private Shared Function YeniVt() As String
        Dim ad = "S" & Guid.NewGuid().ToString("N").Substring(0, 10)
        If Module1.baglanti.State <> ConnectionState.Closed Then Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(TestDb.Sunucu, "master", TestDb.Kullanici, TestDb.Parola)
        Module1.Sorgu_Calistir("CREATE DATABASE [" & ad & "]")
        Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(TestDb.Sunucu, ad, TestDb.Kullanici, TestDb.Parola)
        Module1.Sorgu_Calistir("CREATE TABLE [dbo].[TBLDENEME]( [ID] [int] IDENTITY(1,1) NOT NULL, [Kod] [varchar](50) NULL, " &
                               "[Tutar] [money] NULL, [Tarih] [datetime] NULL, [F] [bit] NULL, CONSTRAINT [PK_TBLDENEME] PRIMARY KEY CLUSTERED ([ID] ASC)) ON [PRIMARY]")
        Return ad
    End Function

    Private Shared Function Ekle(kod As String, tutar As Decimal) As Integer
        Dim komut As New SqlCommand("INSERT INTO TBLDENEME (Kod,Tutar,Tarih,F) VALUES (@Kod,@Tutar,@Tarih,@F)", Module1.baglanti)
        komut.Parameters.Add("@Kod", SqlDbType.VarChar).Value = kod
        komut.Parameters.Add("@Tutar", SqlDbType.Money).Value = tutar
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = New Date(2024, 5, 1, 14, 30, 0)
        komut.Parameters.Add("@F", SqlDbType.Bit).Value = False
        Return komut.ExecuteNonQuery()
    End Function

    <Fact>
    Public Sub Tablo_kurulur_satir_eklenir_okunur_guncellenir()
        YeniVt()
        Assert.Equal(1, Ekle("ŞİŞE", 12.5D))
        Assert.Equal(1, Ekle("ÇAY", 3D))

        Dim kod As String = Nothing
        Module1.strdeger_al("SELECT Kod FROM TBLDENEME WHERE ID=1", "Kod", "", kod)
        Assert.Equal("ŞİŞE", kod)
        Dim sayi As Integer
        Module1.anadeger_al("SELECT COUNT(*) AS Sayi FROM TBLDENEME WHERE F=0", "Sayi", 0, sayi)
        Assert.Equal(2, sayi)

        Module1.Sorgu_Calistir("UPDATE TBLDENEME SET Tutar = Tutar + 1, Kod = Kod + '-1' WHERE Kod = 'şişe'")
        Assert.Equal(1, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDENEME WHERE RTRIM(Kod) = 'şişe-1'")))
        Dim da As New SqlDataAdapter("SELECT TOP (@n) ID, Kod, Tutar, Tarih, F FROM TBLDENEME WITH(NOLOCK) WHERE Tutar > @Alt ORDER BY ID", Module1.baglanti)
        da.SelectCommand.Parameters.AddWithValue("@n", 5)
        da.SelectCommand.Parameters.Add("@Alt", SqlDbType.Money).Value = 5D
        Dim dt As New DataTable
        da.Fill(dt)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("ŞİŞE-1", dt.Rows(0)("Kod"))
        Assert.Equal(13.5D, CDec(dt.Rows(0)("Tutar")))
        Assert.Equal(New Date(2024, 5, 1, 14, 30, 0), CDate(dt.Rows(0)("Tarih")))
        Assert.False(CBool(dt.Rows(0)("F")))
        Assert.Equal(GetType(Decimal), dt.Columns("Tutar").DataType)
        Assert.Equal(GetType(Integer), dt.Columns("ID").DataType)
    End Sub

    <Fact>
    Public Sub Acik_okuyucu_varken_ayni_baglantida_ikinci_sorgu_calisir()
        YeniVt()
        Ekle("A", 1D) : Ekle("B", 2D)
        Dim okunan As New List(Of String)
        Dim dr = New SqlCommand("SELECT ID FROM TBLDENEME ORDER BY ID", Module1.baglanti).ExecuteReader()
        While dr.Read()
            Dim kod As String = Nothing
            Module1.strdeger_al("SELECT Kod FROM TBLDENEME WHERE ID=" & dr("ID").ToString(), "Kod", "", kod)
            okunan.Add(kod)
        End While
        dr.Close()
        Assert.Equal({"A", "B"}, okunan)
    End Sub

    <Fact>
    Public Sub Hatali_sorgu_SqlException_verir()
        YeniVt()
        Dim ex = Assert.Throws(Of SqlException)(Sub() Module1.Sorgu_Calistir("SELECT Yok FROM TBLDENEME"))
        Assert.Contains("Yok", ex.Message)
        Assert.Throws(Of SqlException)(Sub() Module1.Sorgu_Calistir("INSERT INTO TBLYOK (A) VALUES (1)"))
        Assert.Equal(0, CInt(TestDb.Deger("SELECT COUNT(*) FROM TBLDENEME")))
    End Sub

    ''' <summary>The shape of the forms' save batches: DECLARE, SET from a subquery, IF ... BEGIN ... END, a transaction.</summary>
    <Fact>
    Public Sub Yordamsal_toplu_sorgu_calisir_ve_etkilenen_satirlari_sayar()
        YeniVt()
        Ekle("A", 1D) : Ekle("A", 2D) : Ekle("B", 4D)
        Dim komut As New SqlCommand("declare @sayi as int BEGIN TRAN set @sayi=(select count(ID) from TBLDENEME where Kod=@Kod and F=0) " &
                                    "if @sayi>0 begin UPDATE TBLDENEME SET F='1' WHERE Kod=@Kod end else begin DELETE FROM TBLDENEME end COMMIT", Module1.baglanti)
        komut.Parameters.Add("@Kod", SqlDbType.VarChar).Value = "a"
        Assert.Equal(2, komut.ExecuteNonQuery())
        Dim toplam As String = Nothing
        Module1.strdeger_al("declare @t money select @t = SUM(Tutar) from TBLDENEME where F=1 select @t AS T", "T", "", toplam)
        Assert.Equal(3D, CDec(toplam))
    End Sub

    ''' <summary>INSERT ... SELECT / VALUES without a column list leave the IDENTITY column to the server (the account-card copy).</summary>
    <Fact>
    Public Sub Kolon_listesiz_ekleme_kimlik_kolonunu_sunucuya_birakir()
        YeniVt()
        Ekle("A", 1D)
        Module1.Sorgu_Calistir("INSERT INTO TBLDENEME SELECT Kod + '2', Tutar, Tarih, F FROM TBLDENEME WHERE ID=1")
        Module1.Sorgu_Calistir("INSERT INTO TBLDENEME VALUES ('C', 3, GETDATE(), 1)")
        Assert.Equal("A2", TestDb.Deger("SELECT Kod FROM TBLDENEME WHERE ID=2"))
        Assert.Equal("C", TestDb.Deger("SELECT Kod FROM TBLDENEME WHERE ID=3"))
    End Sub

    ''' <summary>Sums and arithmetic over money columns are money/decimal (negative ones too), as SQL Server types them; COUNT stays int.</summary>
    <Fact>
    Public Sub Para_kolonu_toplami_ve_islemleri_decimal_okunur()
        YeniVt()
        Ekle("A", 1.25D) : Ekle("B", -2D)
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter("SELECT SUM(Tutar) AS Toplam, ISNULL(MAX(Tutar),0) * 2 AS Iki, SUM(Tutar * 1.18) AS Kdvli, " &
                                     "(SELECT SUM(Tutar) FROM TBLDENEME) - 1 AS Eksik, COUNT(*) AS Sayi FROM TBLDENEME", Module1.baglanti)
        da.Fill(dt)
        For Each kolon In {"Toplam", "Iki", "Kdvli", "Eksik"}
            Assert.Equal(GetType(Decimal), dt.Columns(kolon).DataType)
        Next
        Assert.Equal(New Object() {-0.75D, 2.5D, -0.885D, -1.75D}, New Object() {dt.Rows(0)("Toplam"), dt.Rows(0)("Iki"), dt.Rows(0)("Kdvli"), dt.Rows(0)("Eksik")})
        Assert.Equal(GetType(Integer), dt.Columns("Sayi").DataType)
    End Sub

    ''' <summary>Closed and opened again, the shared connection comes from the pool and starts a new session, as on
    ''' SQL Server: back on its login database, without the #temp tables of the last one.</summary>
    <Fact>
    Public Sub Yeniden_acilan_baglanti_yeni_oturumla_baslar()
        Dim ad = YeniVt()
        Module1.Sorgu_Calistir("CREATE TABLE #Toplamlar (ID int) USE [master]")
        Module1.Baglanti_Kapat()
        Module1.Baglanti_Ac(TestDb.Sunucu, ad, TestDb.Kullanici, TestDb.Parola)
        Assert.Equal(ad, TestDb.Deger("SELECT DB_NAME()"))
        Module1.Sorgu_Calistir("CREATE TABLE #Toplamlar (ID int)")
    End Sub

    ''' <summary>A bit column set and compared with the text 'True'/'False' (the shift lookup, invoice cancel), as SQL Server converts it.</summary>
    <Fact>
    Public Sub Bit_kolonu_True_False_metniyle_yazilir_ve_aranir()
        YeniVt()
        Ekle("A", 1D) : Ekle("B", 2D)
        Module1.Sorgu_Calistir("UPDATE TBLDENEME SET [F] = 'True' WHERE Kod='A'")
        Assert.Equal("A", TestDb.Deger("SELECT Kod FROM TBLDENEME WHERE F='TRUE' AND F=1"))
        Assert.Equal("B", TestDb.Deger("SELECT Kod FROM TBLDENEME WHERE F='False'"))
    End Sub
End Class
