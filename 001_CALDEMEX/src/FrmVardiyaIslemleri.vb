Imports System.Data.SqlClient

''' <summary>
''' Shift operations (MDIAna "Vardiya İşlemleri", permission 830): the working-day start time that
''' MDIAna's CalismaZamaniIcinde reads (TBLVARDPRM 'Çalışma Saati Başlangıcı'), the company's
''' shifts (TBLVARD, the open one has Focus set), a new quick-sale shift numbered from TBLNO
''' 'VARDIYA' as MDIAna makes it, and closing the open shift.
''' </summary>
Public Class FrmVardiyaIslemleri
    Const CalismaSaati As String = "Çalışma Saati Başlangıcı"

    Private Sub FrmVardiyaIslemleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim komut As New SqlCommand("SELECT Deger FROM TBLVARDPRM WHERE Parametre=@Parametre AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Parametre", CalismaSaati)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim deger As Object = komut.ExecuteScalar()
        TxtCalismaSaati.Text = If(deger Is Nothing OrElse IsDBNull(deger), "", deger.ToString)
        Listele()
    End Sub

    Sub Listele()
        Dim komut As New SqlCommand("SELECT Vardiya_No, Kasiyer_Ad_Soyad, Tarih, Modul, Focus FROM TBLVARD WHERE Sirket_Kodu=@Sirket_Kodu ORDER BY Primary_Key DESC", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        DataGridView1.DataSource = tablo
        Dim acik = tablo.Select("Focus = True")
        LblAcik.Text = If(acik.Length > 0, "Açık Vardiya : " & acik(0)("Vardiya_No").ToString, "Açık Vardiya Yok")
    End Sub

    ''' <summary>Saves the working-day start time (hh:mm), adding the parameter row when there is none.</summary>
    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        Dim saat As Date
        If Not Date.TryParseExact(TxtCalismaSaati.Text, "HH:mm", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, saat) Then
            MsgBox("Lütfen Saati SS:DD Biçiminde Giriniz. (Örnek : 08:00)", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim komut As New SqlCommand("UPDATE TBLVARDPRM SET Deger=@Deger WHERE Parametre=@Parametre AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Deger", TxtCalismaSaati.Text)
        komut.Parameters.AddWithValue("@Parametre", CalismaSaati)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        If komut.ExecuteNonQuery() = 0 Then
            komut.CommandText = "INSERT INTO TBLVARDPRM (Parametre, Deger, Sirket_Kodu) VALUES (@Parametre, @Deger, @Sirket_Kodu)"
            komut.ExecuteNonQuery()
        End If
        MsgBox("Vardiya Parametresi Kaydedildi.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
    End Sub

    ''' <summary>Opens a new quick-sale shift: the others lose Focus, the new one takes the next 'VARDIYA' number.</summary>
    Private Sub BtnYeni_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        Dim result = MsgBox("Yeni Vardiya Oluşturulacaktır. Devam Edilsin Mi ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cyletix Yazılım")
        If result <> MsgBoxResult.Yes Then Exit Sub
        Dim seri As String = "", kod1 As String = "", ayrac As String = "", kod2 As String = ""
        Numara_Getir("VARDIYA", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "VARDIYA", FrmGiris.txtsubekodu.Text)
        Dim vardno As String = seri & kod1 & ayrac & kod2
        Dim komut As New SqlCommand("UPDATE TBLVARD SET Focus=0 WHERE Sirket_Kodu=@Sirket_Kodu " &
                                    "INSERT INTO TBLVARD (Vardiya_No, Kasiyer_Ad_Soyad, Tarih, Modul, Sirket_Kodu, Focus) VALUES (@Vardiya_No, @Kasiyer_Ad_Soyad, @Tarih, 'HIZLI SATIS', @Sirket_Kodu, 1)", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Vardiya_No", vardno)
        komut.Parameters.AddWithValue("@Kasiyer_Ad_Soyad", vardno & " - " & Format(Now, "dd-MM-yyyy HH:mm:ss"))
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Now
        komut.ExecuteNonQuery()
        Listele()
    End Sub

    ''' <summary>Closes the open shift: no shift keeps Focus, so the sales screen asks for a new one.</summary>
    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Dim komut As New SqlCommand("UPDATE TBLVARD SET Focus=0 WHERE Focus=1 AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        If komut.ExecuteNonQuery() = 0 Then
            MsgBox("Açık Vardiya Yok.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
        End If
        Listele()
    End Sub
End Class
