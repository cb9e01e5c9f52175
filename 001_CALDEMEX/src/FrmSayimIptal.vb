' Cancels a count slip: after a permission check, one SQL transaction deletes the TBLSTHARK rows
' for the entered slip number and date and sets Kontrol to '0' on the matching TBLSTSAYIM rows.
' Another button opens the slip list form in the same MDI parent.
Imports System.Drawing.Drawing2D
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Data
Public Class FrmSayimIptal
    Dim uyari As Integer
   
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnTamam.Click
        Dim Sayimv As Boolean
        ' The delete runs only if Sayimv is True after this check with code "135".
        Yetki_Sorgula("135", Sayimv)
        If Sayimv = True Then
            Dim baglantim As New BindingSource
            Dim ds As New DataSet
            Dim command As String
            ' XACT_ABORT ON rolls back the whole transaction on any runtime error, so the delete
            ' and the update succeed or fail together. Converting Tarih to date makes rows match
            ' regardless of their time of day.
            command = " SET XACT_ABORT ON BEGIN TRAN " _
               & " DELETE FROM TBLSTHARK WHERE Fis_No=@FisNo AND @Tarih=convert(date,Tarih) " _
               & " UPDATE [TBLSTSAYIM] " _
               & "  SET [Kontrol] = '0'" _
               & " WHERE Fis_No=@FisNo AND convert(date,Tarih)=@Tarih " _
               & " COMMIT TRAN"
            Dim komut = New SqlCommand(command, baglanti)
            komut.Parameters.AddWithValue("@FisNo", txtfisno.Text)
            ' .Date drops the time part so it compares equal to the converted Tarih values.
            komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value.Date
            Dim da = New SqlDataAdapter(komut)
            ' Fill is the call that actually executes the batch.
            da.Fill(ds, "Stok1f")
            baglantim.DataSource = ds.Tables("Stok1f")
            Me.Hide()
        Else
            ' 16 + 16384 gives a critical icon plus a Help button.
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & _
                           Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", 16 + 16384, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The list form gets this marker text in TextBox6 before it is shown.
        FrmSayimFisListesi.TextBox6.Text = "Sayım Iptal Islemi"
        FrmSayimFisListesi.MdiParent = Me.MdiParent
        FrmSayimFisListesi.Show()
    End Sub

    Private Sub FrmSayimIptal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
