Imports System.IO

''' <summary>
''' Feedback form (MDIAna Yardım > "Önerim Var"): the user's suggestion, with the company, user and
''' time, is appended to GeriBildirim.txt in the program folder, where the dealer collects it.
''' </summary>
Public Class FrmGeriBildirim

    Private Sub BtnGonder_Click(sender As Object, e As EventArgs) Handles BtnGonder.Click
        If Trim(TextBox2.Text) = "" Then
            MsgBox("Lütfen Önerinizi Yazınız.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim kayit As String = Format(Now, "dd.MM.yyyy HH:mm:ss") & " | " & FrmGiris.txtsubekodu.Text & " | " & FrmGiris.TxtKullaniciAdi.Text & " | " & TextBox1.Text & vbCrLf &
                              TextBox2.Text & vbCrLf & New String("-"c, 40) & vbCrLf
        File.AppendAllText(Path.Combine(Application.StartupPath, "GeriBildirim.txt"), kayit)
        MsgBox("Öneriniz İçin Teşekkür Ederiz.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
        Close()
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Close()
    End Sub
End Class
