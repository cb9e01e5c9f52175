' Edits a per-company set of constant values for the design type chosen in ComboBox1. Yenile reads
' matching TBLDZYNTXTSABIT rows into DataGridView1, filtering by that design type and the login
' form's branch code. It runs on load and whenever the combo selection changes. Saving replaces
' the stored set: it deletes every row for the design type and company, inserts one row per grid
' line, then reloads the grid.
Imports System.Data.SqlClient
Public Class FrmFaturaDizaynSabit
    Public Sub Yenile()
        Dim tsorgu5 As New BindingSource
        Dim lds5 As New DataSet
        Dim sorgu5 = "SELECT * FROM TBLDZYNTXTSABIT WHERE Dizayn_Turu=@Dizayn_Turu AND Sirket_Kodu=@Sirket_Kodu"
        Dim komut5 As New SqlCommand(sorgu5, baglanti)
        komut5.Parameters.AddWithValue("@Dizayn_Turu", ComboBox1.Text)
        komut5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da5 As New SqlDataAdapter(komut5)
        ' The DataSet table name is only a local label and must match the lookup on the next line;
        ' the columns set below must exist in the query result or the indexer fails.
        da5.Fill(lds5, "TBLSTOKBarkod")
        tsorgu5.DataSource = lds5.Tables("TBLSTOKBarkod")
        DataGridView1.DataSource = tsorgu5
        DataGridView1.Refresh()
        ' Hidden columns stay in the grid, so the save loop can still read Sirket_Kodu from each
        ' row.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Deger_Adi").Width = 250
        DataGridView1.Columns("Degeri").Width = 150
        DataGridView1.Columns("String_Deger").Width = 150
        DataGridView1.Columns("Artis_Orani").Width = 150
    End Sub
    Private Sub FrmFaturaDizaynSabit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Yenile()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim z As Integer
        Dim lds6 As New DataSet
        Dim tsorgu As New BindingSource
        Dim sorgu6 = "DELETE FROM TBLDZYNTXTSABIT WHERE Dizayn_Turu=@Dizayn_Turu AND Sirket_Kodu=@Sirket_Kodu"
        Dim komut6 As New SqlCommand(sorgu6, baglanti)
        komut6.Parameters.AddWithValue("@Dizayn_Turu", ComboBox1.Text)
        komut6.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da6 As New SqlDataAdapter(komut6)
        ' ExecuteNonQuery needs baglanti already open, whereas Fill opens a closed connection
        ' itself. The delete and the inserts share one transaction, so a failing insert keeps the stored rows.
        Dim islem As SqlTransaction = baglanti.BeginTransaction()
        Try
        komut6.Transaction = islem
        komut6.ExecuteNonQuery()
        ' Each grid row becomes one insert, with every value passed as a string; an empty or null
        ' cell becomes an empty string.
        For z = 0 To DataGridView1.Rows.Count - 1
            Dim tsorgu2 As New BindingSource
            Dim lds2 As New DataSet
            Dim sorgu2 = "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES (@Dizayn_Turu,@Deger_Adi,@Degeri,@String_Deger,@Artis_Orani,@Sirket_Kodu)"
            Dim komut2 As New SqlCommand(sorgu2, baglanti)
            komut2.Parameters.AddWithValue("@Dizayn_Turu", ComboBox1.Text)
            komut2.Parameters.AddWithValue("@Deger_Adi", Convert.ToString(DataGridView1("Deger_Adi", z).Value))
            komut2.Parameters.AddWithValue("@Degeri", Convert.ToString(DataGridView1("Degeri", z).Value))
            komut2.Parameters.AddWithValue("@String_Deger", Convert.ToString(DataGridView1("String_Deger", z).Value))
            komut2.Parameters.AddWithValue("@Artis_Orani", Convert.ToString(DataGridView1("Artis_Orani", z).Value))
            ' The company code comes from the row's own cell, while the delete uses the login
            ' form. A row holding a different code is stored under that code and does not come
            ' back on reload.
            komut2.Parameters.AddWithValue("@Sirket_Kodu", Convert.ToString(DataGridView1("Sirket_Kodu", z).Value))
            Dim da2 As New SqlDataAdapter(komut2)
            komut2.Transaction = islem
            komut2.ExecuteNonQuery()
        Next
            islem.Commit()
        Catch
            ' A transaction the server has already ended has no connection, so Rollback is skipped
            ' then. Throw re-raises the original error, so the message and reload below never run.
            If islem.Connection IsNot Nothing Then islem.Rollback()
            Throw
        End Try
        MsgBox("Bilgi : " & vbCr & "Bilgiler Basarıyla Kaydedilmistir." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Fatura Dizayn", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        Yenile()
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged
        ' Reloading on a new selection discards unsaved edits in the grid.
        Yenile()
    End Sub
End Class
