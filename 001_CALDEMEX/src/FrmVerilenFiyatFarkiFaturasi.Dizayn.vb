Imports System.Data.SqlClient
Imports Tulpep.NotificationWindow
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            ' Any exception from the first call, such as FocusedItem being Nothing, lands here.
            ' The list is selected and the call repeated once, and a second exception is
            ' shown to the user.
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub
End Class
