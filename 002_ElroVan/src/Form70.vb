Imports System.Management
Imports System.Data.SqlClient
''' <summary>
''' ElroVan's login (start form): connects from Baglanti.txt and hz.dat, checks the user against
''' TBLKLLNC, loads the user's rights into DataGridView2 (read by Yetki_Sorgula), checks the
''' disk-serial licence (TBLTERMINAL, TBLCRM) and opens FrmAna, or Form64 when the licence fails.
''' </summary>
Public Class Form70
    ''' <summary>
    ''' The four connection parts are kept after Load so that BtnGiris can reopen the connection
    ''' with a different catalog. Kullanicikodu is set only after a successful login.
    ''' </summary>
    Public Kullanicikodu, datasource, initialcatalog, userid, password As String
    Public moduller As String
    Private sifre As New Class1

    Private Sub Form70_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim baglantistring, sirketstring As String
        Try
            ' If a file cannot be read, eight spaces are used instead. Splitting them on " " gives
            ' nine empty parts, so the index reads below still succeed and return empty strings.
            baglantistring = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Baglanti.txt")
        Catch ex As Exception
            baglantistring = "        "
        End Try
        Try
            sirketstring = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\hz.dat")
        Catch ex As Exception
            sirketstring = "        "
        End Try
        Dim sirketsube() As String = sirketstring.Split(" ")
        Try
            ' Baglanti.txt is read as space-separated fields: 0 is the server, 2 the user id and 3
            ' the password. Field 1 is not used, because the catalog comes from the first field of
            ' hz.dat. A line break in the file stays inside whichever field it follows.
            Dim baglantistring2() As String = baglantistring.Split(" ")
            datasource = baglantistring2(0)
            initialcatalog = sirketsube(0)
            userid = baglantistring2(2)
            password = baglantistring2(3)
            Baglanti_Ac(datasource, initialcatalog, userid, password)
        Catch ex As Exception
            MsgBox("Sorunla Karşılaşıldı" & vbCr & ex.Message)
        End Try
        ' hz.dat holds the company, branch code and user name separated by spaces. This is the
        ' same layout that BtnGiris writes back.
        txtsirket.Text = sirketsube(0)
        txtsubekodu.Text = sirketsube(1)
        txtkullaniciadi.Text = sirketsube(2)
    End Sub

    Public Sub Yetkileri_Getir(ByVal KullaniciKodu As String)
        Dim sorgu As String = "SELECT Kullanici_Kodu, Kullanici_Adi, Kod, CASE KodV WHEN '1' THEN 'True' WHEN '0' THEN 'False' END Onay FROM TBLYETKI WHERE Kullanici_Kodu=@Kullanici_Kodu ORDER BY Kod ASC"
        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Kullanici_Kodu", If(KullaniciKodu, ""))
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(komut)
        da.Fill(ds, "TBLYETKI")
        DataGridView2.DataSource = ds.Tables("TBLYETKI")
    End Sub

    Private Sub BtnGiris_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGiris.Click
        ' The catalog is taken from the text box and the connection is reopened, so the login
        ' query runs against the company typed in rather than the one read at Load.
        initialcatalog = txtsirket.Text
        Baglanti_Kapat()
        Baglanti_Ac(datasource, initialcatalog, userid, password)
        Dim komut As New SqlCommand("SELECT Kullanici_Kodu FROM TBLKLLNC WHERE Kullanici_Adi=@Kullanici_Adi AND Parola=@Parola AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Kullanici_Adi", txtkullaniciadi.Text)
        komut.Parameters.AddWithValue("@Parola", txtsifre.Text)
        komut.Parameters.AddWithValue("@Sirket_Kodu", txtsubekodu.Text)
        ' ExecuteScalar gives Nothing when no user matches. A matching row with a NULL code gives
        ' DBNull instead, which passes this check and becomes an empty string below.
        Dim kod As Object = komut.ExecuteScalar()
        If kod Is Nothing Then
            MsgBox("Uyarı : " & vbCr & "Kullanıcı Adı / Sifre Gecersiz", MsgBoxStyle.Critical, "Giriş")
            Exit Sub
        End If
        Kullanicikodu = Convert.ToString(kod)
        Try
            ' The file is deleted first so that the appending WriteAllText leaves only the new
            ' line. For example, company A, branch B and user C give "A B C".
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\hz.dat")
        Catch ex As Exception
        End Try
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\hz.dat", txtsirket.Text + " " + txtsubekodu.Text + " " + txtkullaniciadi.Text, True)
        Yetkileri_Getir(Kullanicikodu)

        Dim lisansbasarili As Boolean = False
        Dim diskler As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE MediaType='Fixed hard disk media'")
        ' Any fixed disk whose serial equals any decrypted ID in Terminaller sets the flag, and
        ' nothing inside the loops clears it again.
        For Each disk As ManagementObject In diskler.Get()
            For Each kayit As DataRow In Terminaller.Rows
                If disk("SerialNumber") IsNot Nothing AndAlso Trim(disk("SerialNumber").ToString) = Trim(sifre.DecryptString128Bit(kayit("ID"), "+")) Then lisansbasarili = True
            Next
        Next
        Dim Sonkapanis As String = "", LisansBitis As String = ""
        moduller = ""
        ' Each row overwrites all three values, so only the last row of Lisansdt counts. With no
        ' rows they all stay empty, and the check below fails.
        For Each Deger As DataRow In Lisansdt.Rows
            moduller = sifre.DecryptString128Bit(Deger("Col1"), "+")
            Sonkapanis = sifre.DecryptString128Bit(Deger("Col2"), "+")
            LisansBitis = sifre.DecryptString128Bit(Deger("Col3"), "+")
        Next
        ' The dates are compared as yyyy-MM-dd text, which sorts in the same order as the dates
        ' themselves. The licence fails if either value is empty, if the end date is before today,
        ' or if the last closing is after today.
        If lisansbasarili AndAlso (LisansBitis = "" OrElse Sonkapanis = "" OrElse Format(CDate(LisansBitis), "yyyy-MM-dd") < Format(Now, "yyyy-MM-dd") OrElse Format(CDate(Sonkapanis), "yyyy-MM-dd") > Format(Now, "yyyy-MM-dd")) Then
            MsgBox("Uyarı : " & vbCr & "Kullanım Sureniz Dolmustur. Lütfen Yetkiliye Ulaşınız", MsgBoxStyle.Critical, "Giriş")
            lisansbasarili = False
        End If
        ' The form is hidden rather than closed because, with the default shutdown mode, closing
        ' the start form would end the application.
        Me.Hide()
        If lisansbasarili Then
            FrmAna.Show()
        Else
            Form64.Show()
        End If
    End Sub

    Private Sub BtnIptal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIptal.Click
        Me.Close()
    End Sub
End Class
